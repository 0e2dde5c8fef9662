' Opens the Task Assistant help file in whatever program is associated with its file type. The
' command is enabled while the Task Assistant is initialized and its extension is on. OnClick
' builds the file path from the install directory reported by ArcGISRegistryHelper and checks that
' the file exists. It shows a warning box if the file is missing or cannot be opened, and logs any
' other exception. OnCreate must run first so that the helper Enabled depends on exists.
Imports System
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Windows.Forms

Imports ESRI.ArcGIS.ADF.CATIDs
Imports esriArcMapUI = ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Framework
Imports esriCatalogUI = ESRI.ArcGIS.CatalogUI
Imports ESRI.ArcGIS.Catalog
Imports esriSystemUI = ESRI.ArcGIS.SystemUI

Imports Esri.Dorvito.ArcGIS.Framework
Imports Esri.Dorvito.Apps.TaskAssistantSDK
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS
Imports Esri.Dorvito.Common.IO

'
'<summary>Command to invoke the Task Assistant help system</summary>
'
<ComClass("5eaaa5fb-a40e-4fc0-8a7a-010c8ff676e7", "c007c86a-15e6-4dc9-804a-c80738c16a84", "c101a813-3116-4ba8-81da-0389b32a4b9b")> _
Public Class TaskAssistantHelpCMD
    Inherits DorvitoBaseCommand

    Public Const ClassId As String = "5eaaa5fb-a40e-4fc0-8a7a-010c8ff676e7"
    Public Const InterfaceId As String = "c007c86a-15e6-4dc9-804a-c80738c16a84"
    Public Const EventsId As String = "c101a813-3116-4ba8-81da-0389b32a4b9b"

#Region "COM Registration Function(s)"
    <ComRegisterFunction(), ComVisible(False)> _
    Shared Sub RegisterFunction(ByVal regKey As String)
        MxCommands.Register(regKey)
    End Sub

    <ComUnregisterFunction(), ComVisible(False)> _
    Shared Sub UnregisterFunction(ByVal regKey As String)
        MxCommands.Unregister(regKey)
    End Sub

#End Region


#Region "Private members"
    Private m_hlpr As TaskAssistantDockWinHelper
#End Region

#Region "constructor"
    Public Sub New()
        m_category = "Task Manager"
        m_name = "TAMHelpCmd"
        m_caption = My.Resources.Resources.sCmdHelpCaption
        m_message = My.Resources.Resources.sCmdHelpMessage
        m_toolTip = My.Resources.Resources.sCmdHelpTooltip
        m_bitmap = GetBitmap("Help16.png")

    End Sub
#End Region

    Public Overrides Sub OnCreate(ByVal hook As Object)
        MyBase.OnCreate(hook)
        m_hlpr = New TaskAssistantDockWinHelper(m_App.Application)
    End Sub

    Public Overrides ReadOnly Property Enabled() As Boolean
        Get
            If (m_hlpr IsNot Nothing) Then
                ' Unlike the validate command, no workflow nodes are required, so help stays
                ' available with an empty workflow.
                Return CType(m_hlpr, ITaskAssistantHelper).IsTAInitialized AndAlso _
                       m_hlpr.TAFormInternal.IsExtensionEnabled
            Else
                Return False
            End If
        End Get
    End Property

    Public Overrides Sub OnClick()
        Try
            Dim hlpFileName As String = "Task_Assistant_Manager.chm"
            Dim installDir As String = ""

            Dim regHlpr As ArcGISRegistryHelper = New ArcGISRegistryHelper()
            installDir = regHlpr.GetInstallPath()

            ' If the install path is empty, the bare file name is kept, and File.Exists then
            ' resolves it against the current working directory.
            If installDir.Length > 0 Then
                ' For example, an install path of D:\Prog becomes D:\Prog\, and the file is looked
                ' for at D:\Prog\Help\Task_Assistant_Manager.chm.
                installDir = FileName.EnsureHasTrailingSeparator(installDir)
                hlpFileName = installDir + "Help\" + hlpFileName
            End If
            ' Collapses each doubled backslash into one, for example when the install path already
            ' ended in a separator that the concatenation repeated.
            hlpFileName = hlpFileName.Replace("\\", "\")

            ' An existing file that cannot be opened gets the sCmdHelpError message, and a missing
            ' file gets sCmdHelpError2; both messages include the full path that was tried.
            If File.Exists(hlpFileName) Then
                If Not DisplayHelp(hlpFileName) Then
                    MessageBox.Show(String.Format(My.Resources.Resources.sCmdHelpError, hlpFileName), My.Resources.Resources.sCmdHelpErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show(String.Format(My.Resources.Resources.sCmdHelpError2, hlpFileName), My.Resources.Resources.sCmdHelpErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            LogException("Exception showing help: ", ex)
        End Try
    End Sub

    <System.Runtime.InteropServices.DllImport("hhctrl.ocx", SetLastError:=True)> _
    Private Shared Function HtmlHelpA(ByVal hWnd As IntPtr, _
                                     ByVal strHelpFile As String, _
                                     ByVal wCommand As Long, _
                                     ByVal lngData As Long) As Integer
    End Function

    ''' <summary>
    ''' Passes the path to Process.Start, which opens it with the program associated with its
    ''' extension. Any exception from that launch becomes a False result instead of reaching
    ''' OnClick's handler.
    ''' </summary>
    Private Function DisplayHelp(ByVal sHelpFile As String) As Boolean
        Dim ok As Boolean = True
        Try
            ' Display the help file
            Process.Start(sHelpFile)
        Catch ex As Exception
            ok = False
        End Try

        Return ok
    End Function
End Class
