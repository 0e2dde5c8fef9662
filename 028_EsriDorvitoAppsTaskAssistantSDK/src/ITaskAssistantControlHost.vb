''' <summary>
''' Lets the control ask its host for the editing-template and snapping settings; the commands and the
''' extension start, configure and drive the host through the other members.
''' </summary>
Public Interface ITaskAssistantControlHost

#Region "Interface Methods"
    Function UsingEditTemplates() As Boolean
    Function UsingClassicSnapping() As Boolean
    Sub Initialize(ByVal ipApp As ESRI.ArcGIS.Framework.IApplication)
    Sub CleanUp()
    Sub SaveConfigFile(ByVal sConfigFile As String)
    Sub LoadHistoryEntry(ByVal strTask As String, ByVal strUser As String, ByVal dtTimeStamp As DateTime, ByVal strNotes As String)
    Sub LoadHistoryEntry(ByVal strTask As String, ByVal strUser As String, ByVal strDate As String, ByVal strNotes As String)
    Sub ClearHistory()
    Sub ValidateWorkflows()
    Sub ResetWorkflows()
    Sub WorkflowProperties()
    Sub EnableForm(ByVal bEnable As Boolean)
    Sub UpdateConfiguration()
    Function IsExtensionEnabled() As Boolean
#End Region

End Interface
