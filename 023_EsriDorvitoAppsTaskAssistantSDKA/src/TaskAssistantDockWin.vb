' Connects an ArcMap extension to the task assistant form that lives in a dockable window.
' TaskAssistExtension builds a TaskAssistantDockWinHelper in Startup. When the extension is
' enabled, or when a document is created or opened, it asks the helper to initialize, show or
' reconfigure the form. The helper looks up the dockable window by UID, caches it, and pulls the
' frmTaskAssistant out of it on every request. Each interface member on the helper first checks
' that the form exists, that the extension is enabled and that the form is initialized, and the
' Sub members then marshal onto the UI thread with Invoke when needed. A flag keeps a failed
' initialization from being attempted again.
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.SystemUI

Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS

''' <summary>
''' Adapts the abstract TaskAssistantHelper to a form hosted in an ArcMap dockable window and
''' exposes that form through ITaskAssistantForm and ITaskAssistantControl. Only the dockable window
''' is cached; the form itself is fetched from it on each access.
''' </summary>
Public Class TaskAssistantDockWinHelper
    Inherits TaskAssistantHelper
    Implements ITaskAssistantForm, ITaskAssistantControl

#Region "Constructor"
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal ipApp As ESRI.ArcGIS.Framework.IApplication)
        MyBase.New(ipApp)
    End Sub

#End Region

#Region "Implement Abstract Methods, Properties of TaskAssistantHelper"
    ''' <summary>
    ''' Initialization is attempted at most once per helper; see CheckInitTAForm.
    ''' </summary>
    Protected Overrides Sub InitializeTA()
        CheckInitTAForm()
    End Sub

    ''' <summary>
    ''' Initializes first if needed, then has the form reread its configuration on its UI thread.
    ''' </summary>
    Protected Overrides Sub ConfigureTA()
        ConfigureTAForm()
    End Sub

    ''' <summary>
    ''' Returns the helper itself rather than the form, so ITaskAssistantForm callers go through the
    ''' guarded, thread-marshalling wrappers below; Nothing signals that no form can be reached.
    ''' </summary>
    Protected Overrides ReadOnly Property TAForm() As ITaskAssistantForm
        Get
            If TAFormInternal Is Nothing Then Return Nothing
            Return Me
        End Get
    End Property

    Protected Overrides ReadOnly Property IsTAInitialized() As Boolean
        Get
            Dim frmTA As frmTaskAssistant = Me.TAFormInternal
            ' A missing form counts as not initialized.
            If Not (frmTA Is Nothing) Then Return frmTA.IsInitialized
            Return False
        End Get
    End Property

    Protected Overrides ReadOnly Property IsTAVisible() As Boolean
        Get
            ' The first caller fetches and caches the host window; if that lookup fails, the
            ' window is reported as hidden.
            If mipDockableWindow Is Nothing Then GetHost()
            If mipDockableWindow Is Nothing Then Return False
            Return mipDockableWindow.IsVisible()
        End Get
    End Property

    Protected Overrides Sub ShowTA(ByVal bShow As Boolean)
        ' If no host window can be found, the request is dropped without effect.
        If mipDockableWindow Is Nothing Then GetHost()
        If Not (mipDockableWindow Is Nothing) Then
            mipDockableWindow.Show(bShow)
        End If
    End Sub
#End Region

#Region "ITaskAssistantForm Interface Implementation"
    ' Implement the ITaskAssistantForm interface methods so that they behave in a threadsafe manner
    Private Delegate Sub LoadHistoryEntryCallback(ByVal strTask As String, ByVal strUser As String, ByVal dtTimeStamp As System.DateTime, ByVal strNotes As String)
    ''' <summary>
    ''' Every wrapper keeps the same guard order: with no form, or with the extension disabled, it
    ''' returns without effect; then it makes one initialization attempt; a form still not
    ''' initialized also returns. Only then does the call run on the form's thread. When
    ''' InvokeRequired, the delegate re-enters this same method on the UI thread, which repeats the
    ''' guards and takes the direct branch.
    ''' </summary>
    Protected Sub LoadHistoryEntry(ByVal strTask As String, ByVal strUser As String, _
      ByVal dtTimeStamp As System.DateTime, ByVal strNotes As String) Implements ITaskAssistantForm.LoadHistoryEntry
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return
        If Not frmTA.IsExtensionEnabled() Then Return
        CheckInitTAForm()
        If Not frmTA.IsInitialized Then Return
        If frmTA.InvokeRequired Then
            ' The DateTime signature of the delegate type makes AddressOf bind to this overload
            ' rather than the String one.
            Dim d As New LoadHistoryEntryCallback(AddressOf LoadHistoryEntry)
            frmTA.Invoke(d, New Object() {strTask, strUser, dtTimeStamp, strNotes})
        Else
            frmTA.LoadHistoryEntry(strTask, strUser, dtTimeStamp, strNotes)
        End If
    End Sub

    Private Delegate Sub LoadHistoryEntry2Callback(ByVal strTask As String, ByVal strUser As String, ByVal strTimeStamp As String, ByVal strNotes As String)
    ''' <summary>
    ''' Same guards as the DateTime overload, but the timestamp text is handed to the form's String
    ''' overload as given.
    ''' </summary>
    Protected Sub LoadHistoryEntry(ByVal strTask As String, ByVal strUser As String, _
      ByVal strDate As String, ByVal strNotes As String) Implements ITaskAssistantForm.LoadHistoryEntry
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return
        If Not frmTA.IsExtensionEnabled() Then Return
        CheckInitTAForm()
        If Not frmTA.IsInitialized Then Return
        If frmTA.InvokeRequired Then
            ' LoadHistoryEntry2Callback takes a String timestamp, so AddressOf binds to this
            ' overload.
            Dim d As New LoadHistoryEntry2Callback(AddressOf LoadHistoryEntry)
            frmTA.Invoke(d, New Object() {strTask, strUser, strDate, strNotes})
        Else
            frmTA.LoadHistoryEntry(strTask, strUser, strDate, strNotes)
        End If
    End Sub

    ''' <summary>
    ''' Each failed guard returns a new empty collection instead of Nothing, so callers can
    ''' enumerate the result without a null check. The form is read on the caller's thread; no
    ''' Invoke is used here.
    ''' </summary>
    Protected Function GetHistory() As System.Collections.Specialized.StringCollection Implements ITaskAssistantForm.GetHistory
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return New System.Collections.Specialized.StringCollection
        If Not frmTA.IsExtensionEnabled() Then Return New System.Collections.Specialized.StringCollection
        CheckInitTAForm()
        If Not frmTA.IsInitialized Then Return New System.Collections.Specialized.StringCollection
        Return frmTA.GetHistory
    End Function

    ''' <summary>
    ''' An empty string is returned when the history can't be read; like GetHistory, this is not
    ''' marshalled.
    ''' </summary>
    Protected Function GetHistoryAsString() As String Implements ITaskAssistantForm.GetHistoryAsString
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return ""
        If Not frmTA.IsExtensionEnabled() Then Return ""
        CheckInitTAForm()
        If Not frmTA.IsInitialized Then Return ""
        Return frmTA.GetHistoryAsString()
    End Function

    ' Implement the ITaskAssistantForm interface methods so that they behave in a threadsafe manner
    Private Delegate Sub ClearHistoryCallback()
    ''' <summary>
    ''' The delegate takes no arguments, so Invoke is called without an argument array.
    ''' </summary>
    Protected Sub ClearHistory() Implements ITaskAssistantForm.ClearHistory
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return
        If Not frmTA.IsExtensionEnabled() Then Return
        CheckInitTAForm()
        If Not frmTA.IsInitialized Then Return
        If frmTA.InvokeRequired Then
            Dim d As New ClearHistoryCallback(AddressOf ClearHistory)
            frmTA.Invoke(d)
        Else
            frmTA.ClearHistory()
        End If
    End Sub

    ' Implement the ITaskAssistantForm interface methods so that they behave in a threadsafe manner
    Private Delegate Sub ValidateWorkflowsCallback()
    Protected Sub ValidateWorkflows() Implements ITaskAssistantForm.ValidateWorkflows
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return
        If Not frmTA.IsExtensionEnabled() Then Return
        CheckInitTAForm()
        If Not frmTA.IsInitialized Then Return
        If frmTA.InvokeRequired Then
            Dim d As New ValidateWorkflowsCallback(AddressOf ValidateWorkflows)
            frmTA.Invoke(d)
        Else
            frmTA.ValidateWorkflows()
        End If
    End Sub

    ' Implement the ITaskAssistantForm interface methods so that they behave in a threadsafe manner
    Private Delegate Sub ResetWorkflowsCallback()
    Protected Sub ResetWorkflows() Implements ITaskAssistantForm.ResetWorkflows
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return
        If Not frmTA.IsExtensionEnabled() Then Return
        CheckInitTAForm()
        If Not frmTA.IsInitialized Then Return
        If frmTA.InvokeRequired Then
            Dim d As New ResetWorkflowsCallback(AddressOf ResetWorkflows)
            frmTA.Invoke(d)
        Else
            frmTA.ResetWorkflows()
        End If
    End Sub

