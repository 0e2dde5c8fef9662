' Acts as the ArcMap extension that ties the Task Assistant to the extension's enabled state and
' to document events. Setting State to enabled initializes or reconfigures the assistant through
' the helper in m_hlpr and enables its form; any other state only disables the form. New and
' opened documents trigger initialization while the extension is enabled, and the handlers for
' them are attached at most once. Shutdown drops the application, document and helper references.
Imports System.Runtime.InteropServices
Imports Esri.ArcGIS.esriSystem
Imports Esri.ArcGIS.Framework
Imports Esri.ArcGIS.ADF.CATIDs
Imports Esri.ArcGIS.ArcMapUI
Imports System.Runtime.InteropServices.ComTypes
Imports System.Windows.Forms
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS
Imports Esri.Dorvito.Apps.TaskAssistantSDK
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports Esri.Dorvito.Common.IO.IOSupport

<Guid("A9B14990-7D97-4fd6-9717-7017700F386E")> _
<ClassInterface(ClassInterfaceType.None)> _
<ComClass("A9B14990-7D97-4fd6-9717-7017700F386E", "03C0A7B5-7B1B-4777-968C-56FC1B151622", "024224D4-3D14-49fc-88D8-16DFEC747D53")> _
Public Class TaskAssistExtension
    Implements ESRI.ArcGIS.esriSystem.IExtension
    Implements IExtensionConfig

#Region "Component Category Registration"
    <ComVisible(False)> _
    <ComRegisterFunction()> _
    Public Shared Sub RegisterFunction(ByVal regKey As String)
        ' Registers the class in the ArcMap extension component category so the application loads
        ' it; UnregisterFunction removes the same entry.
        MxExtension.Register(regKey)
    End Sub

    <ComVisible(False)> _
    <ComUnregisterFunction()> _
    Public Shared Sub UnregisterFunction(ByVal regKey As String)
        MxExtension.Unregister(regKey)
    End Sub
#End Region

#Region "Application and Document Objects"
    Private m_App As IApplication = Nothing
    Private m_MxDoc As IMxDocument = Nothing
#End Region

#Region "Core Variables"
    ''' <summary>
    ''' Holds the current state; the State setter updates it even when no ArcMap application is
    ''' attached.
    ''' </summary>
    Private m_state As esriExtensionState
    Private m_hlpr As ITaskAssistantHelper
    ''' <summary>
    ''' Becomes True once SetupDocEvents has attached the document handlers, so later calls do not
    ''' attach them a second time.
    ''' </summary>
    Private m_bEventsMxDocSetup As Boolean = False
    Private mdDocEventsNewDoc As IDocumentEvents_NewDocumentEventHandler
    Private mdDocEventsOpenDoc As IDocumentEvents_OpenDocumentEventHandler
#End Region

    Public Property State() As esriExtensionState Implements ESRI.ArcGIS.esriSystem.IExtensionConfig.State
        Get
            Return m_state
        End Get
        Set(ByVal value As esriExtensionState)
            'If the application object does not exist just set the state.
            If TypeOf m_App Is IMxApplication Then
                'If state hasn't changed there is nothing to do
                If m_state <> value Then
                    ' Only a change to enabled updates the configuration. Any error from
                    ' UpdateTAConfig is swallowed, so the state change still completes.
                    If esriExtensionState.esriESEnabled = value Then
                        Try
                            Dim tbs As ICommandBars = m_App.Document.CommandBars
                            UpdateTAConfig()
                        Catch ex As Exception
                        End Try
                    End If

                    'more initilaization
                    Dim frmTA As frmTaskAssistant
                    frmTA = m_hlpr.TAFormInternal
                    If Not frmTA Is Nothing Then
                        ' The form is enabled for esriESEnabled and disabled for every other state
                        ' value.
                        frmTA.EnableForm(CBool(value = esriExtensionState.esriESEnabled))
                    End If
                End If
            End If

            'set the new state
            m_state = value
        End Set
    End Property

    Public ReadOnly Property Name() As String Implements ESRI.ArcGIS.esriSystem.IExtension.Name
        Get
            Return "TaskManagerExtension"
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements ESRI.ArcGIS.esriSystem.IExtensionConfig.Description
        Get
            Return My.Resources.sExtensionDesc1 & vbCrLf & My.Resources.sExtensionDesc2 & vbCrLf & vbCrLf & My.Resources.sExtensionDesc3
        End Get
    End Property

    Public ReadOnly Property ProductName() As String Implements ESRI.ArcGIS.esriSystem.IExtensionConfig.ProductName
        Get
            Return My.Resources.sExtension
        End Get
    End Property

    ''' <summary>
    ''' Drops the references so the application objects are no longer held after ArcMap shuts the
    ''' extension down. m_state keeps its last value.
    ''' </summary>
    Public Sub Shutdown() Implements ESRI.ArcGIS.esriSystem.IExtension.Shutdown
        m_App = Nothing
        m_MxDoc = Nothing
        m_hlpr = Nothing
    End Sub

    Protected Overridable Sub OnIDocumentEvents_NewDocument(ByVal e As EventArgs)
        ' A document that opens while the extension is disabled gets no initialization here.
        ' Enabling later runs it through UpdateTAConfig.
        If m_state = esriExtensionState.esriESEnabled Then InitializeTaskAssistant()
    End Sub

    Protected Overridable Sub OnIDocumentEvents_OpenDocument(ByVal e As EventArgs)
        If m_state = esriExtensionState.esriESEnabled Then InitializeTaskAssistant()
    End Sub

    ''' <summary>
    ''' Attaches the new-document and open-document handlers to the current document's event
    ''' interface. The flag makes every later call return early.
    ''' </summary>
    Private Sub SetupDocEvents()
        If m_bEventsMxDocSetup Then Return

        ' Add Doc sink events here
        AddHandler CType(m_App.Document, IDocumentEvents_Event).NewDocument, mdDocEventsNewDoc
        AddHandler CType(m_App.Document, IDocumentEvents_Event).OpenDocument, mdDocEventsOpenDoc

        m_bEventsMxDocSetup = True
    End Sub
    Private Sub DocumentEventsNewDocument()
        OnIDocumentEvents_NewDocument(EventArgs.Empty)
    End Sub

    Private Sub DocumentEventsOpenDocument()
        OnIDocumentEvents_OpenDocument(EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Initializes the assistant only if the helper reports that it is not yet initialized, then
    ''' shows it if it is flagged visible. An assistant that is already initialized is left
    ''' unchanged.
    ''' </summary>
    Private Sub InitializeTaskAssistant()
        With m_hlpr
            If .IsTAInitialized = False Then
                .InitializeTA()
                If .IsTAVisible = True Then
                    .ShowTA(True)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Works like InitializeTaskAssistant, except that an assistant that is already initialized is
    ''' reconfigured through ConfigureTA instead of being left as it is.
    ''' </summary>
    Private Sub UpdateTAConfig()
        With m_hlpr
            If .IsTAInitialized = False Then
                .InitializeTA()
                If .IsTAVisible = True Then
                    .ShowTA(True)
                End If
            Else
                .ConfigureTA()
            End If
        End With
    End Sub
End Class
