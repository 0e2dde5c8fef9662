' Deactivates the extensions chosen in the parameter dialog. The dialog is filled from the same
' Utils.Instance.GetExtensionConfiguration list that ActivateExtensionCMD uses. The chosen text is
' stored in msParams through SetParameters. OnClick hands it with the application to
' Utils.Instance.ActivateExtensions, and the only difference from the activate command is the
' modeDeactivate argument.
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.Framework
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS
Imports Esri.Dorvito.ArcGIS.Framework

<ComClass("508420BD-44ED-44FC-9F39-1DEBA54EC101", "9E258E7F-2B35-4D5B-A78D-FD444E58C479", "A3919312-BBB5-44D9-86FD-C2DDA5D8DBD1")>
Public NotInheritable Class DeActivateExtensionCMD
    Inherits DorvitoBaseCommand
    Implements ICommandParams2

#Region "Linkcommand field"
    ''' <summary>
    ''' The text chosen in the dialog; ClearParameters resets it to empty, and an empty value makes
    ''' OnClick a no-op.
    ''' </summary>
    Private msParams As String = ""

#End Region


#Region "COM Registration Function(s)"
    <ComRegisterFunction()> _
    <ComVisible(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        Dim sKeyName As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
    End Sub

    <ComUnregisterFunction()> _
    <ComVisible(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        Dim sKeyName As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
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
        m_name = "DeActivateExtension"
        m_caption = My.Resources.Resources.sCmdDeActivateExtensionCaption
        m_message = My.Resources.Resources.sCmdDeActivateExtensionMessage
        m_toolTip = My.Resources.Resources.sCmdDeActivateExtensionTooltip
    End Sub

    Public Function GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle Implements _
         ICommandParams2.GetParameterDialogEditStyle
        Return ArcGIS.enumParameterDialogEditStyle.MUILTY
    End Function

    Public Function GetParameterDialogText() As String Implements ICommandParams2.GetParameterDialogText
        Return My.Resources.Resources.sCmdDeActivateExtensionText

    End Function

    ''' <summary>
    ''' Shares the extension list with ActivateExtensionCMD, so both commands show the same entries.
    ''' </summary>
    Public Function GetParameterDialogValues() As String _
    Implements ICommandParams2.GetParameterDialogValues
        Return Utils.Instance.GetExtensionConfiguration()

    End Function

#End Region


    Public Overrides Sub OnClick()
        If msParams.Length > 0 Then
            ' The same routine as activation does the work; the mode argument alone selects
            ' deactivation.
            Utils.Instance.ActivateExtensions(msParams, m_App.Application, Utils.ExtensionMode.modeDeactivate)
        End If
    End Sub

End Class
