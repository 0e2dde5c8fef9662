' Activates the extensions chosen in the parameter dialog. The dialog's list comes from
' Utils.Instance.GetExtensionConfiguration, the same call DeActivateExtensionCMD uses. The chosen
' text is stored in msParams through SetParameters. OnClick then passes it with the application to
' Utils.Instance.ActivateExtensions in activate mode, and that call parses the text and acts on
' it.
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.Framework
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS
Imports Esri.Dorvito.ArcGIS.Framework

<ComClass("73B92987-FB75-4E82-985D-AF497BEBA3AB", "C3BE85F2-E08F-4BB2-A1EB-74A0EDA04283", "4D52E69D-7C98-4242-B498-9DC94CF044E5")>
Public NotInheritable Class ActivateExtensionCMD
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
        m_name = "ActivateExtension"
        m_caption = My.Resources.Resources.sCmdActivateExtensionCaption
        m_message = My.Resources.Resources.sCmdActivateExtensionMessage
        m_toolTip = My.Resources.Resources.sCmdActivateExtensionTooltip
    End Sub

    Public Function GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle Implements _
         ICommandParams2.GetParameterDialogEditStyle
        Return ArcGIS.enumParameterDialogEditStyle.MUILTY
    End Function

    Public Function GetParameterDialogText() As String Implements ICommandParams2.GetParameterDialogText
        Return My.Resources.Resources.sCmdActivateExtensionText

    End Function

    ''' <summary>
    ''' The dialog list is delegated entirely to the shared Utils instance, so this command and
    ''' DeActivateExtensionCMD offer the same choices.
    ''' </summary>
    Public Function GetParameterDialogValues() As String _
    Implements ICommandParams2.GetParameterDialogValues
        Return Utils.Instance.GetExtensionConfiguration()

    End Function

#End Region


    Public Overrides Sub OnClick()
        ' The parameter text is passed through unparsed; ActivateExtensions handles splitting and
        ' lookup.
        If msParams.Length > 0 Then
            Utils.Instance.ActivateExtensions(msParams, m_App.Application, Utils.ExtensionMode.modeActivate)
        End If
    End Sub

End Class
