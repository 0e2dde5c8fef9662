Imports System.Windows.Forms
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.esriSystem
Imports Esri.Dorvito.Apps.TaskAssistantSDK
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS

Namespace ArcMapTaskAssistant
    <Collection("WinForms")>
    Public Class DockableWindowTests
        <Fact>
        Public Sub TurningTheExtensionOnInitializesTheFormAndEnablesTheDesignCommands()
            Dim app As New MxApplicationClass
            Dim win As TaskAssistantDockableWin = Nothing
            Dim ext As TaskAssistExtension = Nothing
            ' Window returns the form and hands back the dockable window and the extension through
            ' win and ext.
            Dim frm As frmTaskAssistant = Window(app, win, ext)
            Try
                Dim show As New TaskAssistantShowDockWinCMD
                Dim validate As New TaskAssistantDocWinValidateCMD
                show.OnCreate(app)
                validate.OnCreate(app)
                ' Validation is disabled while the extension is off and no workflow is open.
                Assert.False(validate.Enabled)
                ' The extension's helper finds the window through the window manager and initializes its form.
                ext.State = esriExtensionState.esriESEnabled
                Assert.True(frm.IsInitialized)
                Assert.False(Find(Of TabControl)(frm, "tabTaskAssistant").TabPages.ContainsKey("tabOther"))
                Assert.Equal(TaskAssistant.enumTAMode.modeCustomize, frm.TaskAssistantControl.Mode)
                Assert.True(show.Enabled)
                show.OnClick()
                Assert.True(frm.Visible)
                ' An open workflow enables validation as long as the extension is on.
                frm.TaskAssistantControl.OpenWorkflow(WorkflowTree.TAHost.TempFile("ta020.xml", WorkflowTree.TAHost.Workflow))
                Assert.True(validate.Enabled)
                ext.State = esriExtensionState.esriESDisabled
                ' Turning the extension off disables the form and turns validation off again.
                Assert.False(frm.Enabled)
                Assert.False(validate.Enabled)
            Finally
                ' The window is closed in Finally so that a failed assertion does not leave it
                ' open for the next test.
                Close(win)
            End Try
        End Sub

        <Fact>
        Public Sub WorkflowsAreResetPropertiesShownStepsTakenFromTheMapAndTheDesignerConfigSaved()
            Dim app As New MxApplicationClass
            Dim win As TaskAssistantDockableWin = Nothing
            ' StepConfiguration is a shared instance, so it is emptied before the form is built
            ' from it.
            StepConfiguration.Instance.ClearAllContent()
            Dim frm As frmTaskAssistant = WithWorkflow(app, win)
            Dim seen As New List(Of String)
            Dim tmr As Timer = CloseWhenShown("Workflow Properties", seen)
            Try
                Dim ta As TaskAssistant = frm.TaskAssistantControl
                ' The second step of the first workflow; reset, validation and the step taken from
                ' the map all work on it.
                Dim stepInfo As StepInfo = CType(ta.TreeView.Nodes(0).Nodes(1).Tag, StepInfo)
                stepInfo.Status = StepInfo.enumStepStatus.Executed
                frm.ResetWorkflows()
                ' Reset puts an executed step back to stepNone.
                Assert.Equal(StepInfo.enumStepStatus.stepNone, stepInfo.Status)
                frm.WorkflowProperties()
                Assert.Contains("tester", seen.Single())
                ' The validation list opens with the steps whose settings the map cannot meet; the form, initialized
                ' as the extension turned on, read the map's data frame "Layers".
                frm.ValidateWorkflows()
                Assert.DoesNotContain("Layers", stepInfo.Validate(True, False))
                ' Validation opens its list in a visible frmValidate, which the Finally block
                ' closes.
                Assert.Contains(Application.OpenForms.OfType(Of frmValidate)(), Function(f) f.Visible)
                ' The designer's configuration: the commands of the config file loaded at start (the registry scan
                ' stops at ole32), and the data frames and layers of the map as Initialize reads them.
                StepConfiguration.Instance.ClearAllContent()
                ' The configuration is cleared again and one command is added by hand, so the
                ' saved file holds this command together with what the scan adds.
                StepConfiguration.Instance.AddArcCommandItem("", New ArcCommandItemConfig("Zoom.Tool", "Tools", "Zoom In", "{1}", "Zoom", "", "", Nothing))
                ' Parcels is added to the focus map so the scan below has a layer to record.
                CType(app.Document, IMxDocument).FocusMap.AddLayer(New ESRI.ArcGIS.Carto.FeatureLayerClass With {.Name = "Parcels"})
                Dim scan As New TaskAssistantStepConfiguration(app)
                scan.InitFromMxd(False)
                Dim sConfig As String = WorkflowTree.TAHost.TempFile("ta020config.xml")
                ' The saved file draws on StepConfiguration.Instance, which now holds both the
                ' added command and the scanned layer.
                frm.SaveConfigFile(sConfig)
                Assert.Contains("Zoom.Tool", File.ReadAllText(sConfig))
                Assert.Contains("Parcels", File.ReadAllText(sConfig))
                ' A step from the map: its data frame and layers as the map has them now.
                ta.SelectedStep = stepInfo
                ' The new step is inserted after the selected step, so it lands at index 2 under
                ' the same workflow.
                frm.AddStepFromMXDToTaskAssistant()
                Dim fromMap As StepInfo = CType(ta.TreeView.Nodes(0).Nodes(2).Tag, StepInfo)
                ' The step has the data frame "Layers" and one layer, the Parcels added above.
                Assert.Equal({"Layers", "1"}, {fromMap.DataFrame, fromMap.LayerInfo.Count.ToString()})
            Finally
                tmr.Dispose()
                ' ToList takes a copy first, because closing a form removes it from OpenForms, and
                ' changing a collection while it is being enumerated throws.
                For Each f As frmValidate In Application.OpenForms.OfType(Of frmValidate)().ToList()
                    f.Close()
                Next
                Close(win)
            End Try
        End Sub

        <Fact>
        Public Sub HelpSaysWhereTheHelpFileIsMissing()
            Dim app As New MxApplicationClass
            Dim cmd As New TaskAssistantHelpCMD
            cmd.OnCreate(app)
            ' The command is disabled when its help file is missing.
            Assert.False(cmd.Enabled)
            Dim seen As New List(Of String)
            Dim tmr As Timer = CloseWhenShown("Task Assistant Help", seen)
            Try
                ' Clicking the command anyway shows a message that names the missing help file,
                ' and the timer records it.
                cmd.OnClick()
            Finally
                tmr.Dispose()
            End Try
            Assert.Contains("Task_Assistant_Manager.chm' was not found", seen.Single())
        End Sub
    End Class
End Namespace
