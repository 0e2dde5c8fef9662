Imports System.Windows.Forms
Imports ESRI.ArcGIS.ArcMapUI
Imports Esri.Dorvito.Apps.TaskAssistantSDK
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap

Namespace P020
    ''' <summary>
    ''' ArcMap's part, as the example host plays it: the stand-in application and the task assistant's dockable
    ''' window made by OnCreate, whose form Initialize leaves stopped at the extension check (a UID, COM).
    ''' </summary>
    Friend Module TAArcMap
        Friend Function Window(ByVal app As MxApplicationClass, ByRef win As TaskAssistantDockableWin) As frmTaskAssistant
            P038.TAHost.Install()
            win = New TaskAssistantDockableWin
            win.OnCreate(app)
            Return CType(win.UserData, frmTaskAssistant)
        End Function

        ''' <summary>
        ''' The shown form past Initialize's stop, its workflow tree set up as Initialize goes on to do (but
        ''' without the host, whose snapping check is COM too), with the sample workflow open.
        ''' </summary>
        Friend Function WithWorkflow(ByVal app As MxApplicationClass, ByRef win As TaskAssistantDockableWin) As frmTaskAssistant
            Dim frm As frmTaskAssistant = Window(app, win)
            Assert.Throws(Of DllNotFoundException)(Sub() frm.Initialize(app))
            frm.Show()
            frm.TaskAssistantControl.Init()
            frm.TaskAssistantControl.Mode = TaskAssistant.enumTAMode.modeCustomize
            frm.TaskAssistantControl.OpenWorkflow(P038.TAHost.TempFile("ta020.xml", P038.TAHost.Workflow))
            Return frm
        End Function

        ''' <summary>
        ''' Closes the window as ArcMap does at its end (OnDestroy), after the form's CleanUp: closing the form with the
        ''' application still held stops at its Marshal.ReleaseComObject (the stand-in application is no COM object).
        ''' </summary>
        Friend Sub Close(ByVal win As TaskAssistantDockableWin)
            CType(win.UserData, frmTaskAssistant).CleanUp()
            win.OnDestroy()
        End Sub

        Friend Function Find(Of T As Control)(ByVal parent As Control, ByVal sName As String) As T
            Return CType(parent.Controls.Find(sName, True)(0), T)
        End Function

        Friend Function All(ByVal parent As Control) As IEnumerable(Of Control)
            Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(All(c)))
        End Function

        ''' <summary>
        ''' Runs the action on the modal form with this caption once it shows (after its Load); the caller disposes the
        ''' timer (in Finally), whether or not the form came.
        ''' </summary>
        Friend Function WhenShown(ByVal sCaption As String, ByVal action As Action(Of Form)) As Timer
            Dim tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     Dim dlg As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso f.Text = sCaption)
                                     If dlg Is Nothing Then Return
                                     tmr.Stop()
                                     action(dlg)
                                 End Sub
            tmr.Start()
            Return tmr
        End Function

        ''' <summary>Closes the modal form with this caption once it shows, noting its message (a message box) and the texts of its controls.</summary>
        Friend Function CloseWhenShown(ByVal sCaption As String, ByVal seen As List(Of String)) As Timer
            Return WhenShown(sCaption, Sub(dlg)
                                           Dim sMessage As Object = dlg.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(dlg)
                                           seen.Add(sMessage & "|" & String.Join("|", All(dlg).Select(Function(c) c.Text)))
                                           dlg.Close()
                                       End Sub)
        End Function
    End Module
End Namespace
