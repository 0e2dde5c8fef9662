' Five ArcMap commands, each set up through ICommandParams2 with one parameter string and then run
' by OnClick. Every class keeps that string in msParams: SetParameters stores it, GetParameters
' returns it and ClearParameters empties it. The GetParameterDialog* methods tell the parameter
' editor which kind of editor to show, what prompt to display and what list or filter to offer.
' OnClick acts only when the string is non-empty: three classes pass it to the shared Utils
' instance with a hide, show or toggle mode, one starts a program with optional arguments, and one
' starts the whole string as a process.
Imports System.Windows.Forms
Imports Esri.Dorvito.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.SystemUI
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS

''' <summary>
''' Hides toolbars in the current ArcMX application.
''' </summary>
<ComClass("C4866EAA-AD0D-4509-B7E6-E4288923E5CC", "7C6160DC-B1FC-4856-B21E-3525B5E74169", "088C87FA-6D4F-49d5-A60A-CB504A3145BD")> _
Public NotInheritable Class HideToolbarCMD
    Inherits DorvitoBaseCommand

    Implements Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS.ICommandParams2

#Region "COM Registration Function(s)"

    ''' <summary>
    ''' Runs when the assembly is COM-registered and adds this class's CLSID, built from the type's
    ''' GUID, to ArcMap's commands component category so ArcMap can list the command;
    ''' ComVisible(False) keeps the helper itself out of the COM interface.
    ''' </summary>
    <System.Runtime.InteropServices.ComRegisterFunction(), System.Runtime.InteropServices.ComVisible(False)> _
    Shared Sub RegisterFunction(ByVal registerType As Type)
        ' Required for ArcMap
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Register("HKEY_CLASSES_ROOT\CLSID\{" & registerType.GUID.ToString & "}")
    End Sub

    ''' <summary>
    ''' Reverses RegisterFunction when the assembly is unregistered, removing the same CLSID key
    ''' from the commands category.
    ''' </summary>
    <System.Runtime.InteropServices.ComUnregisterFunction(), System.Runtime.InteropServices.ComVisible(False)> _
    Shared Sub UnregisterFunction(ByVal registerType As Type)
        ' Required for ArcMap
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Unregister("HKEY_CLASSES_ROOT\CLSID\{" & registerType.GUID.ToString & "}")
    End Sub

