Imports System.Windows.Forms
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Editor
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Framework
Imports Esri.Dorvito.Apps.TaskAssistantSDK
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap

Namespace ArcMapTaskAssistant
    ''' <summary>
    ''' ArcMap's part, as the example host plays it: the stand-in application with the editor and the task
    ''' assistant's extension loaded (Startup, off), and the dockable window made by OnCreate, where the
    ''' application's window manager finds it.
    ''' </summary>
    Friend Module TAArcMap
        Friend Function Window(ByVal app As MxApplicationClass, ByRef win As TaskAssistantDockableWin, Optional ByRef ext As TaskAssistExtension = Nothing) As frmTaskAssistant
            WorkflowTree.TAHost.Install()
            Dim hook As Object = app
            Dim editor As New EditorClass
            editor.Startup(hook)
            app.Extensions.Add(editor)
            ext = New TaskAssistExtension
            ext.Startup(hook)
            app.Extensions.Add(ext)
            win = New TaskAssistantDockableWin
            win.OnCreate(app)
            app.DockableWindows.Add(New DockableWindowClass(win))
            Return CType(win.UserData, frmTaskAssistant)
        End Function

        ''' <summary>The shown form, initialized by turning the extension on, with the workflow (by default the sample) open.</summary>
        Friend Function WithWorkflow(ByVal app As MxApplicationClass, ByRef win As TaskAssistantDockableWin, Optional ByVal sWorkflow As String = WorkflowTree.TAHost.Workflow) As frmTaskAssistant
            Dim ext As TaskAssistExtension = Nothing
            Dim frm As frmTaskAssistant = Window(app, win, ext)
            frm.Show()
            ext.State = esriExtensionState.esriESEnabled
            frm.TaskAssistantControl.OpenWorkflow(WorkflowTree.TAHost.TempFile("ta020.xml", sWorkflow))
            Return frm
        End Function

        ''' <summary>
        ''' Registers the add-in's classes as its setup (regasm) does, or unregisters them: each class's COM
        ''' (un)registration function is called with its key (or its type) and records its component categories.
        ''' </summary>
        Friend Sub Register(ByVal addIn As Reflection.Assembly, Optional ByVal bRegister As Boolean = True)
            Dim attr As Type = If(bRegister, GetType(Runtime.InteropServices.ComRegisterFunctionAttribute), GetType(Runtime.InteropServices.ComUnregisterFunctionAttribute))
            For Each t As Type In addIn.GetTypes()
                For Each m As Reflection.MethodInfo In t.GetMethods(Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Where(Function(mi) mi.IsDefined(attr, False))
                    m.Invoke(Nothing, {If(m.GetParameters()(0).ParameterType Is GetType(Type), CObj(t), "HKEY_CLASSES_ROOT\CLSID\" & t.GUID.ToString("B").ToUpperInvariant())})
                Next
            Next
        End Sub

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
