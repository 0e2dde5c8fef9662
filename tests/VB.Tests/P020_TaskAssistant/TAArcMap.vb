Imports System.Windows.Forms
Imports ESRI.ArcGIS.ArcMapUI
Imports Esri.Dorvito.Apps.TaskAssistantSDK
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap

Namespace P020
    ''' <summary>
    ''' ArcMap's part, as the example host plays it: the stand-in application, the task assistant's dockable window
    ''' made by OnCreate, and its form with the workflow tree set up as Initialize does after its extension check.
    ''' </summary>
    Friend Module TAArcMap
        Friend Function Window(ByVal app As MxApplicationClass, ByRef win As TaskAssistantDockableWin) As frmTaskAssistant
            P038.TAHost.Install()
            win = New TaskAssistantDockableWin
            win.OnCreate(app)
            Return CType(win.UserData, frmTaskAssistant)
        End Function

        ''' <summary>The shown form with the sample workflow open (what Initialize does past the extension check).</summary>
        Friend Function WithWorkflow(ByVal app As MxApplicationClass, ByRef win As TaskAssistantDockableWin) As frmTaskAssistant
            Dim frm As frmTaskAssistant = Window(app, win)
            frm.Show()
            frm.TaskAssistantControl.Init()
            frm.TaskAssistantControl.Mode = TaskAssistant.enumTAMode.modeCustomize
            frm.TaskAssistantControl.Host = frm
            frm.TaskAssistantControl.OpenWorkflow(P038.TAHost.TempFile("ta020.xml", P038.TAHost.Workflow))
            Return frm
        End Function

        Friend Function Find(Of T As Control)(ByVal parent As Control, ByVal sName As String) As T
            Return CType(parent.Controls.Find(sName, True)(0), T)
        End Function

        ''' <summary>
        ''' Closes the modal form with this caption once it shows, noting the texts of its controls; the caller
        ''' disposes the timer (in Finally), whether or not the form came.
        ''' </summary>
        Friend Function CloseWhenShown(ByVal sCaption As String, ByVal seen As List(Of String)) As Timer
            Dim tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     Dim dlg As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Text = sCaption)
                                     If dlg Is Nothing Then Return
                                     tmr.Stop()
                                     seen.Add(String.Join("|", dlg.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                                     dlg.Close()
                                 End Sub
            tmr.Start()
            Return tmr
        End Function
    End Module
End Namespace