#End Region

    ''' <summary>
    ''' Toolbar selection passed unchanged to Utils.ShowToolbars; while it is empty, a click does
    ''' nothing.
    ''' </summary>
    Private msParams As String

    ''' <summary>
    ''' Fills the identity and UI fields the base command exposes; no bitmap is assigned here,
    ''' unlike the two execute commands, and msParams starts as an empty string so OnClick can read
    ''' its Length before any parameters arrive.
    ''' </summary>
    Public Sub New()
        m_category = "Task Manager Utilities"
        m_name = "HideToolbar"
        m_caption = My.Resources.sCmdHideToolbarCaption
        m_message = My.Resources.sCmdHideToolbarMessage
        m_toolTip = My.Resources.sCmdHideToolbarTooltip
        msParams = ""
    End Sub

    Public Function GetParameters() As String Implements ICommandParams2.GetParameters
        Return msParams
    End Function

    ''' <summary>
    ''' Stores the string as given, with no parsing or checking; it is only interpreted when OnClick
    ''' runs.
    ''' </summary>
    Public Sub SetParameters(ByVal sParams As String) Implements ICommandParams2.SetParameters
        msParams = sParams
    End Sub

    ''' <summary>
    ''' Resets to an empty string rather than Nothing, so the Length test in OnClick still works
    ''' afterwards.
    ''' </summary>
    Public Sub ClearParameters() Implements ICommandParams2.ClearParameters
        msParams = ""
    End Sub

    ''' <summary>
    ''' Requests the custom editor style rather than the file-select or input-box styles used by the
    ''' execute commands below.
    ''' </summary>
    Public Function GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle
        Return ArcGIS.enumParameterDialogEditStyle.modeCustomEditor
    End Function

    ''' <summary>
    ''' Private explicit implementation that forwards to the public method, so interface callers and
    ''' direct callers get the same value.
    ''' </summary>
    Private Function ICommandParams2_GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle Implements ICommandParams2.GetParameterDialogEditStyle
        Return GetParameterDialogEditStyle()
    End Function

    ''' <summary>
    ''' Prompt text for the parameter editor comes from the resources, so it follows the resource
    ''' language.
    ''' </summary>
    Public Function GetParameterDialogText() As String
        Return My.Resources.sCmdHideToolbarText
    End Function

    Private Function ICommandParams2_GetParameterDialogText() As String Implements ICommandParams2.GetParameterDialogText
        Return GetParameterDialogText()
    End Function

    ''' <summary>
    ''' The choices offered by the custom editor are fetched from Utils.GetToolbarConfiguration on
    ''' every call rather than cached.
    ''' </summary>
    Public Function GetParameterDialogValues() As String
        Return Utils.Instance.GetToolbarConfiguration()
    End Function

    Private Function ICommandParams2_GetParameterDialogValues() As String Implements ICommandParams2.GetParameterDialogValues
        Return GetParameterDialogValues()
    End Function

    ''' <summary>
    ''' Reads msParams only at click time, so the value stored by the latest SetParameters call is
    ''' the one used.
    ''' </summary>
    Public Overrides Sub OnClick()
        If msParams.Length > 0 Then
            ' GetDocument from the base command is cast to IDocument, the type Utils.ShowToolbars
            ' takes.
            Dim oDocument As IDocument = CType(GetDocument(), IDocument)
            ' modeHide is the only argument that differs from ShowToolbarCMD and ToggleToolbarCMD,
            ' which pass modeShow and modeToggle with the same string and document.
            Utils.Instance.ShowToolbars(msParams, oDocument, Utils.ToolbarMode.modeHide)
        End If
    End Sub

End Class

''' <summary>
''' Shows toolbars in the current ArcMX application.
''' </summary>
<ComClass("6CC4153D-19AC-4813-A230-3DA10F849C0D", "27BD3A0B-9E06-4359-B279-95A9F214EDDB", "BA4C5871-D36F-44e2-959E-1776010998F8")> _
Public NotInheritable Class ShowToolbarCMD
    Inherits DorvitoBaseCommand

    Implements Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS.ICommandParams2

#Region "COM Registration Function(s)"

    ''' <summary>
    ''' Registers this class's CLSID in ArcMap's commands category during COM registration, in the
    ''' same way as HideToolbarCMD.
    ''' </summary>
    <System.Runtime.InteropServices.ComRegisterFunction(), System.Runtime.InteropServices.ComVisible(False)> _
    Shared Sub RegisterFunction(ByVal registerType As Type)
        ' Required for ArcMap
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Register("HKEY_CLASSES_ROOT\CLSID\{" & registerType.GUID.ToString & "}")
    End Sub

    <System.Runtime.InteropServices.ComUnregisterFunction(), System.Runtime.InteropServices.ComVisible(False)> _
    Shared Sub UnregisterFunction(ByVal registerType As Type)
        ' Required for ArcMap
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Unregister("HKEY_CLASSES_ROOT\CLSID\{" & registerType.GUID.ToString & "}")
    End Sub

