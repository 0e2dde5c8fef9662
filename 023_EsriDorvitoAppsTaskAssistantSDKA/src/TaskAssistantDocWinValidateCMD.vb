' Provides a command whose click asks the Task Assistant form to validate its workflows, and which
' is enabled only while that form is ready to do so. OnCreate must run first, because it builds
' the dock-window helper from the hooked application. Until then, Enabled reports False and
' OnClick does nothing. Both members reach the form through that single helper.
Imports System
Imports System.Runtime.InteropServices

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
Imports Esri.Dorvito.Common.Logging

'
'<summary> Command used (programatically invoked) from within the Task Assistant control to validate the
'          current workflow file.
'</summary>
<ComClass("166CBE5B-A80E-435E-88EB-F50EBD3F1E1C", "7E5BFF16-BFF5-40A8-8C47-983C1343181F", "C2AD1841-986F-4DCD-9597-C48EE8BD15F2")> _
Public Class TaskAssistantDocWinValidateCMD
    Inherits DorvitoBaseCommand

    Public Const ClassId As String = "166CBE5B-A80E-435E-88EB-F50EBD3F1E1C"
    Public Const InterfaceId As String = "7E5BFF16-BFF5-40A8-8C47-983C1343181F"
    Public Const EventsId As String = "C2AD1841-986F-4DCD-9597-C48EE8BD15F2"

#Region "COM Registration Function(s)"
    ''' <summary>
    ''' Registration in the command category is handed to MxCommands, keyed by the registry key that
    ''' COM registration passes in; unregistration mirrors it.
    ''' </summary>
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
    ''' <summary>
    ''' Stays Nothing until OnCreate runs, and both Enabled and OnClick check for that before using
    ''' it.
    ''' </summary>
    Private m_hlpr As TaskAssistantDockWinHelper
#End Region

#Region "constructor"
    Public Sub New()
        m_category = "Task Manager"
        m_name = "DockWinValidateCmd"
        m_caption = My.Resources.Resources.sCmdValidateCaption
        m_message = My.Resources.Resources.sCmdValidateMessage
        m_toolTip = My.Resources.Resources.sCmdValidateTooltip
        m_bitmap = GetBitmap("WorkflowFileValidate16.png")

    End Sub
#End Region

    Public Overrides Sub OnCreate(ByVal hook As Object)
        MyBase.OnCreate(hook)
        ' Needs m_App, which the base OnCreate sets up from the hook, so the base call has to come
        ' first.
        m_hlpr = New TaskAssistantDockWinHelper(m_App.Application)
    End Sub

    Public Overrides ReadOnly Property Enabled() As Boolean
        Get
            ' AndAlso short-circuits, so the workflow-node and extension checks are only reached
            ' once the helper reports the Task Assistant as initialized.
            If (m_hlpr IsNot Nothing) Then
                ' All three conditions must hold.
                Return CType(m_hlpr, ITaskAssistantHelper).IsTAInitialized AndAlso _
                       CType(m_hlpr, ITaskAssistantControl).HasWorkflowNodes AndAlso _
                       m_hlpr.TAFormInternal.IsExtensionEnabled
            Else
                Return False
            End If
        End Get
    End Property

    Public Overrides Sub OnClick()
        If m_hlpr IsNot Nothing Then
            Try
                m_hlpr.TAFormInternal.ValidateWorkflows()

            Catch ex As Exception
                ' A failure during validation is logged and swallowed, so it never propagates out
                ' of the click into the host application.
                LogException("Exception validating workflows: ", ex)
            End Try
        End If
    End Sub

End Class
