Imports ESRI.ArcGIS.ArcMapUI
Imports Esri.Dorvito.Apps.TaskAssistantSDK
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap

Namespace P020
    <Collection("WinForms")>
    Public Class StepExecutionTests
        <Fact>
        Public Sub ExecutingAndEvaluatingStepsStopWhereTheHandlerLooksUpTheEditor()
            Dim app As New MxApplicationClass
            Dim win As TaskAssistantDockableWin = Nothing
            Dim frm As frmTaskAssistant = WithWorkflow(app, win)
            Try
                Dim ta As TaskAssistant = frm.TaskAssistantControl
                ' The handler finds the editor extension with a UID (COM) when it is made: ArcMapHasStarted logs that.
                Assert.Throws(Of DllNotFoundException)(Function() New StepInfoExecuteHandler(app, ta, frm))
                Dim exec As New StepInfoExecute With {.TaskAssistant = ta, .Host = frm}
                exec.ArcMapHasStarted(app)
                ta.EvaluateSteps = True
                ta.SelectedStep = CType(ta.TreeView.Nodes(0).Nodes(0).Tag, StepInfo)
                exec.PerformEvaluateSteps()
                Dim following As StepInfo = CType(ta.TreeView.Nodes(0).Nodes(1).Tag, StepInfo)
                Assert.Equal(StepInfo.enumStepEvaluation.NotEvaluated, following.Evaluation)
            Finally
                Close(win)
            End Try
        End Sub
    End Class
End Namespace