#End Region

#Region "T.A. Control, ITaskAssistantControl"

    ''' <summary>
    ''' The properties in this region return defaults (an empty string or False) under the same
    ''' guards, and they read the inner control on the calling thread.
    ''' </summary>
    Protected ReadOnly Property CurrentWorkflowFile() As String Implements ITaskAssistantControl.CurrentWorkflowFile
        Get
            Dim frmTA As frmTaskAssistant = Me.TAFormInternal
            If frmTA Is Nothing Then Return ""
            If Not frmTA.IsExtensionEnabled() Then Return ""
            CheckInitTAForm()
            If Not frmTA.IsInitialized Then Return ""
            Return frmTA.TaskAssistantControl.WorkflowFile
        End Get
    End Property

    Protected ReadOnly Property CurrentWorkflowXML() As String Implements ITaskAssistantControl.CurrentWorkflowXML
        Get
            Dim frmTA As frmTaskAssistant = Me.TAFormInternal
            If frmTA Is Nothing Then Return ""
            If Not frmTA.IsExtensionEnabled() Then Return ""
            CheckInitTAForm()
            If Not frmTA.IsInitialized Then Return ""
            Return frmTA.TaskAssistantControl.WorkflowXML
        End Get
    End Property

    Protected ReadOnly Property HasWorkflowNodes() As Boolean Implements ITaskAssistantControl.HasWorkflowNodes
        Get
            Dim frmTA As frmTaskAssistant = Me.TAFormInternal
            If frmTA Is Nothing Then Return False
            If Not frmTA.IsExtensionEnabled() Then Return False
            CheckInitTAForm()
            If Not frmTA.IsInitialized Then Return False
            ' A workflow with CountSteps = 0 gives False; any count of 1 or more gives True.
            Return frmTA.TaskAssistantControl.CountSteps > 0
        End Get
    End Property

    Private Delegate Sub OpenWorkflowCallback(ByVal sWorkflowFileName As String)
    Protected Sub OpenWorkflow(ByVal sWorkflowFileName As String) Implements ITaskAssistantControl.OpenWorkflow
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return
        If Not frmTA.IsExtensionEnabled() Then Return
        CheckInitTAForm()
        If Not frmTA.IsInitialized Then Return
        ' Marshalling checks the thread of the inner TaskAssistantControl rather than the form's,
        ' and invokes through that control.
        If frmTA.TaskAssistantControl.InvokeRequired Then
            Dim d As New OpenWorkflowCallback(AddressOf OpenWorkflow)
            frmTA.TaskAssistantControl.Invoke(d, New Object() {sWorkflowFileName})
        Else
            frmTA.TaskAssistantControl.OpenWorkflow(sWorkflowFileName)
        End If
    End Sub

    Private Delegate Sub OpenWorkflowXMLCallback(ByVal sWorkflowXML As String)
    Protected Sub OpenWorkflowXML(ByVal sWorkflowXML As String) Implements ITaskAssistantControl.OpenWorkflowXML
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return
        If Not frmTA.IsExtensionEnabled() Then Return
        CheckInitTAForm()
        If Not frmTA.IsInitialized Then Return
        If frmTA.TaskAssistantControl.InvokeRequired Then
            Dim d As New OpenWorkflowXMLCallback(AddressOf OpenWorkflowXML)
            frmTA.TaskAssistantControl.Invoke(d, New Object() {sWorkflowXML})
        Else
            frmTA.TaskAssistantControl.OpenWorkflowXML(sWorkflowXML)
        End If
    End Sub

    Private Delegate Sub CloseWorkflowCallback(ByVal bCloseAll As Boolean)
    ''' <summary>
    ''' The two CloseWorkflow overloads differ only by parameter type; the Boolean signature of
    ''' CloseWorkflowCallback makes the marshalled call land back in this overload.
    ''' </summary>
    Protected Sub CloseWorkflow(ByVal bCloseAll As Boolean) Implements ITaskAssistantControl.CloseWorkflow
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return
        If Not frmTA.IsExtensionEnabled() Then Return
        CheckInitTAForm()
        If Not frmTA.IsInitialized Then Return
        If frmTA.TaskAssistantControl.InvokeRequired Then
            Dim d As New CloseWorkflowCallback(AddressOf CloseWorkflow)
            frmTA.TaskAssistantControl.Invoke(d, New Object() {bCloseAll})
        Else
            frmTA.TaskAssistantControl.CloseWorkflow(bCloseAll)
        End If
    End Sub

    Private Delegate Sub CloseWorkflowNodeCallback(ByVal sRootNodeName As String)
    ''' <summary>
    ''' Overload taking a root node name; CloseWorkflowNodeCallback binds AddressOf to this String
    ''' version.
    ''' </summary>
    Protected Sub CloseWorkflow(ByVal sRootNodeName As String) Implements ITaskAssistantControl.CloseWorkflow
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return
        If Not frmTA.IsExtensionEnabled() Then Return
        CheckInitTAForm()
        If Not frmTA.IsInitialized Then Return
        If frmTA.TaskAssistantControl.InvokeRequired Then
            Dim d As New CloseWorkflowNodeCallback(AddressOf CloseWorkflow)
            frmTA.TaskAssistantControl.Invoke(d, New Object() {sRootNodeName})
        Else
            frmTA.TaskAssistantControl.CloseWorkflow(sRootNodeName)
        End If
    End Sub

    Private Delegate Sub SaveWorkflowCallback(ByVal sWorkflowFile As String)
    ''' <summary>
    ''' The file path is passed unchanged to the control.
    ''' </summary>
    Protected Sub SaveWorkflow(ByVal sWorkflowFile As String) Implements ITaskAssistantControl.SaveWorkflow
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return
        If Not frmTA.IsExtensionEnabled() Then Return
        CheckInitTAForm()
        If Not frmTA.IsInitialized Then Return
        If frmTA.TaskAssistantControl.InvokeRequired Then
            Dim d As New SaveWorkflowCallback(AddressOf SaveWorkflow)
            frmTA.TaskAssistantControl.Invoke(d, New Object() {sWorkflowFile})
        Else
            frmTA.TaskAssistantControl.SaveWorkflow(sWorkflowFile)
        End If
    End Sub

#End Region

#Region "Host Dockable Window"
    ''' <summary>
    ''' Cached host window; it stays Nothing until GetHost succeeds and is reset to Nothing after a
    ''' failed lookup, so a later call retries.
    ''' </summary>
    Private mipDockableWindow As ESRI.ArcGIS.Framework.IDockableWindow = Nothing
    ''' <summary>
    ''' Set once CheckInitTAForm has called Initialize, whether or not that left the form
    ''' initialized, so this helper doesn't call Initialize again.
    ''' </summary>
    Private mbTryInit As Boolean = False

    Private Function GetHost() As ESRI.ArcGIS.Framework.IDockableWindow
        ' Without a hook there is nothing to query, and the cache is left untouched.
        If mHook Is Nothing Then Return Nothing

        If mipDockableWindow Is Nothing Then
            Try
                ' The hook is used as the dockable window manager; if the conversion fails, it
                ' throws and the Catch below handles it.
                Dim ipDockMgr As ESRI.ArcGIS.Framework.IDockableWindowManager = mHook
                Dim docID As UID = New UIDClass()
                ' Identifies the dockable window to fetch. If none is found, either the lookup or
                ' the Caption assignment on Nothing throws, and the Catch clears the cache.
                docID.Value = "Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantDockableWin"
                mipDockableWindow = ipDockMgr.GetDockableWindow(docID)
                docID = Nothing
                ' The caption comes from resources and is set only when the window is first
                ' fetched.
                mipDockableWindow.Caption = My.Resources.sTaskAssistantDockWinCaption
            Catch ex As System.Exception
                LogException("GetHost exception: ", ex)
                ' Cleared so that a window fetched just before a Caption failure is not kept in
                ' the cache.
                mipDockableWindow = Nothing
            End Try
        End If

        Return mipDockableWindow
    End Function

    ''' <summary>
    ''' UserData is tried first; if that throws, the window is cast to TaskAssistantDockableWin and
    ''' its form is read directly. Any path that finds no form logs the problem and returns Nothing,
    ''' which every caller in this file treats as "do nothing".
    ''' </summary>
    Protected Friend ReadOnly Property TAFormInternal() As frmTaskAssistant
        Get
            If AppHook Is Nothing Then
                Return Nothing
            End If
            ' GetHost checks mHook, while this property checks AppHook before it.
            If mipDockableWindow Is Nothing Then GetHost()

            If mipDockableWindow Is Nothing Then
                Return Nothing
            End If
            Dim frmTA As frmTaskAssistant = Nothing
            Try
                ' The assignment converts UserData to the form type at run time: an object of
                ' another type throws and falls to the fallback, while Nothing reaches the check
                ' below.
                frmTA = mipDockableWindow.UserData
            Catch ex As System.Exception
                LogException("Exception accessing user data of Dockable Window: ", ex)
                Log("Will try and access T.A. via the IDockableWindow directly")
                Try
                    frmTA = CType(mipDockableWindow, TaskAssistantDockableWin).TaskAssistantForm
                Catch ex2 As System.Exception
                    LogException("Exception accessing mipDockableWindow for T.A.: ", ex2)
                    Return Nothing
                End Try
            End Try
            If frmTA Is Nothing Then
                Log("Cannot get Task Assistant dockablewin. Exiting")
                Return Nothing
            End If
            Return frmTA
        End Get
    End Property

    Private Delegate Sub InitializeCallback()
    ''' <summary>
    ''' Returns early for a missing form, for an already initialized form, or after an earlier
    ''' attempt. On a non-UI thread it re-enters itself through Invoke so that Initialize runs on
    ''' the form's thread; the flag is then set inside that call and again after Invoke returns.
    ''' </summary>
    Private Sub CheckInitTAForm()
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return
        If frmTA.IsInitialized Then Return
        If mbTryInit Then Return

        If frmTA.InvokeRequired Then
            Dim d As New InitializeCallback(AddressOf CheckInitTAForm)
            frmTA.Invoke(d)
        Else
            frmTA.Initialize(mHook)
        End If
        mbTryInit = True
    End Sub

    Private Delegate Sub ConfigureCallback()
    ''' <summary>
    ''' Asks the form to update its configuration whether or not initialization succeeded. When the
    ''' call goes through Invoke, the UI-thread call repeats CheckInitTAForm, which by then returns
    ''' at once.
    ''' </summary>
    Private Sub ConfigureTAForm()
        Dim frmTA As frmTaskAssistant = Me.TAFormInternal
        If frmTA Is Nothing Then Return
        CheckInitTAForm()

        If frmTA.InvokeRequired Then
            Dim d As New ConfigureCallback(AddressOf ConfigureTAForm)
            frmTA.Invoke(d)
        Else
            frmTA.UpdateConfiguration()
        End If
    End Sub