#End Region

    ''' <summary>
    ''' Toolbar selection handed to Utils.ShowToolbars with modeShow; while it is empty, a click
    ''' does nothing.
    ''' </summary>
    Private msParams As String

    ''' <summary>
    ''' Same setup as HideToolbarCMD apart from the name and the resource strings.
    ''' </summary>
    Public Sub New()
        m_category = "Task Manager Utilities"
        m_name = "ShowToolbar"
        m_caption = My.Resources.sCmdShowToolbarCaption
        m_message = My.Resources.sCmdShowToolbarMessage
        m_toolTip = My.Resources.sCmdShowToolbarTooltip
        msParams = ""
    End Sub

    Public Function GetParameters() As String Implements ICommandParams2.GetParameters
        Return msParams
    End Function

    Public Sub SetParameters(ByVal sParams As String) Implements ICommandParams2.SetParameters
        msParams = sParams
    End Sub

    Public Sub ClearParameters() Implements ICommandParams2.ClearParameters
        msParams = ""
    End Sub

    ''' <summary>
    ''' Custom editor style, matching the hide and toggle commands so all three offer the same
    ''' toolbar list.
    ''' </summary>
    Public Function GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle
        Return ArcGIS.enumParameterDialogEditStyle.modeCustomEditor
    End Function

    Private Function ICommandParams2_GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle Implements ICommandParams2.GetParameterDialogEditStyle
        Return GetParameterDialogEditStyle()
    End Function

    Public Function GetParameterDialogText() As String
        Return My.Resources.sCmdShowToolbarText
    End Function

    Private Function ICommandParams2_GetParameterDialogText() As String Implements ICommandParams2.GetParameterDialogText
        Return GetParameterDialogText()
    End Function

    ''' <summary>
    ''' Uses the same toolbar configuration list as the hide and toggle commands.
    ''' </summary>
    Public Function GetParameterDialogValues() As String
        Return Utils.Instance.GetToolbarConfiguration()
    End Function

    Private Function ICommandParams2_GetParameterDialogValues() As String Implements ICommandParams2.GetParameterDialogValues
        Return GetParameterDialogValues()
    End Function

    ''' <summary>
    ''' Skips any action while msParams is empty.
    ''' </summary>
    Public Overrides Sub OnClick()
        If msParams.Length > 0 Then
            Dim oDocument As IDocument = CType(GetDocument(), IDocument)
            ' modeShow tells Utils to make the listed toolbars visible.
            Utils.Instance.ShowToolbars(msParams, oDocument, Utils.ToolbarMode.modeShow)
        End If
    End Sub

End Class

''' <summary>
''' Toggles toolbars in the current ArcMX application.
''' </summary>
<ComClass("77095730-2dc9-46db-91b3-b2cee4432eb6", "6e283a35-0339-4cf7-83b7-bb93575f8486", "78fdf75d-e6f5-4013-a201-defc0578a2a9")> _
Public NotInheritable Class ToggleToolbarCMD
    Inherits DorvitoBaseCommand

    Implements Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS.ICommandParams2

