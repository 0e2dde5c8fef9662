' Shared helpers for the Task Assistant step classes. StepInfoLogger forwards messages and
' exceptions to one process-wide logger from the common logging library.
' LocalizedDisplayNameAttribute turns fixed property keys, such as those on ConstructionToolItem,
' into localized property-grid labels. StepInfoGlobal holds the indent unit and the XML header and
' footer strings used by the config writers.
Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Xml
Imports Esri.Dorvito.Common.ImageUtils

''' <summary>
''' This class provides a logging mechanism for Task Assistant steps
''' </summary>
Public Class StepInfoLogger

    ''' <summary>
    ''' Created once during type initialisation from the library's default logger; every Log and
    ''' LogException overload goes to this same instance.
    ''' </summary>
    Private Shared mLogger As Esri.Dorvito.Common.Logging.BaseLogger = Esri.Dorvito.Common.Logging.NewLogger.DefaultLogger

    ''' <summary>
    ''' Exposes the underlying logger for callers that need more than the four forwarding methods.
    ''' </summary>
    Public Shared ReadOnly Property InternalLogger As Esri.Dorvito.Common.Logging.BaseLogger
        Get
            Return mLogger
        End Get
    End Property

    ''' <summary>
    ''' Each overload passes its arguments through unchanged; formatting and destination are left to
    ''' the logger.
    ''' </summary>
    Public Shared Sub Log(ByVal sMsg As String)
        mLogger.Log(sMsg)
    End Sub
    Public Shared Sub Log(ByVal sLabel As String, ByVal sMsg As String)
        mLogger.Log(sLabel, sMsg)
    End Sub

    Public Shared Sub LogException(ByVal ex As Exception)
        mLogger.LogException(ex)
    End Sub

    Public Shared Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        mLogger.LogException(sMsg, ex)
    End Sub

End Class