#End Region

End Class

< _
 ComClass("A9B14990-7D97-4fd6-9717-7017700F386E", "03C0A7B5-7B1B-4777-968C-56FC1B151622", "024224D4-3D14-49fc-88D8-16DFEC747D53")> _
Partial Public Class TaskAssistExtension
    Implements ESRI.ArcGIS.esriSystem.IExtension
    Implements ESRI.ArcGIS.esriSystem.IExtensionConfig

    ''' <summary>
    ''' Adds the class to the ArcMap extension component category so the application lists and loads
    ''' it as an extension.
    ''' </summary>
    <System.Runtime.InteropServices.ComRegisterFunction(), System.Runtime.InteropServices.ComVisible(False)> _
    Shared Sub RegisterFunction(ByVal regKey As String)
        ' Required for ArcGIS Component Category Registrar support
        ESRI.ArcGIS.ADF.CATIDs.MxExtension.Register(regKey)
    End Sub

    ''' <summary>
    ''' Removes the category entry that RegisterFunction added.
    ''' </summary>
    <System.Runtime.InteropServices.ComUnregisterFunction(), System.Runtime.InteropServices.ComVisible(False)> _
     Shared Sub UnregisterFunction(ByVal regKey As String)
        ' Required for ArcGIS Component Category Registrar support
        ESRI.ArcGIS.ADF.CATIDs.MxExtension.Unregister(regKey)
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub

    Public ReadOnly Property Name() As String Implements ESRI.ArcGIS.esriSystem.IExtension.Name
        Get
            ' Fixed name the application knows the extension by; it is not the class name.
            Name = "TaskManagerExtension"
        End Get
    End Property

    ''' <summary>
    ''' Called by the application when it loads the extension: keeps the application and its document,
    ''' makes the helper that reaches the dockable window, and hooks the document events.
    ''' </summary>
    Public Sub Startup(ByRef initializationData As Object) Implements ESRI.ArcGIS.esriSystem.IExtension.Startup
        m_App = CType(initializationData, ESRI.ArcGIS.Framework.IApplication)
        ' A null initialization object leaves the document, the helper and the event hooks unset.
        If m_App Is Nothing Then Return
        ' TryCast gives Nothing when the document isn't an IMxDocument.
        m_MxDoc = TryCast(m_App.Document, ESRI.ArcGIS.ArcMapUI.IMxDocument)
        m_hlpr = New TaskAssistantDockWinHelper(m_App)
        SetupDocEvents()
    End Sub

    Public Sub Shutdown() Implements ESRI.ArcGIS.esriSystem.IExtension.Shutdown
        m_App = Nothing
        m_MxDoc = Nothing
        m_hlpr = Nothing
    End Sub

    Private m_App As ESRI.ArcGIS.Framework.IApplication = Nothing
    Private m_MxDoc As ESRI.ArcGIS.ArcMapUI.IMxDocument = Nothing
    ''' <summary>
    ''' Makes SetupDocEvents add its two handlers only once.
    ''' </summary>
    Private m_bEventsMxDocSetup As Boolean = False

    ''' <summary>
    ''' Created in Startup; the State setter and the document-event paths all work through it.
    ''' </summary>
    Private m_hlpr As TaskAssistantDockWinHelper = Nothing

    Public ReadOnly Property Description() As String Implements ESRI.ArcGIS.esriSystem.IExtensionConfig.Description
        Get
            ' Joins three resource strings, one per line, with a blank line before the third.
            Return My.Resources.sExtensionDesc1 + vbCrLf + My.Resources.sExtensionDesc2 + vbCrLf + vbCrLf + My.Resources.sExtensionDesc3
        End Get
    End Property

    Public ReadOnly Property ProductName() As String Implements ESRI.ArcGIS.esriSystem.IExtensionConfig.ProductName
        Get
            Return My.Resources.sExtension
        End Get
    End Property

    Private m_state As ESRI.ArcGIS.esriSystem.esriExtensionState
    ''' <summary>
    ''' In ArcMap, only an actual change of state does work: enabling initializes or reconfigures
    ''' the task assistant, and in either direction the form is enabled or disabled to match.
    ''' Setting the same state again, or running in another host application, only stores the value.
    ''' </summary>
    Public Property State() As ESRI.ArcGIS.esriSystem.esriExtensionState Implements ESRI.ArcGIS.esriSystem.IExtensionConfig.State
        Set(ByVal value As ESRI.ArcGIS.esriSystem.esriExtensionState)
            If TypeOf m_App Is ESRI.ArcGIS.ArcMapUI.IMxApplication Then
                If m_state <> value Then
                    ' Stored first: the form reads the extension's state as it initializes.
                    m_state = value
                    If value = ESRI.ArcGIS.esriSystem.esriExtensionState.esriESEnabled Then
                        Try
                            ' Sometimes we get an error; apparently we are called too early when
                            ' the UI is not yet initialized, so try accessing the document first
                            Dim cmdBars As ESRI.ArcGIS.Framework.ICommandBars = m_App.Document.CommandBars
                            ' Any exception from the document access or from UpdateTAConfig is
                            ' swallowed, so the state still changes and the form is still enabled
                            ' or disabled below.
                            UpdateTAConfig()
                        Catch ex As System.Exception
                        End Try
                    End If

                    Dim frmTA As frmTaskAssistant = m_hlpr.TAFormInternal
                    If Not (frmTA Is Nothing) Then
                        ' Passes True only for esriESEnabled; every other state disables the form.
                        frmTA.EnableForm(value = ESRI.ArcGIS.esriSystem.esriExtensionState.esriESEnabled)
                    End If
                End If
            End If
            ' Stores the value on the paths above that skipped the earlier assignment; on the
            ' changed-state path it repeats it.
            m_state = value
        End Set
        Get
            State = m_state
        End Get
    End Property

    ''' <summary>
    ''' Each new or opened document reruns initialization only while the extension is enabled; a
    ''' task assistant that is already initialized is left as it is.
    ''' </summary>
    Protected Overridable Sub OnIDocumentEvents_NewDocument(ByVal e As EventArgs)
        If m_state = ESRI.ArcGIS.esriSystem.esriExtensionState.esriESEnabled Then
            InitializeTaskAssistant()
        End If
    End Sub

    Protected Overridable Sub OnIDocumentEvents_OpenDocument(ByVal e As EventArgs)
        If m_state = ESRI.ArcGIS.esriSystem.esriExtensionState.esriESEnabled Then
            InitializeTaskAssistant()
        End If
    End Sub

    Private Sub SetupDocEvents()
        If m_bEventsMxDocSetup = False Then
            ' The document is cast to its event interface so the parameterless adapters below can
            ' be attached.
            AddHandler DirectCast(m_App.Document, ESRI.ArcGIS.ArcMapUI.IDocumentEvents_Event).NewDocument, AddressOf DocumentEventsNewDocument
            AddHandler DirectCast(m_App.Document, ESRI.ArcGIS.ArcMapUI.IDocumentEvents_Event).OpenDocument, AddressOf DocumentEventsOpenDocument
            m_bEventsMxDocSetup = True
        End If
    End Sub

    ''' <summary>
    ''' Adapts the parameterless document event to the Overridable handler, passing empty EventArgs.
    ''' </summary>
    Private Sub DocumentEventsNewDocument()
        OnIDocumentEvents_NewDocument(System.EventArgs.Empty)
    End Sub

    Private Sub DocumentEventsOpenDocument()
        OnIDocumentEvents_OpenDocument(System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The helper's overrides are Protected, so they are reached through the ITaskAssistantHelper
    ''' interface. ShowTA(True) is called only when the window is already visible, so a hidden
    ''' window stays hidden.
    ''' </summary>
    Private Sub InitializeTaskAssistant()
        Dim hlpr As ITaskAssistantHelper = m_hlpr
        If Not hlpr.IsTAInitialized Then
            ' Start the T.A. and show the DockableWin
            hlpr.InitializeTA()
            If hlpr.IsTAVisible Then hlpr.ShowTA(True)
        End If
    End Sub

    ''' <summary>
    ''' Acts like InitializeTaskAssistant the first time; once the task assistant is initialized,
    ''' only its configuration is refreshed.
    ''' </summary>
    Private Sub UpdateTAConfig()
        Dim hlpr As ITaskAssistantHelper = m_hlpr
        If Not hlpr.IsTAInitialized Then
            ' Start the T.A. and show the DockableWin
            hlpr.InitializeTA()
            If hlpr.IsTAVisible Then hlpr.ShowTA(True)
        Else
            hlpr.ConfigureTA()
        End If
    End Sub

End Class
