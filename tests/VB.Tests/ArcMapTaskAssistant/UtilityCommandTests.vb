Imports System.Windows.Forms
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Framework
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap

Namespace ArcMapTaskAssistant
    <Collection("WinForms")>
    Public Class UtilityCommandTests
        <Fact>
        Public Sub StepCommandsRunProgramsAndSwitchViews()
            Dim app As New MxApplicationClass
            Dim doc As IMxDocument = CType(app.Document, IMxDocument)
            Dim view As New ActivateContentsViewCMD
            view.OnCreate(app)
            ' The parameters are tooltip,view name, and the view's name, Source, is the last comma
            ' field.
            view.SetParameters("List By Source,Source")
            view.OnClick()
            Assert.Equal("Source", doc.CurrentContentsView.Name)
            ' A tooltip may hold commas: the view's name is the last field.
            Dim seen As New List(Of String)
            ' The closer records any Activate Contents View dialog that appears, so an empty list
            ' shows that the comma in the tooltip raised no dialog.
            Using CloseWhenShown("Activate Contents View", seen)
                ' This value splits into three fields at its commas, and the view's name is still
                ' the last one, Visible.
                view.SetParameters("List By Visibility, Layers Shown,Visible")
                view.OnClick()
            End Using
            Assert.Empty(seen)
            Assert.Equal("Visible", doc.CurrentContentsView.Name)

            Dim sOut As String = WorkflowTree.TAHost.TempFile("ran.txt")
            File.Delete(sOut)
            Dim run As New ExecuteApplicationCMD
            run.OnCreate(app)
            ' The parameters are program;arguments, so /bin/sh gets -c and a quoted command that
            ' writes the output file.
            run.SetParameters("/bin/sh;-c ""echo ran > " & sOut & """")
            run.OnClick()
            ' The program runs in its own process, so the test polls every 50 ms for up to 100
            ' tries, about five seconds.
            Dim waited As Integer = 0
            While Not File.Exists(sOut) AndAlso waited < 100
                Threading.Thread.Sleep(50) : waited += 1
            End While
            Assert.True(File.Exists(sOut))
        End Sub

        <Fact>
        Public Sub StepCommandsShowToolbarsExtensionsAndWindowsThatTheirListsOffer()
            Dim app As New MxApplicationClass, win As TaskAssistantDockableWin = Nothing, ext As TaskAssistExtension = Nothing
            Dim frm As frmTaskAssistant = Window(app, win, ext)
            Dim bar As New CommandBarClass(New TaskAssistantDockWinDesignToolbar)
            CType(app.Document.CommandBars, CommandBarsClass).Items.Add(bar)
            ' Calling the COM registration functions puts the toolbar, extension and window
            ' classes into the component categories that these commands list.
            Register(GetType(TaskAssistExtension).Assembly)
            Register(GetType(Utils).Assembly)
            Try
                ' The lists come from the component categories (by the names of the classes found there).
                Utils.Instance.ClearToolbarConfig()
                Utils.Instance.ClearExtensionConfig()
                Dim hide As New HideToolbarCMD
                hide.OnCreate(app)
                ' Each offered entry is caption,class name followed by a semicolon.
                Dim sToolbar As String = "Task Assistant Manager,TaskAssistantDockWinDesignToolbar;"
                Assert.Contains(sToolbar, hide.GetParameterDialogValues())
                hide.SetParameters(sToolbar)
                hide.OnClick()
                Assert.False(bar.IsVisible())
                Dim toggle As New ToggleToolbarCMD
                toggle.OnCreate(app)
                ' The toggle names the toolbar by its class GUID instead of its class name, and it
                ' shows the hidden bar again.
                toggle.SetParameters("Task Assistant Manager,{0D1F77EE-7563-468D-94D3-AC427860A244};")
                toggle.OnClick()
                Assert.True(bar.IsVisible())

                Dim turnOn As New ActivateExtensionCMD
                turnOn.OnCreate(app)
                Assert.Contains("Task Assistant,TaskManagerExtension;", turnOn.GetParameterDialogValues())
                turnOn.SetParameters("Task Assistant,{A9B14990-7D97-4fd6-9717-7017700F386E}")
                turnOn.OnClick()
                Assert.Equal(esriExtensionState.esriESEnabled, ext.State)
                Dim turnOff As New DeActivateExtensionCMD
                turnOff.OnCreate(app)
                turnOff.SetParameters("Task Assistant,{A9B14990-7D97-4fd6-9717-7017700F386E}")
                turnOff.OnClick()
                Assert.Equal(esriExtensionState.esriESDisabled, ext.State)

                Dim dock As New ActivateDockableWindowCMD
                dock.OnCreate(app)
                Assert.Contains("Task Assistant,TaskAssistantDockableWin;", dock.GetParameterDialogValues())
                dock.SetParameters("Task Assistant," & TaskAssistantDockableWin.PROGID)
                ' The command toggles the window: the first click shows the form and the second
                ' hides it.
                dock.OnClick()
                Assert.True(frm.Visible)
                dock.OnClick()
                Assert.False(frm.Visible)
            Finally
                ' Unregistering in Finally removes the registry entries, so later tests do not see
                ' these classes.
                Register(GetType(TaskAssistExtension).Assembly, False)
                Register(GetType(Utils).Assembly, False)
                Close(win)
            End Try
        End Sub
    End Class
End Namespace