#Region "COM Registration Function(s)"

    ''' <summary>
    ''' Registers this class's CLSID in ArcMap's commands category during COM registration.
    ''' </summary>
    <System.Runtime.InteropServices.ComRegisterFunction(), System.Runtime.InteropServices.ComVisible(False)> _
    Shared Sub RegisterFunction(ByVal registerType As Type)
        ' Required for ArcMap
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Register("HKEY_CLASSES_ROOT\CLSID\{" & registerType.GUID.ToString & "}")
    End Sub

    <System.Runtime.InteropServices.ComUnregisterFunction(), System.Runtime.InteropServices.ComVisible(False)> _
    Shared Sub UnregisterFunction(ByVal registerType As Type)
        ' Required for ArcMap
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Unregister("HKEY_CLASSES_ROOT\CLSID\{" & registerType.GUID.ToString & "}")
    End Sub

#End Region

    ''' <summary>
    ''' Toolbar selection handed to Utils.ShowToolbars with modeToggle.
    ''' </summary>
    Private msParams As String

    ''' <summary>
    ''' Same setup as the other toolbar commands apart from the name and the resource strings.
    ''' </summary>
    Public Sub New()
        m_category = "Task Manager Utilities"
        m_name = "ToggleToolbar"
        m_caption = My.Resources.sCmdToggleToolbarCaption
        m_message = My.Resources.sCmdToggleToolbarMessage
        m_toolTip = My.Resources.sCmdToggleToolbarTooltip
        msParams = ""
    End Sub

    Public Function GetParameters() As String Implements ICommandParams2.GetParameters
        Return msParams
    End Function

    Public Sub SetParameters(ByVal sParams As String) Implements ICommandParams2.SetParameters
        msParams = sParams
    End Sub

    Public Sub ClearParameters() Implements ICommandParams2.ClearParameters
        msParams = ""
    End Sub

    Public Function GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle
        Return ArcGIS.enumParameterDialogEditStyle.modeCustomEditor
    End Function

    Private Function ICommandParams2_GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle Implements ICommandParams2.GetParameterDialogEditStyle
        Return GetParameterDialogEditStyle()
    End Function

    Public Function GetParameterDialogText() As String
        Return My.Resources.sCmdToggleToolbarText
    End Function

    Private Function ICommandParams2_GetParameterDialogText() As String Implements ICommandParams2.GetParameterDialogText
        Return GetParameterDialogText()
    End Function

    ''' <summary>
    ''' Uses the same toolbar list as the hide and show commands.
    ''' </summary>
    Public Function GetParameterDialogValues() As String
        Return Utils.Instance.GetToolbarConfiguration()
    End Function

    Private Function ICommandParams2_GetParameterDialogValues() As String Implements ICommandParams2.GetParameterDialogValues
        Return GetParameterDialogValues()
    End Function

    ''' <summary>
    ''' Skips any action while msParams is empty.
    ''' </summary>
    Public Overrides Sub OnClick()
        If msParams.Length > 0 Then
            Dim oDocument As IDocument = CType(GetDocument(), IDocument)
            ' modeToggle leaves it to Utils to flip each listed toolbar from its current state.
            Utils.Instance.ShowToolbars(msParams, oDocument, Utils.ToolbarMode.modeToggle)
        End If
    End Sub

End Class

''' <summary>
''' Launches an application on Windows.
''' </summary>
<ComClass("7d55c1e9-705f-47c7-87cb-4f952b7c0f7b", "933afe81-e215-4e35-a4f5-19548d7f7356", "82deab63-10be-48af-ab61-dfca872257b0")> _
Public Class ExecuteApplicationCMD
    Inherits DorvitoBaseCommand

    Implements Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS.ICommandParams2

