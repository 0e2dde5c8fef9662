Imports ESRI.ArcGIS.Framework
Imports Esri.Dorvito.ArcGIS.Framework

''' <summary>
''' What a caller may ask of the task assistant: whether it is initialized and visible, to initialize,
''' configure or show it.
''' </summary>
Public Interface ITaskAssistantHelper
    ReadOnly Property IsTAInitialized() As Boolean
    ReadOnly Property IsTAVisible() As Boolean
    ReadOnly Property TAForm() As ITaskAssistantForm
    Sub InitializeTA()
    Sub ConfigureTA()
    Sub ShowTA(ByVal bShow As Boolean)
End Interface

''' <summary>
''' The task assistant's form: its step history and its loaded workflows.
''' </summary>
Public Interface ITaskAssistantForm
    Sub LoadHistoryEntry(ByVal strTask As String, ByVal strUser As String, ByVal dtTimeStamp As DateTime, ByVal strNotes As String)
    Sub LoadHistoryEntry(ByVal strTask As String, ByVal strUser As String, ByVal strDate As String, ByVal strNotes As String)
    Function GetHistory() As System.Collections.Specialized.StringCollection
    Function GetHistoryAsString() As String
    Sub ClearHistory()
    Sub ValidateWorkflows()
    Sub ResetWorkflows()
End Interface

''' <summary>
''' The task assistant's workflow tree: its current workflow, opening, closing and saving workflows.
''' </summary>
Public Interface ITaskAssistantControl
    ReadOnly Property CurrentWorkflowFile() As String
    ReadOnly Property CurrentWorkflowXML() As String
    ReadOnly Property HasWorkflowNodes() As Boolean
    Sub OpenWorkflow(ByVal sWorkflowFileName As String)
    Sub OpenWorkflowXML(ByVal sWorkflowXML As String)
    Sub CloseWorkflow(ByVal bCloseAll As Boolean)
    Sub CloseWorkflow(ByVal sRootNodeName As String)
    Sub SaveWorkflow(ByVal sWorkflowFile As String)
End Interface

''' <summary>
''' Base of the helpers that reach the task assistant hosted in an application (the hook); the derived
''' helper finds its form.
''' </summary>
Public MustInherit Class TaskAssistantHelper
    Inherits BaseFrameworkObject
    Implements ITaskAssistantHelper

    Protected mHook As IApplication

    Public Sub New()
    End Sub

    Public Sub New(ByVal ipApp As IApplication)
        mHook = ipApp
    End Sub

    Public Property AppHook() As IApplication
        Get
            Return mHook
        End Get
        Set(ByVal value As IApplication)
            mHook = value
        End Set
    End Property

    Protected MustOverride Sub InitializeTA() Implements ITaskAssistantHelper.InitializeTA
    Protected MustOverride Sub ConfigureTA() Implements ITaskAssistantHelper.ConfigureTA
    Protected MustOverride ReadOnly Property TAForm() As ITaskAssistantForm Implements ITaskAssistantHelper.TAForm
    Protected MustOverride ReadOnly Property IsTAInitialized() As Boolean Implements ITaskAssistantHelper.IsTAInitialized
    Protected MustOverride ReadOnly Property IsTAVisible() As Boolean Implements ITaskAssistantHelper.IsTAVisible
    Protected MustOverride Sub ShowTA(ByVal bShow As Boolean) Implements ITaskAssistantHelper.ShowTA
End Class