''' <summary>
''' This class provides a mechanism for retrieving Localized external strings from the
''' Task Assistant Resources.
''' </summary>
Public Class LocalizedDisplayNameAttribute
    Inherits DisplayNameAttribute

    ''' <summary>
    ''' The key string is stored as DisplayNameValue and is translated only when DisplayName is
    ''' read.
    ''' </summary>
    Public Sub New(ByVal sDisplay As String)
        MyBase.New(sDisplay)
    End Sub

    ''' <summary>
    ''' Resolves the label on every read, so it follows whatever UI culture My.Resources uses at
    ''' that moment. Keys are matched exactly and case-sensitively; an unknown key falls through to
    ''' MyBase.DisplayName, which returns the key text itself, so 'Foo' is shown as 'Foo'.
    ''' </summary>
    Public Overrides ReadOnly Property DisplayName() As String
        Get
            Dim sDisplay As String
            If DisplayNameValue.CompareTo("StepInfoName") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStepName
            ElseIf DisplayNameValue.CompareTo("StepInfoDesc") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStepDesc
            ElseIf DisplayNameValue.CompareTo("StepInfoId") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStepId
            ElseIf DisplayNameValue.CompareTo("StepInfoNodeStyle") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStepNodeStyle
            ElseIf DisplayNameValue.CompareTo("StepInfoDataframe") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStepDataframe
            ElseIf DisplayNameValue.CompareTo("StepInfoEditTask") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStepEditTask
            ElseIf DisplayNameValue.CompareTo("StepInfoTemplate") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStepTemplate
            ElseIf DisplayNameValue.CompareTo("StepInfoTargetLayer") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStepTargetLayer
            ElseIf DisplayNameValue.CompareTo("StepInfoCommands") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStepCommands
            ElseIf DisplayNameValue.CompareTo("StepInfoLayers") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStepLayers
            ElseIf DisplayNameValue.CompareTo("StepInfoGP") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStepGPItems
            ElseIf DisplayNameValue.CompareTo("StepInfoSnapAgents") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStepSnapping
            ElseIf DisplayNameValue.CompareTo("StepInfoSnapping") = 0 Then
                ' Gives the same label as StepInfoSnapAgents above, so both keys show identically
                ' in the grid.
                sDisplay = My.Resources.sPropGridPropertyStepSnapping

            ElseIf DisplayNameValue.CompareTo("TargetLayername") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyTargetLayerName
            ElseIf DisplayNameValue.CompareTo("TargetLayerSubType") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyTargetLayerSubtype

            ElseIf DisplayNameValue.CompareTo("ConstructionToolName") = 0 Then
                ' Keys used by ConstructionToolItem's ToolName and ToolCategory through their
                ' LocalizedDisplayName attributes.
                sDisplay = My.Resources.sPropGridPropertyConstructionToolName
            ElseIf DisplayNameValue.CompareTo("ConstructionToolCategory") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyConstructionToolCategory

            ElseIf DisplayNameValue.CompareTo("LayerInfoName") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyLayerInfoName
            ElseIf DisplayNameValue.CompareTo("LayerInfoSubtype") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyLayerInfoSubtype
            ElseIf DisplayNameValue.CompareTo("LayerInfoAllSnapping") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyLayerInfoAllSnapping
            ElseIf DisplayNameValue.CompareTo("LayerInfoVertex") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyLayerInfoVertex
            ElseIf DisplayNameValue.CompareTo("LayerInfoEdge") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyLayerInfoEdge
            ElseIf DisplayNameValue.CompareTo("LayerInfoEnd") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyLayerInfoEnd
            ElseIf DisplayNameValue.CompareTo("LayerInfoAllTOC") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyLayerInfoAllTOC
            ElseIf DisplayNameValue.CompareTo("LayerInfoVisibility") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyLayerInfoVisibility
            ElseIf DisplayNameValue.CompareTo("LayerInfoSelectable") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyLayerInfoSelectable
            ElseIf DisplayNameValue.CompareTo("LayerInfoTOCHighlight") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyLayerInfoTOCHighlight

            ElseIf DisplayNameValue.CompareTo("StyleName") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleName
            ElseIf DisplayNameValue.CompareTo("StyleFileName") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleFile
            ElseIf DisplayNameValue.CompareTo("StyleImageIndex") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleImageIndex
            ElseIf DisplayNameValue.CompareTo("StyleSelectedImageIndex") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleSelectedImageIndex
            ElseIf DisplayNameValue.CompareTo("StyleOpenImageIndex") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleOpenImageIndex
            ElseIf DisplayNameValue.CompareTo("StyleReserved") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleReserved
            ElseIf DisplayNameValue.CompareTo("StyleDefaultImage") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleDefaultImage
            ElseIf DisplayNameValue.CompareTo("StyleSelectedImage") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleSelectedImage
            ElseIf DisplayNameValue.CompareTo("StyleOpenImage") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleOpenImage
            ElseIf DisplayNameValue.CompareTo("StyleTextColor") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleTextColor
            ElseIf DisplayNameValue.CompareTo("StyleTextBold") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleTextBold
            ElseIf DisplayNameValue.CompareTo("StyleTextItalics") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleTextItalics
            ElseIf DisplayNameValue.CompareTo("StyleTextUnderlined") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleTextUnderlined
            ElseIf DisplayNameValue.CompareTo("StyleFont") = 0 Then
                sDisplay = My.Resources.sPropGridPropertyStyleFont
            Else
                ' A new key needs its own branch here and a matching resource string; until then
                ' the grid shows the key text unchanged.
                sDisplay = MyBase.DisplayName
            End If

            Return sDisplay
        End Get
    End Property
End Class


''' <summary>
''' This class provides some global definitions that are needed for the Task Assistant
''' </summary>
Public Class StepInfoGlobal
    ''' <summary>
    ''' These are Shared but not ReadOnly, so callers can change them; sTab is built once during
    ''' type initialisation, so later changes to sIndentChar or Indent do not alter it.
    ''' </summary>
    Public Shared sIndentChar As Char = " "c
    Public Shared Indent As Integer = 4
    ''' <summary>
    ''' With the defaults this is four spaces, the indent character repeated Indent times; config
    ''' writers such as ConstructionToolItemConfig add it before each child element.
    ''' </summary>
    Public Shared sTab As String = New [String](sIndentChar, Indent)

    ''' <summary>
    ''' Chr(34) supplies the double quotes, giving an XML declaration for version 1.0, then CRLF,
    ''' the opening root tag and CRLF. A complete file is sHEADER, the elements, then sFOOTER, which
    ''' closes the root.
    ''' </summary>
    Public Shared ReadOnly sHEADER As String = "<?xml version=" + Chr(34) + "1.0" + Chr(34) + "?>" + vbCrLf + "<root>" + vbCrLf
    Public Shared ReadOnly sFOOTER As String = "</root>"
    ''' <summary>
    ''' A registry subkey path only; it names no hive, so the caller chooses where to open it.
    ''' </summary>
    Public Shared ReadOnly DEFREGISTRYKEY As String = "SOFTWARE\ESRI\Applications\TaskAssistantSDK"
End Class
