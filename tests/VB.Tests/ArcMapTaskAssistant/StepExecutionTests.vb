Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports Esri.Dorvito.Apps.TaskAssistantSDK
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS

Namespace ArcMapTaskAssistant
    ''' <summary>
    ''' xUnit never runs these tests in parallel with the other WinForms tests, since they share the
    ''' open forms.
    ''' </summary>
    <Collection("WinForms")>
    Public Class StepExecutionTests
        <Fact>
        Public Sub SelectingAStepRunsItLogsItAndEvaluatesTheStepsThatFollow()
            Dim app As New MxApplicationClass
            Dim doc As IMxDocument = CType(app.Document, IMxDocument)
            Dim win As TaskAssistantDockableWin = Nothing
            Dim frm As frmTaskAssistant = WithWorkflow(app, win)
            Try
                Dim ta As TaskAssistant = frm.TaskAssistantControl
                ' Both switches are set before a step is selected, because selecting the step is
                ' what runs it, logs it and evaluates the steps that follow.
                ta.EvaluateSteps = True
                ta.LogSteps = True
                ' The step after it wants the data frame Layers, which the map (renamed) does not have.
                doc.FocusMap.Name = "Overview"
                ' The Tag of each child node of the first task holds its StepInfo, so indexes 0
                ' and 1 are the task's first two steps.
                Dim first As StepInfo = CType(ta.TreeView.Nodes(0).Nodes(0).Tag, StepInfo)
                Dim following As StepInfo = CType(ta.TreeView.Nodes(0).Nodes(1).Tag, StepInfo)
                ta.SelectedStep = first
                Assert.Equal(StepInfo.enumStepStatus.Executed, first.Status)
                ' The history line begins with the step's task name and the current user, in the
                ' task;user;date;note layout.
                Assert.StartsWith("Select parcels;" & Environment.UserName & ";", frm.GetHistoryAsString())
                Assert.Equal(StepInfo.enumStepEvaluation.mInvalid, following.Evaluation)
                Assert.Equal("The data frame 'Layers' could not be found in the map document.", following.EvaluationMessage)
                ' The window's helper saves the workflow, as 007's bridge and the workflow records do.
                Dim sSaved As String = WorkflowTree.TAHost.TempFile("ta020saved.xml")
                CType(New TaskAssistantDockWinHelper(app), ITaskAssistantControl).SaveWorkflow(sSaved)
                ' The saved file holds the other task's name, so the whole workflow was written,
                ' not only the selected step.
                Assert.Contains("Split parcel", File.ReadAllText(sSaved))
                ' A step's command, found among the host's commands, goes on the palette, whose redraw in ArcMap
                ' posts user32 messages (Windows only).
                Dim view As New ActivateContentsViewCMD
                view.OnCreate(app)
                ' The command is created and added to the command bars so that the step's command
                ' config, which names it by its full type name, can find it among the host's
                ' commands.
                CType(doc.CommandBars, CommandBarsClass).Items.Add(New CommandItemClass(view))
                following.CommandItems.Add(New ArcCommandItemConfig(GetType(ActivateContentsViewCMD).FullName))
                ' Evaluation is forced to PROCEED because the renamed map made this step invalid,
                ' and selecting it must get as far as its command.
                following.Evaluation = StepInfo.enumStepEvaluation.PROCEED
                ' On a platform without user32 the palette redraw finds no entry point, so this
                ' exception is what the test expects.
                Assert.Throws(Of EntryPointNotFoundException)(Sub() ta.SelectedStep = following)
            Finally
                Close(win)
            End Try
        End Sub

        ''' <summary>A step whose geoprocessing tool ArcMap's toolboxes lack is unavailable, its reason naming the tool.</summary>
        <Fact>
        Public Sub AStepWhoseToolIsMissingIsUnavailableWithTheToolNamed()
            Dim app As New MxApplicationClass
            ' ArcToolbox's extension is added so that the tool lookup has toolboxes to search.
            app.Extensions.Add(New ESRI.ArcGIS.GeoprocessingUI.ArcToolboxExtensionClass)
            Dim win As TaskAssistantDockableWin = Nothing
            ' The tool setting, in the form toolbox;tool, goes just before the dataframe element,
            ' which belongs to the step after the first one.
            Dim frm As frmTaskAssistant = WithWorkflow(app, win, WorkflowTree.TAHost.Workflow.Replace("<dataframe>", "<arcmapgpitem>Analysis Tools;Buffer_analysis</arcmapgpitem><dataframe>"))
            Try
                Dim ta As TaskAssistant = frm.TaskAssistantControl
                ta.EvaluateSteps = True
                Dim following As StepInfo = CType(ta.TreeView.Nodes(0).Nodes(1).Tag, StepInfo)
                ' Selecting the first step evaluates the step after it, whose message then names
                ' the missing tool.
                ta.SelectedStep = CType(ta.TreeView.Nodes(0).Nodes(0).Tag, StepInfo)
                Assert.Equal(StepInfo.enumStepEvaluation.mInvalid, following.Evaluation)
                Assert.Equal("The geoprocessing tool 'Buffer_analysis' was not found.", following.EvaluationMessage)
            Finally
                Close(win)
            End Try
        End Sub

        ''' <summary>
        ''' A layer that the first search (by feature class) misses is looked for by its name and gets the step's settings,
        ''' beside a layer that the first search found for the step's other layer setting.
        ''' </summary>
        <Fact>
        Public Sub ALayerFoundOnlyByTheSecondSearchGetsTheStepsSettings()
            Dim app As New MxApplicationClass
            Dim win As TaskAssistantDockableWin = Nothing
            ' Two layer settings are added to the first step, and visible 0 asks for both layers
            ' to be hidden.
            Dim frm As frmTaskAssistant = WithWorkflow(app, win, WorkflowTree.TAHost.Workflow.Replace("</description></task_step>", "</description><layer><name>Streets</name><visible>0</visible></layer><layer><name>Land</name><visible>0</visible></layer></task_step>"))
            Try
                Dim ipMap As IMap = MapTests.WithLayers(CType(app.Document, IMxDocument).FocusMap)
                ' The search order under test is by feature class first and by layer name second:
                ' Streets is found the first way and Land only the second way.
                Dim exec As New StepInfoExecuteHandler(app, frm.TaskAssistantControl, Nothing) With {.FirstSearchOption = enumLayerSearchOption.byFeatureClass, .SecondSearchOption = enumLayerSearchOption.byLayerName}
                Dim pStep As StepInfo = CType(frm.TaskAssistantControl.TreeView.Nodes(0).Nodes(0).Tag, StepInfo)
                ' DoIt applies the step's layer settings, so both layers it finds, at indexes 0
                ' and 2 of the map, end up hidden.
                Assert.True(exec.DoIt(pStep))
                Assert.Equal({False, False}, {ipMap.Layer(0).Visible, ipMap.Layer(2).Visible})
            Finally
                Close(win)
            End Try
        End Sub

        ''' <summary>A layer that the first search (by feature class) misses and the second (by name) finds lets the step proceed.</summary>
        <Fact>
        Public Sub AStepWhoseLayerOnlyTheSecondSearchFindsCanProceed()
            Dim app As New MxApplicationClass
            Dim win As TaskAssistantDockableWin = Nothing
            Dim frm As frmTaskAssistant = WithWorkflow(app, win, WorkflowTree.TAHost.Workflow.Replace("</description></task_step>", "</description><layer><name>Land</name><visible>0</visible></layer></task_step>"))
            Try
                MapTests.WithLayers(CType(app.Document, IMxDocument).FocusMap)
                Dim exec As New StepInfoExecuteHandler(app, frm.TaskAssistantControl, Nothing) With {.FirstSearchOption = enumLayerSearchOption.byFeatureClass, .SecondSearchOption = enumLayerSearchOption.byLayerName}
                Dim pStep As StepInfo = CType(frm.TaskAssistantControl.TreeView.Nodes(0).Nodes(0).Tag, StepInfo)
                ' DoEvaluateStep returns True when the step can proceed, and the EvaluationMessage
                ' is the assertion's message, so a failure shows the reason.
                Assert.True(exec.DoEvaluateStep(pStep), pStep.EvaluationMessage)
            Finally
                Close(win)
            End Try
        End Sub
        ''' <summary>A layer found by its feature class, under another layer name, lets the step proceed.</summary>
        <Fact>
        Public Sub AStepWhoseLayerIsFoundByItsFeatureClassCanProceed()
            Dim app As New MxApplicationClass
            Dim win As TaskAssistantDockableWin = Nothing
            Dim frm As frmTaskAssistant = WithWorkflow(app, win, WorkflowTree.TAHost.Workflow.Replace("</description></task_step>", "</description><layer><name>Streets</name><visible>0</visible></layer></task_step>"))
            Try
                MapTests.WithLayers(CType(app.Document, IMxDocument).FocusMap)
                ' Only the first search is set here, so Streets must be matched by its feature
                ' class, since the map's layer has another name.
                Dim exec As New StepInfoExecuteHandler(app, frm.TaskAssistantControl, Nothing) With {.FirstSearchOption = enumLayerSearchOption.byFeatureClass}
                Dim pStep As StepInfo = CType(frm.TaskAssistantControl.TreeView.Nodes(0).Nodes(0).Tag, StepInfo)
                Assert.True(exec.DoEvaluateStep(pStep), pStep.EvaluationMessage)
            Finally
                Close(win)
            End Try
        End Sub

        ''' <summary>A composite template is looked for in the step's data frame, not in the editor's (the focus) map.</summary>
        <Fact>
        Public Sub ACompositeTemplateIsLookedForInTheStepsDataFrame()
            Dim app As New MxApplicationClass
            Dim win As TaskAssistantDockableWin = Nothing
            Dim frm As frmTaskAssistant = WithWorkflow(app, win)
            Try
                Dim ipBlocks As New FeatureLayerClass With {.Name = "Blocks"}
                ' The layer's template manager holds a single template whose Tags name the
                ' composite Block, and the layer is added only to the map Other, not to the focus
                ' map.
                ipBlocks.AddExtension(New Templates With {.Template = New BlockTemplate With {.Layer = ipBlocks}})
                Dim ipOther As New MapClass With {.Name = "Other"}
                ipOther.AddLayer(ipBlocks)
                CType(app.Document, IMxDocument).Maps.Add(ipOther)
                ' The composite config is registered under the data frame name Other, with Block
                ' in its list of names.
                StepConfiguration.Instance.AddCompositeTemplate("Other", New CompositeTemplateItemConfig("Block", Guid.Empty, New Specialized.StringCollection From {"Block"}))
                Dim pStep As StepInfo = CType(frm.TaskAssistantControl.TreeView.Nodes(0).Nodes(0).Tag, StepInfo)
                With pStep.TemplateItem
                    .DataFrameName = "Other"
                    ' The layer name #Composite# makes the template item name a composite, so
                    ' TemplateName Block is looked for among the composites of the frame Other.
                    .LayerName = "#Composite#"
                    .TemplateName = "Block"
                End With
                Dim exec As New StepInfoExecuteHandler(app, frm.TaskAssistantControl, Nothing)
                Assert.True(exec.DoEvaluateStep(pStep), pStep.EvaluationMessage)
            Finally
                Close(win)
            End Try
        End Sub
        ''' <summary>A step's layer setting is checked in the step's data frame, not in the focus map.</summary>
        <Fact>
        Public Sub AStepsLayerIsLookedForInTheStepsDataFrame()
            Dim app As New MxApplicationClass
            Dim win As TaskAssistantDockableWin = Nothing
            ' The step names the frame Other and a Roads layer, and WithLayers fills only that new
            ' map, so the step proceeds only if the lookup uses the step's frame.
            Dim frm As frmTaskAssistant = WithWorkflow(app, win, WorkflowTree.TAHost.Workflow.Replace("</description></task_step>", "</description><dataframe>Other</dataframe><layer><name>Roads</name><visible>0</visible></layer></task_step>"))
            Try
                CType(app.Document, IMxDocument).Maps.Add(MapTests.WithLayers(New MapClass With {.Name = "Other"}))
                Dim exec As New StepInfoExecuteHandler(app, frm.TaskAssistantControl, Nothing)
                Dim pStep As StepInfo = CType(frm.TaskAssistantControl.TreeView.Nodes(0).Nodes(0).Tag, StepInfo)
                Assert.True(exec.DoEvaluateStep(pStep), pStep.EvaluationMessage)
            Finally
                Close(win)
            End Try
        End Sub

        ''' <summary>An edit template of a composite, as its Tags name it.</summary>
        Private Class BlockTemplate
            Implements IEditTemplate
            Public ReadOnly Property Name As String = "Block parcels" Implements IEditTemplate.Name
            Public Property Layer As ILayer Implements IEditTemplate.Layer
            ''' <summary>
            ''' The composite's name in these Tags, Block, matches the name list registered in the
            ''' test above.
            ''' </summary>
            Public ReadOnly Property Tags As String = "<composite><Name>Block</Name></composite>" Implements IEditTemplate.Tags
            Public ReadOnly Property Tool As Guid Implements IEditTemplate.Tool
        End Class

        ''' <summary>A layer's template manager holding one template.</summary>
        Private Class Templates
            Implements IEditTemplateManager
            Public Template As IEditTemplate
            ''' <summary>
            ''' Count is fixed at 1, so index 0 is the only valid request, and EditTemplate returns
            ''' the same template whatever index it gets.
            ''' </summary>
            Public ReadOnly Property Count As Integer = 1 Implements IEditTemplateManager.Count
            Public Function EditTemplate(ByVal Index As Integer) As IEditTemplate Implements IEditTemplateManager.EditTemplate
                Return Template
            End Function
        End Class
    End Class
End Namespace
