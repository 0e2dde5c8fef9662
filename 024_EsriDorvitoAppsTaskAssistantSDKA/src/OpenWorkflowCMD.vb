' Opens the workflow named in the command's parameter through the Task Assistant dock window
' helper. The helper is created lazily by whichever of Enabled or OnClick runs first, and both
' then share it through m_Hlpr. Enabled reports the helper's IsTAInitialized flag, so the command
' stays greyed out until that flag is set. OnClick converts the helper to ITaskAssistantControl
' and passes msParams to OpenWorkflow. Any failure is logged and shown in a message box captioned
' with the command caption.
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Framework
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS
Imports Esri.Dorvito.ArcGIS.Framework

<ComClass("775540D7-BC66-4D4B-B9C2-63171800DEDE", "8EE87C44-506E-40F9-BD23-936007110775", "76FE0C33-FCF7-45DC-8BAD-B173F5BBAFC8")>
Public Class OpenWorkflowCMD
    Inherits DorvitoBaseCommand
    Implements ICommandParams2

#Region "Linkcommand field"
    Private msParams As String = ""
    ''' <summary>
    ''' Created on first use rather than in New, because GetApplication is called only when Enabled
    ''' or OnClick first runs.
    ''' </summary>
    Private m_Hlpr As ITaskAssistantHelper = Nothing
#End Region

#Region "COM Registration Function(s)"
    <ComRegisterFunction()> _
    <ComVisible(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        Dim sKeyName As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ' Adds the class to the Mx commands category so the host can list it.
        MxCommands.Register(sKeyName)
    End Sub

    <ComUnregisterFunction()> _
    <ComVisible(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        Dim sKeyName As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Unregister(sKeyName)
    End Sub
#End Region


#Region "ICommandParams2 Members"
    Public Function GetParameters() As String Implements ICommandParams2.GetParameters
        Return msParams
    End Function

    Public Sub SetParameters(ByVal sParams As String) Implements ICommandParams2.SetParameters
        msParams = sParams
    End Sub

    Public Sub ClearParameters() Implements ICommandParams2.ClearParameters
        msParams = ""
    End Sub

    Public Sub New()
        m_category = "Task Manager Utilities"
        m_name = "OpenWorkflow"
        m_caption = My.Resources.Resources.sCmdOpenWorkflowCaption
        m_message = My.Resources.Resources.sCmdOpenWorkflowMessage
        m_toolTip = My.Resources.Resources.sCmdOpenWorkflowTooltip
    End Sub

    Public Function GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle Implements _
         ICommandParams2.GetParameterDialogEditStyle
        Return ArcGIS.enumParameterDialogEditStyle.SWFL
    End Function

    Public Function GetParameterDialogText() As String Implements ICommandParams2.GetParameterDialogText
        Return My.Resources.Resources.sCmdOpenWorkflowText

    End Function

    Public Function GetParameterDialogValues() As String _
    Implements ICommandParams2.GetParameterDialogValues
        ' Returns a fixed resource string instead of a built list, unlike the dockable window and
        ' extension commands.
        Return My.Resources.Resources.sCmdOpenWorkflowFilter

    End Function

    ''' <summary>
    ''' Enabled can be queried often, and only its first call builds the helper.
    ''' </summary>
    Public Overrides ReadOnly Property Enabled() As Boolean
        Get
            If m_Hlpr Is Nothing Then
                m_Hlpr = New TaskAssistantDockWinHelper(GetApplication())
            End If
            Dim ret As Boolean
            If Not m_Hlpr Is Nothing Then
                ' Enabled mirrors the helper's IsTAInitialized flag, so the command stays disabled
                ' until the helper reports it is initialized.
                ret = m_Hlpr.IsTAInitialized
            Else
                ret = True
            End If
            Return ret
        End Get
    End Property

#End Region


    Public Overrides Sub OnClick()

        If m_Hlpr Is Nothing Then
            m_Hlpr = New TaskAssistantDockWinHelper(GetApplication())
        End If

        If Not m_Hlpr Is Nothing Then
            Try
                ' This conversion needs the helper to implement ITaskAssistantControl as well.
                ' That failure, and any from OpenWorkflow, is logged and shown to the user in a
                ' message.
                Dim docWinHelper As ITaskAssistantControl = m_Hlpr
                ' msParams is passed even when it is empty; the other commands in this project
                ' skip an empty parameter, but this one leaves that to OpenWorkflow.
                docWinHelper.OpenWorkflow(msParams)
            Catch ex As Exception
                LogException("Exception opening workflow: ", ex)
                ' The exception message is shown with the command caption as the title, after the
                ' log entry is written.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, m_caption)
            End Try
        End If
    End Sub

End Class