#Region "COM Registration Function(s)"

    ''' <summary>
    ''' Registers this class's CLSID in ArcMap's commands category during COM registration.
    ''' </summary>
    <System.Runtime.InteropServices.ComRegisterFunction(), System.Runtime.InteropServices.ComVisible(False)> _
    Shared Sub RegisterFunction(ByVal registerType As Type)
        ' Required for ArcMap
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Register("HKEY_CLASSES_ROOT\CLSID\{" & registerType.GUID.ToString & "}")
    End Sub

    <System.Runtime.InteropServices.ComUnregisterFunction(), System.Runtime.InteropServices.ComVisible(False)> _
    Shared Sub UnregisterFunction(ByVal registerType As Type)
        ' Required for ArcMap
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Unregister("HKEY_CLASSES_ROOT\CLSID\{" & registerType.GUID.ToString & "}")
    End Sub

#End Region

    ''' <summary>
    ''' Holds either "program" or "program;arguments"; OnClick splits the string on the semicolon.
    ''' </summary>
    Private msParams As String

    ''' <summary>
    ''' Unlike the toolbar commands, this one also loads its icon from ExecuteApplication16.png
    ''' through GetBitmap.
    ''' </summary>
    Public Sub New()
        m_category = "Task Manager Utilities"
        m_name = "ExecuteApplication"
        m_caption = My.Resources.sCmdExecuteApplicationCaption
        m_message = My.Resources.sCmdExecuteApplicationMessage
        m_toolTip = My.Resources.sCmdExecuteApplicationTooltip
        m_bitmap = GetBitmap("ExecuteApplication16.png")
        msParams = ""
    End Sub

    Public Function GetParameters() As String Implements ICommandParams2.GetParameters
        Return msParams
    End Function

    Public Sub SetParameters(ByVal sParams As String) Implements ICommandParams2.SetParameters
        msParams = sParams
    End Sub

    Public Sub ClearParameters() Implements ICommandParams2.ClearParameters
        msParams = ""
    End Sub

    ''' <summary>
    ''' File-select style lets the user pick the program from disk, using the filter returned by
    ''' GetParameterDialogValues.
    ''' </summary>
    Public Function GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle
        Return ArcGIS.enumParameterDialogEditStyle.modeFileSelect
    End Function

    Private Function ICommandParams2_GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle Implements ICommandParams2.GetParameterDialogEditStyle
        Return GetParameterDialogEditStyle()
    End Function

    Public Function GetParameterDialogText() As String
        Return My.Resources.sCmdExecuteApplicationText
    End Function

    Private Function ICommandParams2_GetParameterDialogText() As String Implements ICommandParams2.GetParameterDialogText
        Return GetParameterDialogText()
    End Function

    ''' <summary>
    ''' File-dialog filter string taken from the resources.
    ''' </summary>
    Public Function GetParameterDialogValues() As String
        Return My.Resources.sCmdExecuteApplicationFilter
    End Function

    Private Function ICommandParams2_GetParameterDialogValues() As String Implements ICommandParams2.GetParameterDialogValues
        Return GetParameterDialogValues()
    End Function

    ''' <summary>
    ''' Any failure from parsing or from starting the process is caught below and shown to the user,
    ''' so nothing propagates to ArcMap.
    ''' </summary>
    Public Overrides Sub OnClick()
        If msParams.Length > 0 Then
            Try
                ' Each semicolon adds one part: "app.exe" gives 1 part, "app.exe;file.txt" gives
                ' 2, and "app.exe;a;b" gives 3.
                Dim parms As String() = msParams.Split(";".ToCharArray())
                Dim sFileName As String = ""
                Dim sArguments As String = ""
                ' A part count other than 1 or 2 matches no case, so sFileName stays empty and the
                ' invalid-parameters message is shown; "app.exe;a;b" takes that path.
                Select Case parms.Length
                    Case 1
                        ' With a single part, the whole string is the file name.
                        sFileName = msParams
                    Case 2
                        sFileName = parms(0)
                        sArguments = parms(1)
                End Select
                ' An empty file name can only come from a part count of 3 or more, or from a
                ' leading semicolon such as ";x".
                If sFileName.Length > 0 Then
                    If sArguments.Length > 0 Then
                        ' Arguments go as a separate parameter, so "notepad.exe;readme.txt"
                        ' becomes Process.Start("notepad.exe", "readme.txt").
                        Process.Start(sFileName, sArguments)
                    Else
                        ' With no arguments, for example "app.exe;" whose second part is empty,
                        ' the name is wrapped in double quotes (Chr(34)) so a path containing
                        ' spaces is passed as a single name.
                        Process.Start(Chr(34) & sFileName & Chr(34))
                    End If
                Else
                    ' Information box reporting unusable parameters; no process is started.
                    MessageBox.Show(My.Resources.sCmdExecuteApplicationInvalidParams, My.Resources.sCmdExecuteApplicationCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                ' The stored parameter string is formatted into the resource message, followed by
                ' the exception text on a new line.
                MessageBox.Show(String.Format(My.Resources.sCmdExecuteApplicationError, msParams) & vbNewLine & ex.Message, My.Resources.sCmdExecuteApplicationCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

End Class

''' <summary>
''' Executes an URL on Windows.
''' </summary>
<ComClass("087da5af-70dc-4e13-8859-c7521b1e053f", "ae300a69-5636-4cde-ab73-9b0dd8aad2cd", "a9384692-5d86-4a6b-ab27-ae5ec64b801f")> _
Public Class ExecuteHyperlinkCMD
    Inherits DorvitoBaseCommand

    Implements Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS.ICommandParams2

