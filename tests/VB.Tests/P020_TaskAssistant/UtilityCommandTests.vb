Imports System.Windows.Forms
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.esriSystem
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap

Namespace P020
    <Collection("WinForms")>
    Public Class UtilityCommandTests
        <Fact>
        Public Sub StepCommandsRunProgramsAndSwitchViewsAndStopWhereTheyNeedAUid()
            Dim app As New MxApplicationClass
            Dim doc As IMxDocument = CType(app.Document, IMxDocument)
            Dim view As New ActivateContentsViewCMD
            view.OnCreate(app)
            view.SetParameters("List By Source,Source")
            view.OnClick()
            Assert.Equal("Source", doc.CurrentContentsView.Name)

            Dim sOut As String = P038.TAHost.TempFile("ran.txt")
            File.Delete(sOut)
            Dim run As New ExecuteApplicationCMD
            run.OnCreate(app)
            run.SetParameters("/bin/sh;-c ""echo ran > " & sOut & """")
            run.OnClick()
            Dim waited As Integer = 0
            While Not File.Exists(sOut) AndAlso waited < 100
                Threading.Thread.Sleep(50) : waited += 1
            End While
            Assert.True(File.Exists(sOut))

            ' Toolbars, extensions, workflows and dockable windows are found with a UID (COM): nothing changes.
            Dim ext As New TaskAssistExtension
            Dim hook As Object = app
            ext.Startup(hook)
            app.Extensions.Add(ext)
            Dim before As esriExtensionState = ext.State
            Dim turnOn As New ActivateExtensionCMD
            turnOn.OnCreate(app)
            turnOn.SetParameters("Task Assistant,TaskManagerExtension")
            turnOn.OnClick()
            Assert.Equal(before, ext.State)
            Assert.Equal("", Utils.Instance.GetToolbarConfiguration())
            Dim hide As New HideToolbarCMD
            hide.OnCreate(app)
            hide.SetParameters("Task Assistant Manager,{0d1f77ee-7563-468d-94d3-ac427860a244};")
            hide.OnClick()
            Dim seen As New List(Of String)
            Dim tmr As Timer = CloseWhenShown("Activate Dockable Window", seen)
            Try
                Dim dock As New ActivateDockableWindowCMD
                dock.OnCreate(app)
                dock.SetParameters("Task Assistant,Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantDockableWin")
                dock.OnClick()
            Finally
                tmr.Dispose()
            End Try
            ' The UID is made before the parameters are read, so the message names no window.
            Assert.StartsWith("The dockable window '' was not found.", seen.Single())
        End Sub
    End Class
End Namespace