#Region "COM Registration Function(s)"

    ''' <summary>
    ''' Registers this class's CLSID in ArcMap's commands category during COM registration.
    ''' </summary>
    <System.Runtime.InteropServices.ComRegisterFunction(), System.Runtime.InteropServices.ComVisible(False)> _
    Shared Sub RegisterFunction(ByVal registerType As Type)
        ' Required for ArcMap
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Register("HKEY_CLASSES_ROOT\CLSID\{" & registerType.GUID.ToString & "}")
    End Sub

    <System.Runtime.InteropServices.ComUnregisterFunction(), System.Runtime.InteropServices.ComVisible(False)> _
    Shared Sub UnregisterFunction(ByVal registerType As Type)
        ' Required for ArcMap
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Unregister("HKEY_CLASSES_ROOT\CLSID\{" & registerType.GUID.ToString & "}")
    End Sub

#End Region

    ''' <summary>
    ''' Whole string handed to Process.Start, with no splitting, unlike ExecuteApplicationCMD.
    ''' </summary>
    Private msParams As String

    ''' <summary>
    ''' Also loads its icon, from ExecuteHyperlink16.png.
    ''' </summary>
    Public Sub New()
        m_category = "Task Manager Utilities"
        m_name = "ExecuteHyperlink"
        m_caption = My.Resources.sCmdExecuteHyperlinkCaption
        m_message = My.Resources.sCmdExecuteHyperlinkMessage
        m_toolTip = My.Resources.sCmdExecuteHyperlinkTooltip
        m_bitmap = GetBitmap("ExecuteHyperlink16.png")
        msParams = ""
    End Sub

    Public Function GetParameters() As String Implements ICommandParams2.GetParameters
        Return msParams
    End Function

    Public Sub SetParameters(ByVal sParams As String) Implements ICommandParams2.SetParameters
        msParams = sParams
    End Sub

    Public Sub ClearParameters() Implements ICommandParams2.ClearParameters
        msParams = ""
    End Sub

    ''' <summary>
    ''' A plain input box is enough because the parameter is one free-text string.
    ''' </summary>
    Public Function GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle
        Return ArcGIS.enumParameterDialogEditStyle.modeInputBox
    End Function

    Private Function ICommandParams2_GetParameterDialogEditStyle() As ArcGIS.enumParameterDialogEditStyle Implements ICommandParams2.GetParameterDialogEditStyle
        Return GetParameterDialogEditStyle()
    End Function

    Public Function GetParameterDialogText() As String
        Return My.Resources.sCmdExecuteUrlText
    End Function

    Private Function ICommandParams2_GetParameterDialogText() As String Implements ICommandParams2.GetParameterDialogText
        Return GetParameterDialogText()
    End Function

    ''' <summary>
    ''' The input-box editor is given no list or filter.
    ''' </summary>
    Public Function GetParameterDialogValues() As String
        Return ""
    End Function

    Private Function ICommandParams2_GetParameterDialogValues() As String Implements ICommandParams2.GetParameterDialogValues
        Return GetParameterDialogValues()
    End Function

    ''' <summary>
    ''' Does nothing while msParams is empty.
    ''' </summary>
    Public Overrides Sub OnClick()
        If msParams.Length > 0 Then
            Try
                ' The whole string is started as one target, so a semicolon or space in it is
                ' never treated as a separator here.
                Process.Start(msParams)
            Catch ex As Exception
                ' Startup errors are caught and shown with the failing string and the exception
                ' message, so a bad link only produces a dialog.
                MessageBox.Show(String.Format(My.Resources.sCmdExecuteHyperlinkError, msParams) & vbNewLine & ex.Message, My.Resources.sCmdExecuteHyperlinkCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

End Class
