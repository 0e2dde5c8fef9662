' Docks a task-assistant workflow control inside the map application and connects it to a step
' designer grid, a step executor, a history list and help panes. Initialize is the entry point: it
' makes sure the Load setup has run, wraps the application, subscribes to document and editor
' events, fills the step configuration from the open document, picks designer or execute-only
' mode, applies TAFormConfig settings and attaches trace listeners. After that, document, view and
' editor events keep the configuration's maps, layers and edit templates in line with the
' document. Events from the workflow control, grid and executor are relayed between them and drive
' the toolbar, status bar, help and history. Shared Boolean flags stop re-entry, repeated document
' reads and feedback from checkbox changes made in code.
Imports ESRI.ArcGIS
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Windows.Component
Imports Esri.Dorvito.ArcGIS.Framework
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS.CommandParams

''' <summary>
''' Implements ITaskAssistantControlHost because Initialize passes Me as Host to the workflow
''' control, the designer grid and the step executor, which call back through that interface for
''' history entries, configuration saves, enabling and the extension check.
''' </summary>
Public Class frmTaskAssistant
    Inherits BaseForm
    Implements ITaskAssistantControlHost

    ''' <summary>
    ''' Source of the document and active-view events handled below. Because it is WithEvents,
    ''' setting it to Nothing in CleanUp or in the Closing handler detaches every handler bound to
    ''' it, so no document event reaches the form after that.
    ''' </summary>
    Private WithEvents mpEventHandler As MxdEventHandler
    ''' <summary>
    ''' Source of the edit-template added, removed and modified events. It is created in its own Try
    ''' in Initialize, so if creation fails the form still works, but template changes are no longer
    ''' mirrored into the step configuration.
    ''' </summary>
    Private WithEvents mpEditorEventHandler As EditorEventHandler
#Region "Member Vars"

    ''' <summary>
    ''' Step configuration built from the open document and, when asked, from the registry. Most
    ''' document, view and editor handlers do nothing while it is Nothing, so a failed construction
    ''' in Initialize quietly turns off configuration syncing.
    ''' </summary>
    Private mpConfig As TaskAssistantStepConfiguration
    ''' <summary>
    ''' Creates a StepInfo from the current environment. It is built in Initialize, and
    ''' StepInfoFromMXD only reaches it after checking IsInitialized, so it is never used before it
    ''' exists.
    ''' </summary>
    Private mpCreateStep As CreateStepFromMxd
    ''' <summary>
    ''' Wrapper around the host application. Initialize abandons setup when building it throws or
    ''' when its Application is Nothing, and CleanUp and the Closed handler clear it.
    ''' </summary>
    Private mpApp As AppHelper

    ''' <summary>
    ''' Becomes True only when the tab-settings block of Initialize completes. While it is False,
    ''' the open-document and template events call Initialize again, which gives a failed start
    ''' later chances to finish.
    ''' </summary>
    Private mbInitialized As Boolean = False
    ''' <summary>
    ''' Guards against re-entry while Initialize is running, since events raised during setup can
    ''' call Initialize again. It is cleared on every early exit and in the Finally block, so a
    ''' later call can retry.
    ''' </summary>
    Private mbInitConfigStarted As Boolean = False
    ''' <summary>
    ''' Records that workflows were auto-loaded for the current document. It is reset on close so
    ''' that the next opened document auto-loads exactly once.
    ''' </summary>
    Private mbAutoLoadDone As Boolean
    ''' <summary>
    ''' True once the open document has been read into the step configuration. The close handler
    ''' resets it, so the next new or opened document reads the document once more and not again on
    ''' each event.
    ''' </summary>
    Private mbDocumentConfigComplete As Boolean = False
    ''' <summary>
    ''' Set at the end of the Load handler. Initialize checks it and runs the Load handler itself
    ''' when the form has not been shown yet, because Initialize relies on the history columns and
    ''' checkbox defaults that Load sets up.
    ''' </summary>
    Private mbLoaded As Boolean = False
    ''' <summary>
    ''' -1 means ResizeWindow has not run yet. After the first run it holds the form height, and
    ''' later documents leave the layout alone.
    ''' </summary>
    Private mOrigHeight As Integer = -1
    Private mListSorter As BaseListViewItemComparer
    ''' <summary>
    ''' True between a close-document event and the next new or open event. The maps-changed handler
    ''' ignores events in that window so a closing document does not alter the configuration.
    ''' </summary>
    Private mbDocumentIsClosed As Boolean
    Private mbLogEvents As Boolean = True
    ''' <summary>
    ''' Raised around checkbox and combo changes made in code. Their handlers then skip saving the
    ''' user's choice or pushing values to the executor, which keeps programmatic updates from
    ''' looking like user input.
    ''' </summary>
    Private mbIgnoreEvents As Boolean = False
    ''' <summary>
    ''' Floating help window. WithEvents lets the form react when it closes or asks to re-dock as a
    ''' tab.
    ''' </summary>
    Private WithEvents frmHelp As frmHelpPopup
    ''' <summary>
    ''' True while help is shown in the floating window and not on the Help tab. SetFloatingHelpText
    ''' only copies text across while it is set.
    ''' </summary>
    Private mbHelpFloating As Boolean = False
    ''' <summary>
    ''' The trace listeners are kept as fields so CleanUp can drop its references after closing the
    ''' shared Trace listeners.
    ''' </summary>
    Private xmlLogListener As System.Diagnostics.XmlWriterTraceListener = Nothing
    Private delimLogListener As System.Diagnostics.DelimitedListTraceListener = Nothing
    Private dbLogListener As DatabaseTraceListener = Nothing
    ''' <summary>
    ''' Last execution state the user chose. AfterResetNodes restores it after validation errors had
    ''' forced execution off and disabled the checkbox.
    ''' </summary>
    Private mbSaveExecutionState As Boolean

    'Below are constants used to modify the behavior of the Form
    Private Shared ReadOnly bLogEvents As Boolean = True

#End Region

#Region "Enums"
    Private Enum TaskSort As Integer
        SortDateDesc = 0
        SortDateAsc
    End Enum
#End Region

#Region "Constructor"

    ''' <summary>
    ''' Shared by the designer and by the runtime constructor. It clears all state fields and sets
    ''' the toolbar toggles to history logging on and lock, evaluate and enforce-order off, until a
    ''' loaded workflow copies its own flags onto them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' A StepInfoExecute is created here if the designer code left none, because Initialize,
        ' Load and the tab handlers use StepInfoExecute1 without checking for Nothing.
        If StepInfoExecute1 Is Nothing Then
            StepInfoExecute1 = New StepInfoExecute
        End If
        mListSorter = Nothing

        mbInitialized = False
        mbAutoLoadDone = False
        mpCreateStep = Nothing
        mpEventHandler = Nothing
        mpEditorEventHandler = Nothing
        mpApp = Nothing
        mbDocumentIsClosed = False

        tbtnLogHistory.Checked = True
        tbtnLockStep.Checked = False
        tbtnEvaluate.Checked = False
        tbtnEnforceOrder.Checked = False

        'Set rendered for the toobar
        tbarDesigner.Renderer = New Esri.Dorvito.Windows.ArcGISToolstripRenderer

    End Sub

    ''' <summary>
    ''' Builds the application wrapper first, so when bInitialize is True, Initialize finds mpApp
    ''' already set and skips creating it. With False, the host must call Initialize later or the
    ''' form stays inert.
    ''' </summary>
    Public Sub New(ByVal ipApp As IApplication, ByVal bInitialize As Boolean)
        Me.New()

        mpApp = New AppHelper(ipApp)

        If bInitialize Then
            Me.Initialize(ipApp)
        End If
    End Sub

#End Region

#Region "Public properties"

    <System.ComponentModel.Browsable(False), _
    System.ComponentModel.Description("Runtime property to determine if the form has been initialized."), _
    System.ComponentModel.Category("Internal")> Public ReadOnly Property IsInitialized() As Boolean
        Get
            Return mbInitialized
        End Get
    End Property

    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.Description("The string name identifier of the Task Assistant Control."), _
    System.ComponentModel.Category("Appearance")> _
    Public Shared ReadOnly Property TaskAssistantName() As String
        Get
            Return TaskAssistant.ApplicationName
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property TaskAssistantControl() As TaskAssistant
        Get
            Return Me.TaskAssistant1
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property StepDesigner() As StepPropertyGrid
        Get
            Return Me.StepPropertyGrid2
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing before initialization or while the extension is disabled. Otherwise it
    ''' snapshots the current document environment through mpCreateStep, passing whether edit
    ''' templates and classic snapping are in use.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
    System.ComponentModel.Description("Retrieve a StepInfo that contains the current MXD environment")> _
    Public ReadOnly Property StepInfoFromMXD() As Esri.Dorvito.Apps.TaskAssistantSDK.StepInfo
        Get
            If Not (Me.IsInitialized()) Then
                Return Nothing
            End If

            If Not (IsExtensionEnabled()) Then
                Return Nothing
            End If
            Return mpCreateStep.CreateStepFromEnvironment(UsingEditTemplates, UsingClassicSnapping)
        End Get
    End Property

#End Region
#Region "Runtime properties (not shown at design time)"
    <System.ComponentModel.Browsable(False), _
    System.ComponentModel.Category("Internal"), _
    System.ComponentModel.Description("Set at runtime to log events to the LogMonitor")> _
    Public Property LogEvents() As Boolean
        Get
            Return mbLogEvents
        End Get
        Set(ByVal Value As Boolean)
            mbLogEvents = Value
        End Set
    End Property
#End Region


#Region "Initialize, cleanup and config file"

    ''' <summary>
    ''' Does the one-time setup in a fixed order: Load defaults, app wrapper, event handlers, the
    ''' document read into the step configuration, the mode choice, executor defaults, tab and
    ''' checkbox settings, control hosting, auto-load of workflows and trace listeners. Each stage
    ''' has its own Try, so one failure is logged and the later stages still run. The Finally block
    ''' always clears the progress dialog and saves the configuration when it came from the
    ''' registry.
    ''' </summary>
    Public Sub Initialize(ByVal ipApp As ESRI.ArcGIS.Framework.IApplication) Implements ITaskAssistantControlHost.Initialize

        ' Returns at once if setup is finished or already under way. This matters because
        ' open-document and template events call Initialize whenever the form is not yet
        ' initialized, including events raised during setup.
        If mbInitialized OrElse mbInitConfigStarted Then
            Exit Sub
        End If
        ' The Load handler is called directly with Nothing arguments because it does not read
        ' them. This puts the history columns and combo values in place even when Initialize runs
        ' before the form is shown.
        If Not (mbLoaded) Then
            Me.frmTaskAssistant_Load(Nothing, Nothing)
        End If
        mbInitConfigStarted = True

        'This is my way of hiding the option to add layers from the MXD and Geoprocessing 
        'to the config for the controlling TA Control
        tabTaskAssistant.TabPages.Remove(tabOther)

        ' If the wrapper cannot be built, or has no Application, mpApp and the in-progress flag
        ' are reset before leaving. The next event can then retry, and no later step dereferences
        ' a null wrapper.
        If mpApp Is Nothing Then
            Try
                mpApp = New AppHelper(ipApp)
            Catch ex As Exception
                LogException("Exception initializing app helper: ", ex)
                mpApp = Nothing
                mbInitConfigStarted = False
                Exit Sub
            End Try
            If mpApp.Application Is Nothing Then
                mpApp = Nothing
                mbInitConfigStarted = False
                Exit Sub
            End If
        End If
        ' The extension state is read once here. When the extension is disabled there is no
        ' progress dialog, no document read and no auto-load, but event wiring, mode selection and
        ' executor defaults still happen.
        Dim bEnabled As Boolean = IsExtensionEnabled()
        Dim pProgress As CProgressDlgHelper = Nothing
        If TAFormConfig.Instance.ShowInitProgressDlg And bEnabled Then
            pProgress = New CProgressDlgHelper(mpApp.Application)
        End If
        'Set the tooltips to show the workflow on the statusbar labels
        ToolTip1.SetToolTip(sbarTaskAssistant, sbarTaskAssistant.Text)
        ToolTip1.SetToolTip(lblWorkflow, "")
        lblWorkflow.Text = ""

        Try
            If pProgress IsNot Nothing Then
                pProgress.Create(My.Resources.sTAInit, mpApp.Application.hWnd, False, 1, 100, 10)
            End If
            ' Each event handler is created in its own Try. A failure to hook document events does
            ' not stop editor events from being hooked. Without mpEventHandler the form never
            ' hears about new, opened or closed documents.
            If mpEventHandler Is Nothing Then
                Try
                    If pProgress IsNot Nothing Then pProgress.StepAndContinue(My.Resources.sTARegisterEvents)
                    mpEventHandler = New MxdEventHandler(mpApp.Application)
                Catch ex As Exception
                    LogException("Initialize, unable to initialize Mxd event handling: ", ex)
                End Try
            End If

            If mpEditorEventHandler Is Nothing Then
                Try
                    mpEditorEventHandler = New EditorEventHandler(mpApp.Application)
                Catch ex As Exception
                    LogException("Initialize, unable to initialize editor event handling: ", ex)
                End Try
            End If

            ' First create step info from Mxd only
            If bEnabled Then
                ' The designer grid loads its startup configuration file first. The step
                ' configuration object is created only once, and it is then filled from the
                ' document with the Append checkbox state passed through.
                StepPropertyGrid2.LoadConfigFileOnStartup()
                If mpConfig Is Nothing Then
                    ' Initialize the Configuration
                    If pProgress IsNot Nothing Then
                        pProgress.StepAndContinue(My.Resources.sTAStepConfiguration)
                    End If
                    Try
                        mpConfig = New TaskAssistantStepConfiguration(mpApp.Application)
                    Catch ex As Exception
                        LogException("Initialize, exception making step config: ", ex)
                        mpConfig = Nothing
                    End Try
                End If
                If mpConfig IsNot Nothing Then
                    If pProgress IsNot Nothing Then
                        pProgress.StepAndContinue(My.Resources.sTAReadMXD)
                    End If
                    mpConfig.InitFromMxd(chkAppendMxd.Checked)
                End If
                ' This should prevent it from reading the MXD until the View is ready
                mbDocumentConfigComplete = True
            End If
            ' Starts as True so that, if Init or the registry lookup throws, the executor-default
            ' logic below still follows the designer path and honours the saved ExecuteSteps
            ' preference.
            Dim bIsDesigner As Boolean = True
            Try

                ' Now set up Task Assistant.

                TaskAssistant1.Init()


                ' Are we in designer mode or execution only mode.

                bIsDesigner = (New Dorvito.Apps.TaskAssistantSDK.TAMRegistryHelper).IsDesignerInstall
                ' Designer installs start in customize mode and may switch modes. Other installs
                ' are locked to execute-only, which the tab-settings block below enforces by
                ' forcing step execution on.
                If bIsDesigner Then
                    ' Default mode, can change to exec only
                    TaskAssistant1.Mode = Apps.TaskAssistantSDK.TaskAssistant.enumTAMode.modeCustomize
                    TaskAssistant1.CanChangeMode = True
                Else
                    ' Exec only mode.
                    TaskAssistant1.Mode = Apps.TaskAssistantSDK.TaskAssistant.enumTAMode.modeExecuteOnly
                    TaskAssistant1.CanChangeMode = False
                End If
            Catch ex As Exception
                ' May already have been initialized.
            End Try

            ' Reads the templates preference into mbUsingTemplates. UsingEditTemplates returns
            ' that value to the step creator when a step is built from the document.
            Dim pGPReg As New ArcGISRegistryHelper

            ' Hidden registry preference allows attaching of templates to steps... default is ON.
            ' Set to 0 in the registry to turn off this feature.
            mbUsingTemplates = pGPReg.UsingTemplates
            pGPReg = Nothing

            ' Created whether or not the extension is enabled. StepInfoFromMXD checks the
            ' extension again before using it.
            mpCreateStep = New CreateStepFromMxd(mpApp.Application)

            Try
                Log("Step execution")
                If pProgress IsNot Nothing Then
                    pProgress.StepAndContinue(My.Resources.sTAStepExecution)
                End If
                ' The executor is bound to this workflow control and to this form as host before
                ' ArcMapHasStarted runs. A failure in that call is logged on its own, so the
                ' search-option defaults below still apply.
                If StepInfoExecute1.TaskAssistant Is Nothing Then
                    StepInfoExecute1.TaskAssistant = TaskAssistant1
                End If
                StepInfoExecute1.Host = Me
                Try
                    StepInfoExecute1.ArcMapHasStarted(mpApp.Application)
                Catch ex As Exception
                    LogException("Exception configuring step execution for Arcmap: ", ex)
                End Try

                'Set StepInfoExecute Defaults after object initialization.
                'In design time initialization properties will overwrite these values.

                If bIsDesigner Then
                    ' In designer installs a saved ExecuteSteps value wins. If no value is saved,
                    ' execution defaults to on and that default is written back to the
                    ' configuration. Execute-only installs always execute.
                    If TAFormConfig.Instance.HasParameter("ExecuteSteps") Then
                        StepInfoExecute1.ExecuteSteps = TAFormConfig.Instance.ExecuteSteps
                    Else
                        StepInfoExecute1.ExecuteSteps = True
                        TAFormConfig.Instance.ExecuteSteps = True
                    End If
                Else
                    StepInfoExecute1.ExecuteSteps = True
                End If

                ' Enum.Parse is called with ignoreCase True, so the configured name matches
                ' whatever its letter case. An unknown name throws, is logged with the bad value,
                ' and leaves the executor's existing option unchanged. Each of the three options
                ' has its own Try, so one bad value does not skip the others.
                Dim strSearchOptionOne As String = TAFormConfig.Instance.FirstLayerSearchOption
                Try
                    Dim FirstLayerSearchOptionEnum As enumLayerSearchOption = _
                            CType([Enum].Parse(GetType(enumLayerSearchOption), strSearchOptionOne, True), Integer)
                    StepInfoExecute1.FirstSearchOption = FirstLayerSearchOptionEnum
                Catch ex As Exception
                    LogException("Initialize, invalid value '" & strSearchOptionOne & "' for FirstLayerSearchOption: ", ex)
                End Try

                Dim strSearchOptionTwo As String = TAFormConfig.Instance.SecondLayerSearchOption
                Try
                    Dim SecondLayerSearchOptionEnum As enumLayerSearchOption = _
                                   CType([Enum].Parse(GetType(enumLayerSearchOption), strSearchOptionTwo, True), Integer)
                    StepInfoExecute1.SecondSearchOption = SecondLayerSearchOptionEnum
                Catch ex As Exception
                    LogException("Initialize, invalid value '" & strSearchOptionTwo & "' for SecondSearchOption: ", ex)
                End Try

                Dim strLayerSearchResults As String = TAFormConfig.Instance.LayerSearchResultsOption
                Try
                    Dim LayerSearchResultsEnum As enumLayerSearchResults = _
                                  CType([Enum].Parse(GetType(enumLayerSearchResults), strLayerSearchResults, True), Integer)
                    StepInfoExecute1.SearchResults = LayerSearchResultsEnum
                Catch ex As Exception
                    LogException("Initialize, invalid value '" & strLayerSearchResults & "' for SearchResults: ", ex)
                End Try
            Catch ex As Exception
                LogException("Initialize ExecuteStep, exception:", ex)

            End Try
            Try
                Log("Tab Settings")
                If pProgress IsNot Nothing Then
                    pProgress.StepAndContinue(My.Resources.sTACheckTabSettings)
                End If
                ' The History and Help pages are removed when the configuration turns them off.
                ' Handlers that later look for these pages then find them missing and leave the
                ' selection as it is.
                If Not TAFormConfig.Instance.ShowHistory Then
                    tabTaskAssistant.TabPages.Remove(tabHistory)
                End If
                If Not TAFormConfig.Instance.ShowHelp Then
                    tabTaskAssistant.TabPages.Remove(tabHelp)
                End If
                Me.chkCloseWorkflow.Checked = TAFormConfig.Instance.AutoCloseWorkflows
                Me.chkTooltips.Checked = TAFormConfig.Instance.ShowTooltips


                ' In execute-only mode execution is forced on and the checkbox is disabled, and
                ' the designer flag is cleared in the configuration. The configuration writes are
                ' wrapped in empty Try blocks so a read-only setting cannot stop the rest of this
                ' setup.
                If TaskAssistant1.Mode = Apps.TaskAssistantSDK.TaskAssistant.enumTAMode.modeExecuteOnly Then
                    Try
                        TAFormConfig.Instance.ShowDesigner = False
                    Catch ex As Exception
                    End Try
                    StepInfoExecute1.ExecuteSteps = True
                    Try
                        TAFormConfig.Instance.ExecuteSteps = True
                    Catch ex As Exception
                    End Try

                    Me.chkExecuteStep.Checked = True
                    Me.chkExecuteStep.Enabled = False
                    RefreshExecutePic()
                    mbIgnoreEvents = True

                    Me.chkAppendMxd.Enabled = False
                    Me.chkRefreshOnlyMxd.Enabled = False
                    mbIgnoreEvents = False

                Else
                    Me.chkExecuteStep.Checked = TAFormConfig.Instance.ExecuteSteps
                    RefreshExecutePic()
                    Me.btnRefresh.Visible = True
                    Me.chkExecuteStep.Enabled = True
                    mbIgnoreEvents = True

                    Me.chkAppendMxd.Enabled = True
                    Me.chkRefreshOnlyMxd.Enabled = True
                    mbIgnoreEvents = False
                End If

                ' This is the only place that sets mbInitialized. An exception earlier in this
                ' block leaves it False, so the next document or template event runs Initialize
                ' again.
                mbInitialized = True
            Catch ex As Exception
                LogException("Initialize CustomizeDetailsTab, exception:", ex)
                mbIgnoreEvents = False
            End Try

            ' The workflow control is told it runs inside the map application, handles shortcut
            ' keys itself and gets the application window handle and this form as host. This
            ' happens even if earlier stages failed, so the control can still parent its dialogs.
            TaskAssistant1.HandleShortCutKeysManually = True
            TaskAssistant1.RunningInArcmap = True
            TaskAssistant1.ArcMapParentHwnd = mpApp.Application.hWnd
            TaskAssistant1.Host = Me

            ' Populate step designer on docked TA form.
            StepPropertyGrid2.HandleShortCutKeysManually = True
            StepPropertyGrid2.RunningInArcmap() = True
            StepPropertyGrid2.Host = Me

            ' The help popup is created but not shown. It only appears when the user picks the
            ' floating-help menu item.
            If frmHelp Is Nothing Then
                frmHelp = New frmHelpPopup()
            End If

            ' Auto-load runs only when the extension is enabled and the document title without its
            ' extension differs from the untitled resource string, compared case-insensitively.
            ' For a title of Parcels.mxd the name Parcels does not match, so AutoLoadWorkflows
            ' receives the full title Parcels.mxd.
            If bEnabled AndAlso (String.Compare(System.IO.Path.GetFileNameWithoutExtension(CType(mpApp.Document, IDocument).Title), My.Resources.sUntitled, True) <> 0) Then
                If Not (pProgress Is Nothing) Then
                    pProgress.StepAndContinue(String.Format(My.Resources.sTACheckAutoload, CType(mpApp.Document, IDocument).Title))
                End If
                Try
                    TaskAssistant1.AutoLoadWorkflows(CType(mpApp.Document, IDocument).Title, False)
                    mbAutoLoadDone = True
                Catch ex As Exception
                    LogException("Exception autoloading workflow for mxd: ", ex)
                    mbAutoLoadDone = False
                End Try
            End If

            ' Each listener the configuration asks for is added to the process-wide
            ' Trace.Listeners collection. LoadLogEntry then writes every new history row to all of
            ' them. With AutoFlush, each row is flushed as soon as it is written.
            Try
                Log("Tracing")
                If TAFormConfig.Instance.TraceToXml Then
                    xmlLogListener = New System.Diagnostics.XmlWriterTraceListener(TAFormConfig.Instance.TraceXmlFile, "myxmlTrace")
                    System.Diagnostics.Trace.Listeners.Add(xmlLogListener)
                End If
                If TAFormConfig.Instance.TraceToText Then
                    delimLogListener = New System.Diagnostics.DelimitedListTraceListener(TAFormConfig.Instance.TraceTextFile, "myDelimTrace")
                    ' The semicolon delimiter matches the field separator used in history rows, so
                    ' traced rows and saved history files have the same field layout.
                    delimLogListener.Delimiter = ";"
                    System.Diagnostics.Trace.Listeners.Add(delimLogListener)
                End If
                If TAFormConfig.Instance.TraceToDB Then
                    dbLogListener = New DatabaseTraceListener(TAFormConfig.Instance.TraceDBConnection, "myDBTrace")
                    System.Diagnostics.Trace.Listeners.Add(dbLogListener)
                End If
                System.Diagnostics.Trace.AutoFlush = True
            Catch ex As Exception
                LogException("Initialize Tracing exception:", ex)

            End Try
        Catch ex As Exception
            ' If a C++ exception like this results in a crash, look to other places in the Initialize method for problems.
            LogException("Exception initializing the Task Assistant : ", ex)
            ' mpApp is known to be set here because every exit that cleared it happened before
            ' this Try, so the error text can go to the status bar.
            mpApp.Application.StatusBar.Message(0) = My.Resources.sTAInitError

        Finally
            ' Always runs, even after an exception. If the configuration was read from the
            ' registry, it is saved to the user's local configuration file so later sessions can
            ' load it through LoadConfigFileOnStartup. Clearing the in-progress flag last lets a
            ' later call retry if initialization did not complete.
            If pProgress IsNot Nothing Then
                pProgress.Clear()
                pProgress = Nothing
            End If
            If mpConfig IsNot Nothing Then
                If mpConfig.ReadFromRegistry() Then
                    Log("Saving config to '" & StepDesigner.LocalUserConfigFile & "'")
                    Try
                        StepDesigner.SaveConfigFile(StepDesigner.LocalUserConfigFile)
                    Catch exAppError As System.ApplicationException
                        LogException("Error saving config file: ", exAppError)
                    End Try
                End If
            End If
            mbInitConfigStarted = False
        End Try
        Log("TAForm initialize done")

    End Sub

    ''' <summary>
    ''' Drops references so the form stops reacting. Clearing the WithEvents fields detaches their
    ''' handlers, and Trace.Close flushes and closes every listener in the shared collection, not
    ''' only those added here. Exceptions are swallowed so shutdown always continues.
    ''' </summary>
    Public Sub CleanUp() Implements ITaskAssistantControlHost.CleanUp
        Try
            mpApp = Nothing
            mpEventHandler = Nothing
            mpEditorEventHandler = Nothing
            mpCreateStep = Nothing
            mpConfig = Nothing
            If frmHelp IsNot Nothing Then
                frmHelp.Hide()
                frmHelp = Nothing
            End If
            System.Diagnostics.Trace.Close()
            Me.xmlLogListener = Nothing
            Me.delimLogListener = Nothing
            Me.dbLogListener = Nothing

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Delegates to the designer grid, which owns the configuration file format.
    ''' </summary>
    Public Sub SaveConfigFile(ByVal sConfigFile As String) Implements ITaskAssistantControlHost.SaveConfigFile
        StepPropertyGrid2.SaveConfigFile(sConfigFile)
    End Sub

#End Region

#Region "EventHandlers"


    ''' <summary>
    ''' Reads the new document into the configuration only if it has not been read since the last
    ''' close, then resets the workflow control's step state and applies the one-time layout fix.
    ''' </summary>
    Private Sub DocumentEvents_NewDocument(ByVal sender As Object, ByVal e As System.EventArgs) Handles mpEventHandler.DocumentEvents_NewDocument
        If Me.mbLogEvents Then

            Log("TAForm.: DocumentEvents_NewDocument")
        End If
        Me.mbDocumentIsClosed = False
        If IsExtensionEnabled() Then
            If (Not (mpConfig Is Nothing) AndAlso mbDocumentConfigComplete = False) Then
                mpConfig.InitFromMxd(chkAppendMxd.Checked)
                mbDocumentConfigComplete = True
            End If
        End If
        TaskAssistant1.Reset()

        ResizeWindow()

    End Sub

    ''' <summary>
    ''' If setup never completed, Initialize does the whole job, including the auto-load. Otherwise
    ''' the document is read once if needed, steps are reset, and workflows are auto-loaded once per
    ''' titled document, with mbAutoLoadDone blocking repeats until the close handler clears it.
    ''' </summary>
    Private Sub DocumentEvents_OpenDocument(ByVal sender As Object, ByVal e As System.EventArgs) Handles mpEventHandler.DocumentEvents_OpenDocument
        If Me.mbLogEvents Then
            Log("TAForm.: Begin DocumentEvents_OpenDocument")
        End If
        Me.mbDocumentIsClosed = False
        If Not (IsInitialized()) Then
            If Not (mpApp Is Nothing) Then
                Initialize(mpApp.Application)
            End If
        Else
            If IsExtensionEnabled() Then
                If (Not (mpConfig Is Nothing) AndAlso mbDocumentConfigComplete = False) Then
                    mpConfig.InitFromMxd(chkAppendMxd.Checked)
                    mbDocumentConfigComplete = True
                End If
                TaskAssistant1.Reset()
                If String.Compare(System.IO.Path.GetFileNameWithoutExtension(CType(mpApp.Document, IDocument).Title), My.Resources.sUntitled, True) <> 0 Then
                    If mbAutoLoadDone = False Then
                        Log("TAForm Calling TaskAssistant1.AutoLoadWorkflows(" & CType(mpApp.Document, IDocument).Title & ")")
                        TaskAssistant1.AutoLoadWorkflows(CType(mpApp.Document, IDocument).Title, False)
                        mbAutoLoadDone = True
                    End If
                End If
            End If
        End If
        If Me.mbLogEvents Then
            Log("TAForm.: Done DocumentEvents_OpenDocument")
        End If

        ResizeWindow()
    End Sub

    ''' <summary>
    ''' Clears the per-document flags first, so the next new or opened document reads its contents
    ''' and auto-loads again. When the close-workflow option is checked the workflow is closed with
    ''' True passed. mbDocumentIsClosed is set last so map events raised during close are still
    ''' processed.
    ''' </summary>
    Private Sub DocumentEvents_CloseDocument(ByVal sender As Object, ByVal e As System.EventArgs) Handles mpEventHandler.DocumentEvents_CloseDocument
        If Me.mbLogEvents Then
            Log("TAForm.: DocumentEvents_CloseDocument")
        End If
        mbDocumentConfigComplete = False
        mbAutoLoadDone = False
        TaskAssistant1.Reset()

        'Close the workflow if that option is enabled
        If IsExtensionEnabled() Then
            If Me.chkCloseWorkflow.Checked Then
                'Don't care if it can close if in designer mode, unchange is setting.  If docunents
                'chaged and user does not want to close, they will be prompted.
                Try
                    TaskAssistant1.CloseWorkflow(True)
                Catch ex As Exception
                    LogException("TAForm DocumentEvents_CloseDocument,closing workflow: ", ex)
                End Try

            End If
        End If

        mbDocumentIsClosed = True
    End Sub

    Private Sub DocumentEvents_ActiveViewChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mpEventHandler.DocumentEvents_ActiveViewChanged
        If Me.mbLogEvents Then
            Log("TAForm.: DocumentEvents_ActiveViewChanged")
        End If


    End Sub

    ''' <summary>
    ''' Keeps the configuration's map list in line with the document. When the document has more
    ''' maps, any names missing from the configuration are added. Otherwise, names held by the
    ''' configuration but not found in the document are removed. For example, configuration maps A,
    ''' B, C against document maps A, C leave B, which is then removed. With equal counts the
    ''' removal branch runs, so no names are added.
    ''' </summary>
    Private Sub DocumentEvents_MapsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mpEventHandler.DocumentEvents_MapsChanged
        Dim i As Integer
        If Me.mbLogEvents Then
            Log("TAForm.: DocumentEvents_MapsChanged")
        End If
        ' We have received the maps changed event, which is typically called after
        ' the removal or adding of a MapFrame.  So far we're sure we only
        ' care about adding them, so that's as far as we need to go on a
        ' quick stab in the dark.

        If Not (mpConfig Is Nothing) Then
            If (mbDocumentIsClosed) Then
                Exit Sub
            End If
            If IsExtensionEnabled() Then
                Dim pMaps As IMaps = mpApp.Document.Maps()
                If pMaps.Count > mpConfig.MapCount Then

                    For i = 0 To pMaps.Count - 1
                        If Not mpConfig.ContainsMap(pMaps.Item(i).Name()) Then
                            mpConfig.AddMap(pMaps.Item(i).Name)
                        End If
                    Next i
                Else
                    ' The dataframes were removed
                    Dim arlKeys As System.Collections.IList = StepConfiguration.Instance.GetDataFrameNames()
                    For i = 0 To pMaps.Count - 1
                        arlKeys.Remove(pMaps.Item(i).Name)
                    Next i
                    For i = 0 To arlKeys.Count - 1
                        StepConfiguration.Instance.RemoveDataFrame(CType(arlKeys.Item(i), String))
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub ActiveViewEvents_FocusMapChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mpEventHandler.ActiveViewEvents_FocusMapChanged
        If mbLogEvents Then
            Log("TAForm.: ActiveViewEvents_FocusMapChanged")
        End If

    End Sub

    ''' <summary>
    ''' The event does not say which map or layer changed, so every data frame is cleared and
    ''' rebuilt from the document.
    ''' </summary>
    Private Sub ActiveViewEvents_ContentsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mpEventHandler.ActiveViewEvents_ContentsChanged
        If Me.mbLogEvents Then
            Log("TAForm.: ActiveViewEvents_ContentsChanged")
        End If
        If Not (mpConfig Is Nothing) Then
            If IsExtensionEnabled() Then
                ' We can't tell which MAP, or layer, so just assume it could be any,
                ' which equates to reconstituting the map's layers altogether.
                ' However, we can't just reconstitute the data frame, since we now
                ' make the dataframe part of the Map name, which isn't stored in the Xml
                ' so we would potentially have a map object map with no data frame

                TaskAssistantStepConfiguration.ClearAllDataFrames()
                mpConfig.InitDataFramesFromMxd()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The added item must be a layer and the active view must be a map. If either cast fails, the
    ''' exception is only logged and the configuration is not changed.
    ''' </summary>
    Private Sub ActiveViewEvents_ItemAdded(ByVal sender As Object, ByVal e As Esri.Dorvito.ArcGIS.Framework.ActiveViewEventArgs) Handles mpEventHandler.ActiveViewEvents_ItemAdded
        If Me.mbLogEvents Then
            Log("TAForm.: ActiveViewEvents_ItemAdded")
        End If


        If Not (mpConfig Is Nothing) Then
            If IsExtensionEnabled() Then

                Dim pObj As Object = e.Item
                Dim sMapName As String
                Try
                    Dim pLayer As ILayer = CType(pObj, ILayer)
                    sMapName = CType(e.ActiveView(), IMap).Name()
                    Me.AddLayer(sMapName, pLayer)

                Catch ex As Exception
                    LogException("TAForm ActiveViewEvents_ItemAdded : ", ex)

                End Try
            End If
        End If
    End Sub

    Private Sub ActiveViewEvents_ItemDeleted(ByVal sender As Object, ByVal e As Esri.Dorvito.ArcGIS.Framework.ActiveViewEventArgs) Handles mpEventHandler.ActiveViewEvents_ItemDeleted
        If Me.mbLogEvents Then
            Log("TAForm.: ActiveViewEvents_ItemDeleted")
        End If
        If Not (mpConfig Is Nothing) Then
            If IsExtensionEnabled() Then
                Dim pObj As Object = e.Item
                Dim sMapName As String
                Try
                    Dim pLayer As ILayer = CType(pObj, ILayer)
                    sMapName = CType(e.ActiveView(), IMap).Name()
                    Me.RemoveLayer(sMapName, pLayer)

                Catch ex As Exception
                    LogException("TAForm ActiveViewEvents_ItemDeleted : ", ex)

                End Try
            End If
        End If
    End Sub

    ' This event can come at the end of multiple zooms, executes the steps
    Private Sub ActiveViewEvents_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mpEventHandler.ActiveViewEvents_SelectionChanged
        ' Evaluates steps only when the workflow has step evaluation turned on and the document
        ' has a focus map, so a selection change with evaluation off does no work.
        If Me.mbLogEvents Then
            Log("TAForm.: ActiveViewEvents_SelectionChanged")
        End If
        If IsExtensionEnabled() Then
            If CType(mpApp.Document, IMxDocument).FocusMap IsNot Nothing Then
                If (TaskAssistant1.EvaluateSteps()) Then
                    StepInfoExecute1.PerformEvaluateSteps()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the layer under the given map name, then recurses into composite layers. A group
    ''' holding two feature layers gives three AddLayer calls, all under the same map name. A null
    ''' layer or a missing configuration adds nothing.
    ''' </summary>
    Private Sub AddLayer(ByVal sMap As String, ByVal ipLayer As ESRI.ArcGIS.Carto.ILayer)
        If (ipLayer IsNot Nothing) AndAlso (mpConfig IsNot Nothing) Then

            mpConfig.AddLayer(sMap, ipLayer)

            If TypeOf ipLayer Is ICompositeLayer Then
                ' HandleCompositeLayers - and add sub-layers too.
                Dim composite As ICompositeLayer = CType(ipLayer, ICompositeLayer)

                For i As Integer = 0 To composite.Count - 1
                    AddLayer(sMap, composite.Layer(i))
                Next


            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes by layer name from the shared StepConfiguration instance and recurses into composite
    ''' children like AddLayer. It does not check mpConfig, since removal goes through the shared
    ''' instance.
    ''' </summary>
    Private Sub RemoveLayer(ByVal sMap As String, ByVal ipLayer As ESRI.ArcGIS.Carto.ILayer)
        ' The case of a toc load of layers will ALWAYS have this event follow a 
        ' MapItemsChanged (change in MapFrame's or contents) event.  So nuking
        ' them in the map event frees us up from really caring here.

        If ipLayer IsNot Nothing Then
            StepConfiguration.Instance.RemoveLayerItem(sMap, ipLayer.Name)
            If TypeOf ipLayer Is ICompositeLayer Then
                ' HandleCompositeLayers - and remove sub-layers too.
                Dim composite As ICompositeLayer = CType(ipLayer, ICompositeLayer)

                For i As Integer = 0 To composite.Count - 1
                    RemoveLayer(sMap, composite.Layer(i))
                Next


            End If
        End If

    End Sub

#End Region

#Region "Editor Events"

    ''' <summary>
    ''' Works out which map the templates belong to, then attaches a TemplateItemConfig to each
    ''' matching layer item. Layers not in the configuration are skipped. When no map name can be
    ''' found, the document is read again. After either path the document is read once more and
    ''' marked as read.
    ''' </summary>
    Private Sub EditorEvents_TemplatesAdded(ByVal sender As Object, ByVal e As Esri.Dorvito.ArcGIS.Framework.EditorTemplateEventArgs) Handles mpEditorEventHandler.EditEvents5_TemplatesAdded
        If Me.mbLogEvents Then
            Log("TAForm.: EditorEvents_TemplatesAdded")
        End If
        If Not (IsInitialized()) Then
            If Not (mpApp Is Nothing) Then
                Initialize(mpApp.Application)
            End If
        Else
            If IsExtensionEnabled() Then
                If (Not (mpConfig Is Nothing)) Then
                    ' Now, in some cases, these may not relate to a collection associated
                    ' with an existing map, but it's not proven, so we check to see that 
                    ' it exists in our layers (and maps) and if it doesn't, we assume
                    ' that it is a new document, or something just crazy like that and
                    ' refresh the MXD layers to get everything sunken in

                    Dim sMap As String = ""
                    Try
                        ' The map comes from the editor when it has one, otherwise from the
                        ' document if it holds exactly one map. Exceptions are swallowed, so with
                        ' two maps and no editor map the name stays empty and the re-read path
                        ' runs.
                        If e.Editor IsNot Nothing AndAlso e.Editor.Map IsNot Nothing Then
                            sMap = e.Editor.Map.Name
                        End If
                        If sMap.Length = 0 Then
                            Dim pMxDoc As IMxDocument = mpApp.Document
                            If pMxDoc.Maps.Count = 1 Then
                                sMap = pMxDoc.Maps(0).Name
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    If sMap.Length > 0 Then
                        ' make sure the template's layer is in our config file.
                        ' Or do something modest like re-initialize the MXD.
                        Dim iTemplate As Integer
                        For iTemplate = 0 To e.EditTemplates.Count - 1
                            Dim pEditTemplate As IEditTemplate
                            pEditTemplate = CType(e.EditTemplates.Element(iTemplate), ESRI.ArcGIS.Carto.IEditTemplate)
                            Dim pLayer As ILayer = pEditTemplate.Layer()
                            Dim pWorkflowLayerItem As Apps.TaskAssistantSDK.LayerItemConfig
                            pWorkflowLayerItem = StepConfiguration.Instance.GetLayerItem(sMap, pLayer.Name)
                            If pWorkflowLayerItem IsNot Nothing Then
                                Dim pTemplate As New TemplateItemConfig(pEditTemplate.Name, pEditTemplate.Tool)
                                pWorkflowLayerItem.AddTemplate(pTemplate)
                            End If
                        Next iTemplate
                    Else
                        mpConfig.InitFromMxd(chkAppendMxd.Checked)
                    End If
                    mpConfig.InitFromMxd(chkAppendMxd.Checked)
                    mbDocumentConfigComplete = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same map lookup as the added-templates handler, but removes templates from matching
    ''' layer items by name and tool. It re-reads the document only when no map name was found.
    ''' </summary>
    Private Sub EditorEvents_TemplatesRemoved(ByVal sender As Object, ByVal e As Esri.Dorvito.ArcGIS.Framework.EditorTemplateEventArgs) Handles mpEditorEventHandler.EditEvents5_TemplatesRemoved
        If Me.mbLogEvents Then
            Log("TAForm.: EditorEvents_TemplatesRemoved")
        End If
        If Not (IsInitialized()) Then
            If Not (mpApp Is Nothing) Then
                Initialize(mpApp.Application)
            End If
        Else
            If IsExtensionEnabled() Then
                If (Not (mpConfig Is Nothing)) Then
                    ' Now, in some cases, these may not relate to a collection associated
                    ' with an existing map, but it's not proven, so we check to see that 
                    ' it exists in our layers (and maps) and if it doesn't, we assume
                    ' that it is a new document, or something just crazy like that and
                    ' refresh the MXD layers to get everything sunken in

                    Dim sMap As String = ""
                    Try
                        If e.Editor IsNot Nothing AndAlso e.Editor.Map IsNot Nothing Then
                            sMap = e.Editor.Map.Name
                        End If
                        If sMap.Length = 0 Then
                            Dim pMxDoc As IMxDocument = mpApp.Document
                            If pMxDoc.Maps.Count = 1 Then
                                sMap = pMxDoc.Maps(0).Name
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    If sMap.Length > 0 Then
                        ' make sure the template's layer is in our config file.
                        ' Or do something modest like re-initialize the MXD.
                        Dim iTemplate As Integer
                        For iTemplate = 0 To e.EditTemplates.Count - 1
                            Dim pEditTemplate As IEditTemplate
                            pEditTemplate = CType(e.EditTemplates.Element(iTemplate), ESRI.ArcGIS.Carto.IEditTemplate)
                            Dim pLayer As ILayer = pEditTemplate.Layer()
                            Dim pWorkflowLayerItem As Apps.TaskAssistantSDK.LayerItemConfig
                            pWorkflowLayerItem = StepConfiguration.Instance.GetLayerItem(sMap, pLayer.Name)
                            If pWorkflowLayerItem IsNot Nothing Then
                                pWorkflowLayerItem.RemoveTemplateByName(pEditTemplate.Name, pEditTemplate.Tool)
                            End If
                        Next iTemplate
                    Else
                        mpConfig.InitFromMxd(chkAppendMxd.Checked)
                    End If
                    mbDocumentConfigComplete = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces each affected layer item by removing it and adding the layer again, which picks up
    ''' the layer's current templates. It calls mpConfig.AddLayer directly, not the form's AddLayer,
    ''' so sub-layers of a composite layer are not visited.
    ''' </summary>
    Private Sub EditorEvents_TemplateModified(ByVal sender As Object, ByVal e As Esri.Dorvito.ArcGIS.Framework.EditorTemplateEventArgs) Handles mpEditorEventHandler.EditEvents5_TemplateModified
        If Me.mbLogEvents Then
            Log("TAForm.: EditorEvents_TemplateModified")
        End If
        If Not (IsInitialized()) Then
            If Not (mpApp Is Nothing) Then
                Initialize(mpApp.Application)
            End If
        Else
            If IsExtensionEnabled() Then
                If (Not (mpConfig Is Nothing)) Then
                    ' Now, in some cases, these may not relate to a collection associated
                    ' with an existing map, but it's not proven, so we check to see that 
                    ' it exists in our layers (and maps) and if it doesn't, we assume
                    ' that it is a new document, or something just crazy like that and
                    ' refresh the MXD layers to get everything sunken in

                    Dim sMap As String = ""
                    Try
                        If e.Editor IsNot Nothing AndAlso e.Editor.Map IsNot Nothing Then
                            sMap = e.Editor.Map.Name
                        End If
                        If sMap.Length = 0 Then
                            Dim pMxDoc As IMxDocument = mpApp.Document
                            If pMxDoc.Maps.Count = 1 Then
                                sMap = pMxDoc.Maps(0).Name
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    If sMap.Length > 0 Then
                        Dim iTemplate As Integer
                        For iTemplate = 0 To e.EditTemplates.Count - 1
                            Dim pEditTemplate As IEditTemplate
                            pEditTemplate = CType(e.EditTemplates.Element(iTemplate), ESRI.ArcGIS.Carto.IEditTemplate)
                            Dim pLayer As ILayer = pEditTemplate.Layer()
                            StepConfiguration.Instance.RemoveLayerItem(sMap, pLayer.Name)
                            mpConfig.AddLayer(sMap, pLayer)
                        Next iTemplate
                    Else
                        mpConfig.InitFromMxd(chkAppendMxd.Checked)
                    End If
                    mbDocumentConfigComplete = True
                End If
            End If
        End If
    End Sub
#End Region

#Region "Event handlers for TaskAssistant1 control"

    ''' <summary>
    ''' Runs the same path as the Refresh button, including its confirmation prompt, so the
    ''' control's refresh request can be declined.
    ''' </summary>
    Private Sub TaskAssistant1_RefreshConfiguration(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskAssistant1.RefreshConfiguration
        btnRefresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Help is refreshed before the selection completes, but only when the configuration shows
    ''' help.
    ''' </summary>
    Private Sub TaskAssistant1_BeforeStepSelected(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.StepEventArgs) Handles TaskAssistant1.BeforeStepSelected

        If TAFormConfig.Instance.ShowHelp Then
            ShowStepHelp(e.StepInfo)
        End If

    End Sub

    ''' <summary>
    ''' The designer page exists only in customize mode because the mode-change handler removes it
    ''' otherwise, so its presence decides whether the grid follows the selection. Read-only steps
    ''' show their plain description as the tree tooltip, and other steps clear it.
    ''' </summary>
    Private Sub TaskAssistant1_AfterStepSelected(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.StepEventArgs) Handles TaskAssistant1.AfterStepSelected
        If mbLogEvents Then
            Log("TAForm: TaskAssistant1_AfterStepSelected")
        End If
        ' We know that if the Designer tab is available,
        ' we are in an editable version and we can show
        ' the settings of the selected step.
        If tabTaskAssistant.TabPages.Contains(Me.tabDesigner) Then
            Me.StepPropertyGrid2.SelectedStep = e.StepInfo
            If e.StepInfo.Name IsNot Nothing Then
                Log("TAForm: TaskAssistant1_AfterStepSelected: e.StepInfo.Name '" & e.StepInfo.Name & "'")
            Else

                Log("TAForm: TaskAssistant1_AfterStepSelected: e.StepInfo.Name 'NOTHING'")
            End If
        End If
        If e.StepInfo.ReadOnly Then
            ToolTip1.SetToolTip(Me.TaskAssistant1.TreeView, e.StepInfo.Description.DescriptionText)
        Else
            ToolTip1.SetToolTip(Me.TaskAssistant1.TreeView, "")
        End If
        Me.TaskAssistant1.Focus()
    End Sub

    Private Sub TaskAssistant1_BeginLoadWorkflowFile(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.WorkflowEventArgs) Handles TaskAssistant1.BeginLoadWorkflowFile
        If mbLogEvents Then
            Log("TAForm: TaskAssistant1_BeginLoadWorkflowFile")
        End If
        ' The status-bar message is shown for the duration of the load and cleared by the matching
        ' end-load handler.
        mpApp.Application.StatusBar.Message(0) = My.Resources.sTAOpenXML
    End Sub

    ''' <summary>
    ''' After a workflow file loads, the toolbar toggles are copied from the workflow's own flags,
    ''' the status bar shows the file, and the configured default tab is selected.
    ''' </summary>
    Private Sub TaskAssistant1_EndLoadWorkflowFile(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.WorkflowEventArgs) Handles TaskAssistant1.EndLoadWorkflowFile
        If mbLogEvents Then
            Log("TAForm: TaskAssistant1_EndLoadWorkflowFile")
        End If
        mpApp.Application.StatusBar.Message(0) = ""
        'set the controls under the toolbar with the new setting
        tbtnLogHistory.Checked = Me.TaskAssistant1.LogSteps
        tbtnLockStep.Checked = Me.TaskAssistant1.LockSteps
        tbtnEvaluate.Checked = Me.TaskAssistant1.EvaluateSteps
        tbtnEnforceOrder.Checked = Me.TaskAssistant1.EnforceStepOrder
        UpdateStatusBar(TaskAssistant1.WorkflowFile)
        UpdateDefaultTab()
    End Sub

    Private Sub TaskAssistant1_BeginLoadWorkflowXML(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.WorkflowXMLEventArgs) Handles TaskAssistant1.BeginLoadWorkflowXML
        If mbLogEvents Then
            Log("TAForm: TaskAssistant1_BeginLoadWorkflowXML")
        End If
        mpApp.Application.StatusBar.Message(0) = My.Resources.sTAOpenXML
    End Sub

    ''' <summary>
    ''' Same follow-up as a file load, for workflows loaded from XML text. WorkflowFile may be empty
    ''' then, and UpdateStatusBar shows the untitled caption.
    ''' </summary>
    Private Sub TaskAssistant1_EndLoadWorkflowXML(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.WorkflowXMLEventArgs) Handles TaskAssistant1.EndLoadWorkflowXML
        If mbLogEvents Then
            Log("TAForm: TaskAssistant1_EndLoadWorkflowXML")
        End If
        mpApp.Application.StatusBar.Message(0) = ""
        'set the controls under the toolbar with the new setting
        tbtnLogHistory.Checked = Me.TaskAssistant1.LogSteps
        tbtnLockStep.Checked = Me.TaskAssistant1.LockSteps
        tbtnEvaluate.Checked = Me.TaskAssistant1.EvaluateSteps
        tbtnEnforceOrder.Checked = Me.TaskAssistant1.EnforceStepOrder
        UpdateStatusBar(TaskAssistant1.WorkflowFile)
        UpdateDefaultTab()
    End Sub

    Private Sub TaskAssistant1_NewWorkflow(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.WorkflowEventArgs) Handles TaskAssistant1.NewWorkflow
        If mbLogEvents Then
            Log("TAForm: Taskassistant1_NewWorkflow")
        End If
        ' A new workflow has no file yet, so UpdateStatusBar shows the untitled caption when
        ' WorkflowFile is empty.
        UpdateStatusBar(TaskAssistant1.WorkflowFile)
    End Sub

    ''' <summary>
    ''' Runs the clear-steps cleanup, sets the status text from whether any nodes remain, then
    ''' copies the current toolbar toggles onto the workflow item so the next workflow keeps the
    ''' user's logging, lock, evaluate and order settings.
    ''' </summary>
    Private Sub TaskAssistant1_ClosedWorkflow(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.WorkflowEventArgs) Handles TaskAssistant1.ClosedWorkflow
        If Me.mbLogEvents Then
            Log("TAForm: TaskAssistant1_ClosedWorkflow")
        End If
        TaskAssistant1_ClearSteps(sender, EventArgs.Empty)
        Dim iSteps As Integer
        iSteps = Me.TaskAssistant1.TreeView.GetNodeCount(False)
        If iSteps = 0 Then
            sbarTaskAssistant.Text = ""
            lblWorkflow.Text = ""
        Else
            sbarTaskAssistant.Text = My.Resources.sCurrentWorkflowUntitled
            lblWorkflow.Text = My.Resources.sCurrentWorkflowUntitled
        End If
        ToolTip1.SetToolTip(sbarTaskAssistant, sbarTaskAssistant.Text)
        ToolTip1.SetToolTip(lblWorkflow, lblWorkflow.Text)

        TaskAssistant1.WorkflowItem.LogHistory = Me.tbtnLogHistory.Checked
        TaskAssistant1.WorkflowItem.LockSteps = Me.tbtnLockStep.Checked
        TaskAssistant1.WorkflowItem.EvaluateSteps = Me.tbtnEvaluate.Checked
        TaskAssistant1.WorkflowItem.EnforceStepOrder = Me.tbtnEnforceOrder.Checked
    End Sub

    Private Sub TaskAssistant1_EndWriteWorkflowToFile(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.WorkflowEventArgs) Handles TaskAssistant1.EndWriteWorkflowToFile
        If mbLogEvents Then
            Log("TAForm: TaskAssistant1_EndWriteWorkflowToFile")
        End If
        UpdateStatusBar(TaskAssistant1.WorkflowFile)
    End Sub

    ''' <summary>
    ''' Clears the docked help and, when floating, the popup. In customize mode an empty tree also
    ''' clears the history list and the grid's step, and a tree with no selected step clears only
    ''' the grid. The status text is emptied when no nodes remain in any mode.
    ''' </summary>
    Private Sub TaskAssistant1_ClearSteps(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskAssistant1.ClearSteps
        Dim iSteps As Integer
        If mbLogEvents Then
            Log("TAForm: TaskAssistant1_ClearSteps")
        End If
        txtHelp.Rtf = ""
        txtHelp.Text = ""
        If Not frmHelp Is Nothing Then
            SetFloatingHelpText("")
        End If
        If Me.TaskAssistant1.Mode = TaskAssistant.enumTAMode.modeCustomize Then
            iSteps = Me.TaskAssistant1.TreeView.GetNodeCount(False)
            If iSteps = 0 Then
                ' Was setting selected step to nothing here.  Took out.
                'for some reason if you remove the step normally, the h/w makes a sound.
                'if you have a selected step set or a selected node, then you don't hear this.
                lvwHistory.Items.Clear()
                If tabTaskAssistant.Contains(tabDesigner) Then
                    Me.StepPropertyGrid2.SelectedStep = Nothing
                End If

            ElseIf Me.TaskAssistant1.SelectedStep Is Nothing Then
                If tabTaskAssistant.Contains(tabDesigner) Then
                    Me.StepPropertyGrid2.SelectedStep = Nothing
                End If

            End If
        End If
        If TaskAssistant1.TreeView.GetNodeCount(False) = 0 Then
            sbarTaskAssistant.Text = ""
            lblWorkflow.Text = ""
        End If
        ToolTip1.SetToolTip(sbarTaskAssistant, sbarTaskAssistant.Text)
        ToolTip1.SetToolTip(lblWorkflow, lblWorkflow.Text)
    End Sub

    ''' <summary>
    ''' Resets the grid only when the deleted step compares equal to the one it is editing, so
    ''' deleting another step leaves the open edit alone.
    ''' </summary>
    Private Sub TaskAssistant1_DeleteStep(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.StepEventArgs) Handles TaskAssistant1.DeleteStep
        If mbLogEvents Then
            Log("TAForm: TaskAssistant1_DeleteStep")
        End If
        If Not (Me.StepPropertyGrid2.SelectedStep Is Nothing) Then
            If e.StepInfo.CompareTo(Me.StepPropertyGrid2.SelectedStep) = 0 Then
                Me.StepPropertyGrid2.Reset()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds or removes the designer page to match the mode while keeping the same page selected.
    ''' With pages Help, History, Designer, Properties and Properties selected at index 3, leaving
    ''' customize mode removes Designer and moves the selection to index 2. Switching back,
    ''' Properties is removed and Designer and Properties are appended, so index 3 is selected
    ''' again. A selected Designer page falls back to index 0.
    ''' </summary>
    Private Sub TaskAssistant1_ChangeMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskAssistant1.ChangeMode
        If mbLogEvents Then
            Log("TAForm: TaskAssistant1_ChangeMode")
        End If
        ' If the change mode button is pressed, don't test if mode was previously
        ' designer or execute only.  Just calculate what it is now and set up the page(s) you want.
        Dim iPage As Integer = -1, bInDesignerMode As Boolean


        If tabTaskAssistant.SelectedTab IsNot Nothing Then
            iPage = tabTaskAssistant.TabPages.IndexOf(tabTaskAssistant.SelectedTab)
        End If

        If TaskAssistant1.Mode = TaskAssistant.enumTAMode.modeCustomize Then
            bInDesignerMode = True
        Else
            bInDesignerMode = False
        End If

        If Not bInDesignerMode Then
            If tabTaskAssistant.SelectedTab Is tabDesigner Then
                iPage = 0
            End If

            If tabTaskAssistant.TabPages.Contains(tabDesigner) Then
                ' then get rid of it + properties tab
                tabTaskAssistant.TabPages.Remove(Me.tabDesigner)
                If tabTaskAssistant.SelectedTab Is tabProperties _
                    Then
                    iPage = iPage - 1
                End If
            End If
        Else
            If Not tabTaskAssistant.TabPages.Contains(tabDesigner) Then
                If tabTaskAssistant.SelectedTab Is tabProperties Then
                    iPage = iPage + 1
                End If
                tabTaskAssistant.TabPages.Remove(Me.tabProperties)
                tabTaskAssistant.TabPages.Add(Me.tabDesigner)
                tabTaskAssistant.TabPages.Add(Me.tabProperties)
            End If
        End If

        If Not (iPage = -1) Then
            tabTaskAssistant.SelectedIndex = iPage
        End If

        If Me.mbLogEvents Then
            Log("TAForm: end TaskAssistant1_ChangeExecuteOnlyMode")
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the grid so a label renamed in the tree also shows in the grid.
    ''' </summary>
    Private Sub TaskAssistant1_StepLabelEdited(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.StepLabelEditEventArgs) Handles TaskAssistant1.StepLabelEdited
        If LogEvents Then
            Log("TaskAssistant1_StepLabelEdited")
        End If
        If Not (Me.StepPropertyGrid2.SelectedStep Is Nothing) Then
            StepPropertyGrid2.RefreshGrid()
        End If
    End Sub
#End Region

#Region "Event handlers for StepPropertyGrid control"
    ''' <summary>
    ''' The grid may ask for a new step at any time, but the step is added to the workflow only in
    ''' customize mode.
    ''' </summary>
    Private Sub StepPropertyGrid2_NewStep(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.StepEventArgs) Handles StepPropertyGrid2.NewStep
        If Me.mbLogEvents Then
            Log("TAForm: StepPropertyGrid2_NewStep")
        End If
        If Me.TaskAssistant1.Mode = TaskAssistant.enumTAMode.modeCustomize Then
            Me.TaskAssistant1.AddNewStep(e.StepInfo)
        End If
    End Sub


    Private Sub StepPropertyGrid2_ResetStepEdits(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.StepEditEventArgs) Handles StepPropertyGrid2.ResetStepEdits
        If Me.mbLogEvents Then
            Log("TAForm: StepPropertyGrid2_ResetStepEdits")
        End If
        ' Pushes the grid's restored step back into the workflow tree. A reset without a resulting
        ' step is ignored.
        If Not (e.StepInfoAfter Is Nothing) Then
            Me.TaskAssistant1.UpdateStep(e.StepInfoAfter)
        End If
    End Sub
    Private Sub StepPropertyGrid2_UpdateStep(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.StepPropertyEventArgs) Handles StepPropertyGrid2.UpdateStep
        If Me.mbLogEvents Then
            Log("TAForm: StepPropertyGrid2_UpdateStep")
        End If
        ' Each property edit in the grid is applied to the workflow tree at once, so the tree and
        ' grid stay in step.
        If Not (e.StepInfo Is Nothing) Then
            Me.TaskAssistant1.UpdateStep(e.StepInfo)
        End If
    End Sub

#End Region

#Region "Event handlers for StepInfoExecute1 control"

    Private Sub StepInfoExecute1_StepExecuted(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.StepEventArgs) Handles StepInfoExecute1.StepExecuted
        If Me.mbLogEvents Then
            Log("TAForm: StepInfoExecute1_StepExecuted")
        End If
        ' Routes executions to HandleStepExecution, which records history and marks the step done.
        Me.HandleStepExecution(e.StepInfo)
    End Sub

    Private Sub StepInfoExecute1_StepEvaluated(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.StepEventArgs) Handles StepInfoExecute1.StepEvaluated

        ' Redraws the evaluated step so its new state shows in the tree.
        Me.TaskAssistant1.RefreshStep(e.StepInfo)
        'If we want to do something more sophisticated here, we can. That could mean something as simple as select the step

    End Sub

#End Region


#Region "Validate and Reset steps"
    Private Sub TaskAssistant1_AfterValidateNodes(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.ValidateWorkflowEventArgs) Handles TaskAssistant1.AfterValidateNodes
        ' Validation errors turn execution off and disable the checkbox. mbIgnoreEvents keeps this
        ' forced change out of mbSaveExecutionState, so a later reset restores the user's earlier
        ' choice.
        If (e.ValidationErrors.Count > 0) Then
            mbIgnoreEvents = True
            Me.chkExecuteStep.Checked = False
            Me.chkExecuteStep.Enabled = False
            mbIgnoreEvents = False
        End If
    End Sub

    ''' <summary>
    ''' Restores the execution checkbox to the user's last choice. It is re-enabled only in
    ''' customize mode, and in execute-only mode its enabled state is left unchanged.
    ''' </summary>
    Private Sub TaskAssistant1_AfterResetNodes(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskAssistant1.AfterResetNodes
        mbIgnoreEvents = True
        Me.chkExecuteStep.Checked = mbSaveExecutionState
        If (TaskAssistant1.Mode = Apps.TaskAssistantSDK.TaskAssistant.enumTAMode.modeCustomize) Then
            ' If we are in designer mode, we can allow 'turning off' of execution
            Me.chkExecuteStep.Enabled = True
            ' Otherwise, we can't, so leave it disabled with execution on.

        End If
        mbIgnoreEvents = False
    End Sub
#End Region
#Region "Step History Log Handling"
    Private Sub TaskAssistant1_ShowStepHelp(ByVal sender As Object, ByVal e As Esri.Dorvito.Apps.TaskAssistantSDK.StepEventArgs) Handles TaskAssistant1.ShowStepHelp
        If TAFormConfig.Instance.ShowHelp Then
            ShowStepHelp(e.StepInfo)
        End If
    End Sub

#End Region
#Region "Interface Show and Refresh Data Methods"

#Region "MXD Step Handling"

    ''' <summary>
    ''' Adds a step built from the current document, only in customize mode. The workflow must
    ''' already have at least one step and a selected step, otherwise a message explains which is
    ''' missing. Nothing happens when StepInfoFromMXD returns Nothing.
    ''' </summary>
    Public Sub AddStepFromMXDToTaskAssistant()
        If Me.mbLogEvents Then
            Log("AddStepFromMXDToTaskAssistant")
        End If
        ' IMPORTANT: ANYTHING DECLARED AS TA in a calling program is as a TaskAssistant component you reference in code
        ' and will have the full namespace.  Internally the namespace can be omitted.
        If Me.TaskAssistant1.Mode = Dorvito.Apps.TaskAssistantSDK.TaskAssistant.enumTAMode.modeCustomize Then
            Dim pStep As StepInfo = Me.StepInfoFromMXD()
            If pStep IsNot Nothing Then
                If Me.TaskAssistant1.CountSteps = 0 Then
                    MsgBox(My.Resources.sMxdStepAddError, MsgBoxStyle.Exclamation, My.Resources.sMxdStepAddErrorCaption)
                ElseIf TaskAssistant1.SelectedStep Is Nothing Then
                    MsgBox(My.Resources.sNewStepAddError, MsgBoxStyle.Exclamation, My.Resources.sMxdStepAddErrorCaption)
                Else
                    Me.TaskAssistant1.AddNewStep(pStep)
                End If
            End If
        End If
    End Sub


#End Region

#Region "Executing chkExecuteStep"

    ''' <summary>
    ''' A history row is added only when the history page is configured and the workflow logs steps,
    ''' using the current user name and time. The step is always marked Executed and redrawn.
    ''' </summary>
    Private Sub HandleStepExecution(ByVal ipStepInfo As StepInfo)

        Log("HandleStep: Executed step")

        ' Log the step as an execute

        If TAFormConfig.Instance.ShowHistory AndAlso Me.TaskAssistant1.LogSteps = True Then
            Me.LoadHistoryEntry(ipStepInfo.Name, System.Environment.UserName, Now, "")
        End If

        ' Refresh the status.

        ipStepInfo.Status = StepInfo.enumStepStatus.Executed

        'Notify TA1 control that the step has been executed so it can update all of its UI components
        TaskAssistant1.RefreshStep(ipStepInfo)

    End Sub

    ''' <summary>
    ''' The executor always follows the checkbox. The saved state is updated only for user changes,
    ''' so forced changes made under mbIgnoreEvents can be undone later. The picture and the
    ''' control's step-state display follow the checkbox too.
    ''' </summary>
    Private Sub chkExecuteStep_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExecuteStep.CheckedChanged
        Me.StepInfoExecute1.ExecuteSteps() = chkExecuteStep.Checked

        ' Restore the save execution state - applied when leaving a mode where execution is forced on.
        If Not mbIgnoreEvents Then
            mbSaveExecutionState = chkExecuteStep.Checked
        End If
        RefreshExecutePic()
        TaskAssistant1.ShowStepState() = chkExecuteStep.Checked


    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Clicking the picture toggles the checkbox only when it is enabled, so execute-only mode
        ' and validation errors cannot be bypassed this way.
        If chkExecuteStep.Enabled Then
            Me.chkExecuteStep.Checked = Not chkExecuteStep.Checked
        End If
    End Sub

    ''' <summary>
    ''' Chooses between two images from ImageListDetails and two tooltips to match the execution
    ''' checkbox.
    ''' </summary>
    Private Sub RefreshExecutePic()
        If Me.chkExecuteStep.Checked = True Then
            Me.PictureBox1.Image = Me.ImageListDetails.Images.Item(5)
            ToolTip1.SetToolTip(PictureBox1, My.Resources.sExecuteStepsOn)
        Else
            Me.PictureBox1.Image = Me.ImageListDetails.Images.Item(2)
            ToolTip1.SetToolTip(PictureBox1, My.Resources.sExecuteStepsOff)
        End If
        Me.PictureBox1.Refresh()
    End Sub

#End Region
#Region "Context Menu Methods"

#Region "Context Menu Handling"

    ''' <summary>
    ''' Moves help into the floating window. The RTF is copied across after the flag is set, because
    ''' SetFloatingHelpText copies only while floating. The Help tab is then removed.
    ''' </summary>
    Private Sub ContextMenuHelpItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpPopup.Click
        Dim mnuItem As MenuItem = CType(sender, MenuItem)
        Log("ContextMenuHelpItem_Click menuitem: '" & mnuItem.Text & "'")
        If mnuItem Is mnuHelpPopup Then
            ' We are going to use a popup window.
            Me.mbHelpFloating = True
            Me.frmHelp.Show()
            Me.frmHelp.BringToFront()
            SetFloatingHelpText(Me.txtHelp.Rtf)
            Me.tabHelp.Visible = False
            Me.tabTaskAssistant.TabPages.Remove(Me.tabHelp)


        End If
    End Sub

    Private Sub frmHelp_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles frmHelp.FormClosed
        ' Clearing the reference lets SetFloatingHelpText build a new popup if help is still
        ' floating.
        Me.frmHelp = Nothing
    End Sub

    ''' <summary>
    ''' Docks help back as the first tab and hides the popup. The popup instance is kept for reuse.
    ''' </summary>
    Private Sub frmPopup_ShowHelpTab() Handles frmHelp.ShowHelpTab
        Me.mbHelpFloating = False
        Me.frmHelp.Hide()
        Me.tabHelp.Visible = True
        tabTaskAssistant.TabPages.Insert(0, Me.tabHelp)
    End Sub

#End Region


    ''' <summary>
    ''' Shows the step's RTF description, or a formatted no-help message with the step name when the
    ''' description text is empty. The popup is then resynced from the docked box. A null step
    ''' changes nothing.
    ''' </summary>
    Private Sub ShowStepHelp(ByVal ipStepInfo As StepInfo)
        If Not (ipStepInfo Is Nothing) Then

            ' Now to actually display the help
            If ipStepInfo.Description.DescriptionTextLength > 0 Then
                ' Otherwise we actually wound up with something!

                Me.txtHelp.Rtf = ipStepInfo.Description.Description
            Else
                ' Maybe we didn't.  Too bad.  OK, set it to None
                Me.txtHelp.Rtf = ""
                Me.txtHelp.Text = String.Format(My.Resources.sHelpNone, ipStepInfo.Name)


            End If
            Me.txtHelp.Refresh()
            ' resync the popup with our text.
            SetFloatingHelpText(Me.txtHelp.Rtf)

        End If
    End Sub

    Private Sub txtHelp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHelp.KeyPress
        ' Every typed character is swallowed, so users can read and select the help text but not
        ' change it.
        e.Handled = True
    End Sub

    Private Sub txtHelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHelp.KeyDown
        ' Control shortcuts are blocked except Ctrl+C, Ctrl+Home and Ctrl+End. Shift+Insert,
        ' Delete, Backspace and Enter are also blocked, so nothing can be pasted into or removed
        ' from the help text.
        If (e.Control And Not ([Keys].C = e.KeyCode) And _
            Not ([Keys].Home = e.KeyCode) And Not ([Keys].End = e.KeyCode)) Then
            ' Ignore all unargued commands

            e.Handled = True
        End If
        ' Disallow shift-insert
        If e.Shift And [Keys].Insert = e.KeyCode Then
            e.Handled = True
        End If

        If [Keys].Delete = e.KeyCode Or [Keys].Back = e.KeyCode Or [Keys].Enter = e.KeyCode Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles txtHelp.LinkClicked

        'Add a try catch to ensure the Link is valid.  Launching it without a try catch will through 
        'and error that is Not hanled gracefully.

        Try
            ' Opens the clicked link with the shell. Any failure is shown as a message, so a bad
            ' link in a step description does not end the handler with an exception.
            System.Diagnostics.Process.Start(e.LinkText)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, My.Resources.sStepHelp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' The argument is not read. The popup always copies the docked box's current RTF, so callers
    ''' set txtHelp before calling. If the popup was closed while floating, it is recreated and
    ''' shown.
    ''' </summary>
    Private Sub SetFloatingHelpText(ByVal sHelp As String)
        If Me.mbHelpFloating Then
            If Me.frmHelp Is Nothing Then
                Me.frmHelp = New frmHelpPopup()
                Me.frmHelp.Show()
                Me.frmHelp.BringToFront()
            End If
            Me.frmHelp.txtHelp.Rtf = Me.txtHelp.Rtf
            Me.frmHelp.Refresh()
        End If
    End Sub


    Private Sub ctxHistory_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxHistory.Popup
        ' cannot implement via push/pop, mem leak.
        Dim bItems As Boolean = (Me.lvwHistory.Items.Count > 0)
        mnuClearHistory.Enabled = bItems
        mnuLoadHistory.Enabled = True
        mnuSaveHistory.Enabled = bItems
        mnuEditNotes.Enabled = bItems
    End Sub

    Private Sub ContextMenuHistoryItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClearHistory.Click, mnuSaveHistory.Click, mnuLoadHistory.Click, mnuEditNotes.Click
        Dim mnuItem As MenuItem = CType(sender, MenuItem)
        Log("ContextMenuHistoryItem_Click menuitem: '" & mnuItem.Text & "'")

        If mnuItem Is mnuClearHistory Then
            Me.ClearHistory()
        ElseIf mnuItem Is mnuSaveHistory Then
            Me.SaveHistory()
        ElseIf mnuItem Is Me.mnuLoadHistory Then
            Me.LoadHistory()
        ElseIf mnuItem Is mnuEditNotes Then
            'edit the notes for the selected item
            Me.ShowNotesDialog()
        End If
    End Sub
    ''' <summary>
    ''' Edits the notes of the first selected row, which are stored in sub-item 3. Unless the dialog
    ''' reports an edit, the row keeps its old text.
    ''' </summary>
    Private Sub ShowNotesDialog()
        If lvwHistory.SelectedItems.Count = 0 Then
            MsgBox(My.Resources.sAddNotes, MsgBoxStyle.Information, My.Resources.sEditNotes)
        Else
            'Display the current notes in a popup window
            Dim listitem As ListViewItem = lvwHistory.SelectedItems.Item(0)
            Dim strTask As String = listitem.Text
            Dim strNotes As String
            strNotes = listitem.SubItems(3).Text
            Dim dlgNotes As New Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.frmNotes
            dlgNotes.Text = String.Format(My.Resources.sNotes, strTask)
            dlgNotes.Notes = strNotes
            dlgNotes.ShowDialog()

            If dlgNotes.TextEdited Then
                strNotes = dlgNotes.Notes
                ' Apostrophes are dropped, and CR LF pairs, tabs and semicolons become spaces,
                ' so each entry stays on one line of the saved file, where ';' is the field
                ' separator.
                Dim strTemp As String = Replace(strNotes, "'", "")
                strTemp = Replace(strTemp, vbCrLf, " ")
                strTemp = Replace(strTemp, vbTab, " ")
                strTemp = Replace(strTemp, ";", " ")
                ' For example, notes written as "It's done", a line break, then "a;b" are stored
                ' as "Its done a b".
                listitem.SubItems(3).Text = strTemp
            End If
            dlgNotes.Dispose()
        End If
    End Sub
#End Region

#Region "Adding to the log"

    ''' <summary>
    ''' The timestamp is formatted with the "F" full date and time pattern of the current culture,
    ''' so saved history shows dates in the writer's locale.
    ''' </summary>
    Public Sub LoadHistoryEntry(ByVal strTask As String, ByVal strUser As String, ByVal dtTimeStamp As DateTime, ByVal strNotes As String) Implements ITaskAssistantControlHost.LoadHistoryEntry
        '"HTask3", "UserName", "3/14/2003 2:18:49 PM.453", "HNotes3"
        LoadLogEntry(strTask, strUser, dtTimeStamp.ToString("F"), strNotes, True)
    End Sub

    Public Sub LoadHistoryEntry(ByVal strTask As String, ByVal strUser As String, ByVal strDate As String, ByVal strNotes As String) Implements ITaskAssistantControlHost.LoadHistoryEntry
        LoadLogEntry(strTask, strUser, strDate, strNotes, True)
    End Sub

    ''' <summary>
    ''' Adds a four-column row of task, user, date and notes. bTrace is True for new entries, which
    ''' are also written to any trace listener as one ';'-joined line. It is False for rows read
    ''' from a file, so reloading does not trace them again. Failures are logged and the row may be
    ''' left partly filled.
    ''' </summary>
    Private Sub LoadLogEntry(ByVal strTask As String, ByVal strUser As String, ByVal strDate As String, ByVal strNotes As String, ByVal bTrace As Boolean)
        Try
            Dim listitem As ListViewItem
            listitem = lvwHistory.Items.Add(strTask)
            Log("Node added")
            listitem.SubItems.Add(strUser)
            listitem.SubItems.Add(strDate)
            listitem.SubItems.Add(strNotes)
            If bTrace Then
                If System.Diagnostics.Trace.Listeners.Count > 0 Then
                    System.Diagnostics.Trace.WriteLine(strTask & ";" & strUser & ";" & strDate & ";" & strNotes)
                End If
            End If
        Catch ex As Exception
            LogException("LoadLogEntry: error adding node '" & strTask & "':", ex)
        End Try
    End Sub

#Region "Loading Form"

    ''' <summary>
    ''' Reads a history file and adds its rows. An empty path or empty file returns. When rows
    ''' already exist, Yes replaces them, No appends and Cancel stops. The text is split on CR and
    ''' LF separately, so each CRLF leaves an empty entry that the length check skips.
    ''' </summary>
    Private Sub LoadHistory()

        Dim myDialog As New Esri.Dorvito.Windows.CommonDlgSupport
        myDialog.InitialFolder = "" '-- '
        Dim sHistoryFile As String = Esri.Dorvito.Windows.CommonDlgSupport.OpenFile(Me.ParentForm, My.Resources.sLoadHistory, CommonDlgSupport.TEXTFILEFILTER)
        If sHistoryFile.Length = 0 Then
            Exit Sub
        End If
        Dim sContents As String = ""
        Try
            sContents = Esri.Dorvito.Common.IO.TextFileIO.GetFileAsString(sHistoryFile)
        Catch ex As Exception
            LogException("Exception loading history: ", ex)
            MessageBox.Show(My.Resources.sHistoryLogLoadError, My.Resources.sLoadHistoryCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try
        If sContents.Length = 0 Then
            Exit Sub
        End If

        ' The integer count converts to True when it is not zero, so the replace-or-append prompt
        ' appears only when rows exist.
        If (lvwHistory.Items.Count) Then
            Dim eMessage As DialogResult
            eMessage = MessageBox.Show(My.Resources.sHistoryLogItemsExist & vbCrLf & vbCrLf & My.Resources.sHistoryLogItemsRemove, My.Resources.sLoadHistoryCaption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If eMessage = DialogResult.Cancel Then
                Exit Sub
            ElseIf eMessage = DialogResult.Yes Then
                lvwHistory.Items.Clear()
            End If
        End If
        ' Find number of nodes
        Dim aNodes As String()
        Dim sContent As String, bGoodHistory As Boolean
        Dim iNode As Integer
        aNodes = sContents.Split(vbCrLf.ToCharArray)
        bGoodHistory = True
        For iNode = 0 To aNodes.Length - 1
            sContent = aNodes(iNode)
            If bGoodHistory AndAlso sContent.Length > 0 Then
                Dim aData As String()
                aData = sContent.Split(";".ToCharArray())
                ' Each line must split into exactly as many fields as the list has columns, four
                ' from Load. So "Task;user;date;notes" loads, and "a;b;c" shows one error and
                ' stops all later lines, while rows already added stay.
                If aData.Length <> lvwHistory.Columns.Count Then
                    MessageBox.Show(My.Resources.sHistoryLogColumnError, _
                                   My.Resources.sLoadHistoryCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    bGoodHistory = False
                Else
                    Me.LoadLogEntry(aData(0), aData(1), aData(2), aData(3), False)
                End If

            End If
        Next iNode

    End Sub


#End Region

#End Region

#Region "Return TA Data"

    ''' <summary>
    ''' One ';'-joined string per row in column order, the same layout LoadHistory expects.
    ''' </summary>
    Public Function GetHistory() As System.Collections.Specialized.StringCollection
        Dim stringCollection As New System.Collections.Specialized.StringCollection
        Dim iItem As Integer
        Dim listitem As ListViewItem
        For iItem = 0 To lvwHistory.Items.Count - 1
            listitem = lvwHistory.Items.Item(iItem)
            stringCollection.Add(listitem.Text & ";" & listitem.SubItems(1).Text & ";" & listitem.SubItems(2).Text & ";" & listitem.SubItems(3).Text)
        Next iItem

        GetHistory = stringCollection
    End Function
    ''' <summary>
    ''' Like GetHistory, but each row ends with CRLF so the saved text splits back into lines on
    ''' load.
    ''' </summary>
    Public Function GetHistoryAsString() As String
        Dim sb As New System.Text.StringBuilder
        Dim iItem As Integer
        Dim listitem As ListViewItem
        For iItem = 0 To lvwHistory.Items.Count - 1
            listitem = lvwHistory.Items.Item(iItem)
            sb.Append(listitem.Text & ";" & listitem.SubItems(1).Text & ";" & listitem.SubItems(2).Text & ";" & listitem.SubItems(3).Text + vbCrLf)
        Next iItem
        Return sb.ToString
    End Function

#End Region

#Region "Clear History"

    Public Sub ClearHistory() Implements ITaskAssistantControlHost.ClearHistory
        lvwHistory.Items.Clear()

    End Sub

#Region "Saving a correctly formatted history log file"
    ''' <summary>
    ''' Writes the whole list in GetHistoryAsString form to the chosen file. Cancelling the dialog
    ''' returns an empty path and nothing is written.
    ''' </summary>
    Private Sub SaveHistory()
        Dim myDialog As New Esri.Dorvito.Windows.CommonDlgSupport
        myDialog.InitialFolder = "" '-- '
        Dim sHistoryFile As String = Esri.Dorvito.Windows.CommonDlgSupport.SaveFileAs(Me.ParentForm, My.Resources.sSaveHistory, CommonDlgSupport.TEXTFILEFILTER)
        If sHistoryFile.Length = 0 Then
            Exit Sub
        End If
        Esri.Dorvito.Common.IO.TextFileIO.PutFileAsString(sHistoryFile, Me.GetHistoryAsString)
    End Sub


#End Region


#End Region

#Region "Sorting by column"

    ''' <summary>
    ''' Sorts once by the clicked column, then removes the sorter, so rows added later go to the end
    ''' in arrival order and are not placed by the sorter.
    ''' </summary>
    Private Sub lvwHistory_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwHistory.ColumnClick
        mListSorter = New BaseListViewItemComparer(Me.lvwHistory.Name, Me.lvwHistory.Columns.Count, e.Column)
        lvwHistory.ListViewItemSorter = mListSorter
        lvwHistory.Sort()
        ' Use this now we've done a manual sort that we aren't doing a manual column sort
        lvwHistory.ListViewItemSorter = Nothing
        mListSorter = Nothing


    End Sub

#End Region

#Region "Editing Notes"


    Private Sub lvwHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwHistory.DoubleClick
        'want to edit the notes column
        Me.ShowNotesDialog()
    End Sub


#End Region

#Region "Toolbar Support"
    ''' <summary>
    ''' Each button flips its own checked state and pushes the new value to the workflow control.
    ''' The close-workflow handler copies these toggles onto the next workflow.
    ''' </summary>
    Private Sub tbarDesigner_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbarDesigner.ItemClicked
        If e.ClickedItem Is tbtnLogHistory Then
            tbtnLogHistory.Checked = Not tbtnLogHistory.Checked
            TaskAssistant1.LogSteps = tbtnLogHistory.Checked
        ElseIf e.ClickedItem Is tbtnLockStep Then
            tbtnLockStep.Checked = Not tbtnLockStep.Checked
            TaskAssistant1.LockSteps() = tbtnLockStep.Checked
        ElseIf e.ClickedItem Is Me.tbtnEvaluate Then
            tbtnEvaluate.Checked = Not tbtnEvaluate.Checked
            TaskAssistant1.EvaluateSteps = tbtnEvaluate.Checked
        ElseIf e.ClickedItem Is Me.tbtnEnforceOrder Then
            tbtnEnforceOrder.Checked = Not tbtnEnforceOrder.Checked
            TaskAssistant1.EnforceStepOrder() = tbtnEnforceOrder.Checked
        End If
    End Sub
#End Region


#Region "Properties Tab Items"

    Private Sub chkTooltips_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTooltips.CheckedChanged
        'We always want a tool tip showing, unless specifically told not to show it because of max steps.
        TaskAssistant1.ShowTooltips = chkTooltips.Checked

    End Sub
    ''' <summary>
    ''' Confirms first, with a prompt that depends on whether the refresh is limited to the
    ''' document. On Yes it clears document items, or geoprocessing items when appending. Unless
    ''' limited to the document, it clears and reloads registry items, then it always reads the
    ''' document. The control is told the refresh finished even on exceptions, and a registry-based
    ''' configuration is saved locally afterwards.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        If mpApp Is Nothing Then
            Exit Sub
        End If
        Dim sMsg As String = ""
        If chkRefreshOnlyMxd.Checked Then
            sMsg = My.Resources.sConfigRefresh
        Else
            sMsg = My.Resources.sConfigRefreshRegistry
        End If

        If MsgBox(sMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, My.Resources.sConfigRefreshCaption) = MsgBoxResult.Yes Then

            If mpConfig Is Nothing Then
                mpConfig = New TaskAssistantStepConfiguration(mpApp.Application)
            End If
            If Not chkAppendMxd.Checked Then
                TaskAssistantStepConfiguration.ClearAllMxdItems()
            Else
                TaskAssistantStepConfiguration.ClearAllGPItems()
            End If

            Dim pProgress As CProgressDlgHelper = Nothing
            Try
                pProgress = New CProgressDlgHelper(mpApp.Application)
                pProgress.Create(My.Resources.sProgressRefreshConfig, mpApp.Application.hWnd, False, 1, 100, 10)

                If chkRefreshOnlyMxd.Checked = False Then
                    pProgress.StepAndContinue(My.Resources.sProgressReadConfig)
                    TaskAssistantStepConfiguration.ClearAllRegistryItems()
                    mpConfig.InitFromRegistry(mpApp.Document)
                End If
                pProgress.StepAndContinue(My.Resources.sProgressReadMxd)
                mpConfig.InitFromMxd(chkAppendMxd.Checked)

            Finally
                If Not (pProgress Is Nothing) Then
                    pProgress.Clear()
                    pProgress = Nothing
                End If

                TaskAssistant1.RefreshConfigurationFinished()
            End Try

            If mpConfig.ReadFromRegistry() Then
                Log("Saving config to '" & StepDesigner.LocalUserConfigFile & "'")
                Try
                    StepDesigner.SaveConfigFile(StepDesigner.LocalUserConfigFile)
                Catch exAppError As System.ApplicationException
                    LogException("Error saving config file: ", exAppError)
                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' The combo index is cast straight to the enum, so the item order in each combo must match the
    ''' enum's value order. Changes made while events are ignored are not pushed to the executor.
    ''' </summary>
    Private Sub cmbOptionOne_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOptionOne.SelectedIndexChanged
        If Not mbIgnoreEvents Then
            StepInfoExecute1.FirstSearchOption = CType(cmbOptionOne.SelectedIndex, enumLayerSearchOption)
        End If
    End Sub

    Private Sub cmbOptionTwo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOptionTwo.SelectedIndexChanged
        If Not mbIgnoreEvents Then
            StepInfoExecute1.SecondSearchOption = CType(cmbOptionTwo.SelectedIndex, enumLayerSearchOption)
        End If
    End Sub

    Private Sub cmbSearch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearch.SelectedIndexChanged
        If Not mbIgnoreEvents Then
            StepInfoExecute1.SearchResults = CType(cmbSearch.SelectedIndex, enumLayerSearchResults)
        End If
    End Sub

#End Region

#Region "Form Level Methods"
    ''' <summary>
    ''' Pins the form to the origin, builds the four history columns and sets control defaults from
    ''' configuration. Width 600 gives Task, Operator and Date 100 each and Notes 600 - 300 - 30 =
    ''' 270. The combos and option checkboxes are set under mbIgnoreEvents so setting them does not
    ''' write back to the executor. The shared logging switch is passed to the child controls.
    ''' </summary>
    Private Sub frmTaskAssistant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Log("Begin frmTaskAssistant_Load")
        Me.Location = New Point(0, 0)

        'set the view of the listview to 'Details'
        Me.lvwHistory.View = View.Details

        'Select the entire row
        Me.lvwHistory.FullRowSelect = True

        'setup the columns and rename them if necessary
        Me.lvwHistory.Columns.Clear()
        Dim iWidth As Integer
        iWidth = Me.lvwHistory.Width
        Me.lvwHistory.Columns.Add(My.Resources.sHistoryLogColumnTask, CInt(iWidth / 6), HorizontalAlignment.Left)
        Me.lvwHistory.Columns.Add(My.Resources.sHistoryLogColumnOperator, CInt(iWidth / 6), HorizontalAlignment.Left)
        Me.lvwHistory.Columns.Add(My.Resources.sHistoryLogColumnDate, CInt(iWidth / 6), HorizontalAlignment.Left)
        ' remainder of space goes to notes, leaving room for column handle
        Me.lvwHistory.Columns.Add(My.Resources.sHistoryLogColumnNotes, iWidth - CInt(3 * iWidth / 6) - 30, HorizontalAlignment.Left)

        Me.lvwHistory.Sorting = SortOrder.None

        ' Before Initialize has set the mode, the control's default mode decides this.
        ' Execute-only always starts with execution checked.
        If (TaskAssistant1.Mode = Apps.TaskAssistantSDK.TaskAssistant.enumTAMode.modeCustomize) Then
            chkExecuteStep.Checked = TAFormConfig.Instance.ExecuteSteps()
        Else
            ' Force execution in executeOnly mode.

            chkExecuteStep.Checked = True
        End If

        RefreshExecutePic()

        chkCloseWorkflow.Checked = TAFormConfig.Instance.AutoCloseWorkflows

        chkTooltips.Checked = TAFormConfig.Instance.ShowTooltips

        mbIgnoreEvents = True
        If Not StepInfoExecute1 Is Nothing Then

            cmbOptionOne.SelectedIndex = CType(StepInfoExecute1.FirstSearchOption, Integer)
            cmbOptionTwo.SelectedIndex = CType(StepInfoExecute1.SecondSearchOption, Integer)
            cmbSearch.SelectedIndex = CType(StepInfoExecute1.SearchResults, Integer)
        End If
        chkAppendMxd.Checked = False
        chkRefreshOnlyMxd.Checked = False
        mbIgnoreEvents = False
        Log("frmTaskAssistant_Load - set LogEvents: " & CStr(frmTaskAssistant.bLogEvents))
        TaskAssistant1.LogEvents = frmTaskAssistant.bLogEvents
        StepPropertyGrid2.LogEvents = frmTaskAssistant.bLogEvents
        Me.LogEvents = frmTaskAssistant.bLogEvents
        mbLoaded = True
        Log("Done frmTaskAssistant_Load")
    End Sub

    ''' <summary>
    ''' Releases the runtime wrapper around the host application, which lowers its reference count,
    ''' then drops the wrapper so later handlers that check mpApp do nothing.
    ''' </summary>
    Private Sub frmTaskAssistant_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed
        Log("frmTaskAssistant_Closed -  form closed.")
        If Not mpApp Is Nothing Then
            If Not mpApp.Application Is Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(mpApp.Application)
            End If
            mpApp = Nothing
        End If

    End Sub

    Private Sub frmTaskAssistant_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Hides the workflow control's tooltips when the form is hidden, so none stay on screen
        ' over the map.
        If Not Me.Visible() Then
            Me.TaskAssistant1.HideTooltips(True)
        End If
    End Sub

    ''' <summary>
    ''' When the designer page is chosen with no step in the grid, the workflow's selected step is
    ''' loaded into it. The extra-items page reloads its combos from the executor, and the Help page
    ''' shows help for the selected step.
    ''' </summary>
    Private Sub tabTaskAssistant_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabTaskAssistant.SelectedIndexChanged
        If LogEvents Then
            Log("tabTaskAssistant_SelectedIndexChanged")
        End If
        If tabTaskAssistant.SelectedTab Is tabDesigner Then
            If LogEvents Then
                Log("tabTaskAssistant_TabIndexChanged Selected Tab is Designer")
            End If
            If StepPropertyGrid2.SelectedStep Is Nothing Then
                If LogEvents Then
                    Log("tabTaskAssistant_TabIndexChanged no step set - setting to T.A. selected step")
                End If
                StepPropertyGrid2.SelectedStep = TaskAssistant1.SelectedStep
            End If
        ElseIf tabTaskAssistant.SelectedTab Is tabOther Then
            cmbOptionOne.SelectedIndex = CInt(StepInfoExecute1.FirstSearchOption)
            cmbOptionTwo.SelectedIndex = CInt(StepInfoExecute1.SecondSearchOption)
            cmbSearch.SelectedIndex = CInt(StepInfoExecute1.SearchResults)
        ElseIf tabTaskAssistant.SelectedTab Is tabHelp Then
            ShowStepHelp(TaskAssistant1.SelectedStep)
        End If
    End Sub

    ''' <summary>
    ''' Detaching document events here means no document event reaches the form while it closes.
    ''' Clearing mpConfig makes the configuration handlers do nothing.
    ''' </summary>
    Private Sub frmTaskAssistant_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        mpEventHandler = Nothing
        mpConfig = Nothing
    End Sub
#End Region

#Region "Keyboard Support"
    ''' <summary>
    ''' On the designer page, keys are passed to the grid when it or the tab control is active.
    ''' Ctrl+E toggles step execution only while the checkbox is enabled and marks the key handled.
    ''' </summary>
    Private Sub frmTaskAssistant_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Handle global keys here
        If tabTaskAssistant.SelectedTab Is tabDesigner Then
            ' We only care if the active control is the tab or property grid
            If Me.ActiveControl Is tabTaskAssistant Or _
                Me.ActiveControl Is StepPropertyGrid2 Then
                Me.StepPropertyGrid2.HandleKeyEvent(e)
            End If
        End If
        If (e.KeyCode = [Keys].E And e.Control) Then
            If chkExecuteStep.Enabled Then
                chkExecuteStep.Checked = Not chkExecuteStep.Checked
                e.Handled = True
            End If
        End If

    End Sub
#End Region


#Region "Public Interface"
    ''' <summary>
    ''' These interface members forward to the workflow control. Validation and reset then come back
    ''' through the AfterValidateNodes and AfterResetNodes handlers, which adjust the execution
    ''' checkbox.
    ''' </summary>
    Public Sub ValidateWorkflows() Implements ITaskAssistantControlHost.ValidateWorkflows
        TaskAssistant1.ValidateNodes()
    End Sub
    Public Sub ResetWorkflows() Implements ITaskAssistantControlHost.ResetWorkflows
        TaskAssistant1.ResetNodes()
    End Sub

    Public Sub WorkflowProperties() Implements ITaskAssistantControlHost.WorkflowProperties
        TaskAssistant1.WorkflowProperties()
    End Sub

#End Region
#End Region

    ''' <summary>
    ''' Runs once per form. A form shorter than the tab area plus 100 is fixed: with height 150 and
    ''' tab height 300, the tab becomes 50 and the form 200. With height 350, the form stays and the
    ''' tab becomes 100. The splitter is then set to 6 and the height is recorded so later documents
    ''' are not resized.
    ''' </summary>
    Private Sub ResizeWindow()
        If mOrigHeight = -1 Then
            If Me.Height < (tabTaskAssistant.Height + 100) Then
                If Me.Height < 200 Then
                    Me.tabTaskAssistant.Height = 50
                    Me.Height = 200
                Else
                    Me.tabTaskAssistant.Height = 100
                End If

                ' Next line shows the step properties executing tabs...
                Me.BaseSplitContainer1.SplitterDistance = 6
                Me.Refresh()
            End If
            mOrigHeight = Me.Height
        End If
    End Sub

    ''' <summary>
    ''' An empty workflow path shows the untitled caption. Otherwise the status bar and label
    ''' tooltip show the full path and the label shows only the file name, so D:\Work\Edit.xml
    ''' appears as Edit.xml.
    ''' </summary>
    Private Sub UpdateStatusBar(ByVal sWorkflow As String)
        If sWorkflow.Length = 0 Then
            sbarTaskAssistant.Text = My.Resources.sCurrentWorkflowUntitled
            lblWorkflow.Text = My.Resources.sCurrentWorkflowUntitled
            ToolTip1.SetToolTip(lblWorkflow, lblWorkflow.Text)
        Else
            sbarTaskAssistant.Text = sWorkflow
            lblWorkflow.Text = System.IO.Path.GetFileName(sWorkflow)
            ToolTip1.SetToolTip(lblWorkflow, sWorkflow)
        End If

        ToolTip1.SetToolTip(sbarTaskAssistant, sbarTaskAssistant.Text)
    End Sub

    ''' <summary>
    ''' Picks the page named in configuration, compared in lower case, so History and history both
    ''' select tabHistory. Unknown names, and pages removed by configuration or mode, leave the
    ''' selection unchanged.
    ''' </summary>
    Private Sub UpdateDefaultTab()
        'What tab do we show.
        Dim defaultTabOnOpen As String = TAFormConfig.Instance.DefaultTabOnOpen
        defaultTabOnOpen = defaultTabOnOpen.ToLower
        Dim tbp As TabPage = Nothing
        If defaultTabOnOpen.CompareTo("help") = 0 Then
            tbp = Me.tabHelp
        ElseIf defaultTabOnOpen.CompareTo("history") = 0 Then
            tbp = Me.tabHistory
        ElseIf defaultTabOnOpen.CompareTo("designer") = 0 Then
            tbp = Me.tabDesigner
        ElseIf defaultTabOnOpen.CompareTo("properties") = 0 Then
            tbp = Me.tabProperties
        End If

        If tbp IsNot Nothing Then
            Dim index As Integer = tabTaskAssistant.TabPages.IndexOf(tbp)
            If index <> -1 Then
                tabTaskAssistant.SelectedIndex = index
            End If
        End If
    End Sub



    ''' <summary>
    ''' Enables or disables this form, the floating help if present and the workflow control
    ''' together, so none can be used while the others are locked.
    ''' </summary>
    Public Sub EnableForm(ByVal bEnable As Boolean) Implements ITaskAssistantControlHost.EnableForm
        Me.Enabled = bEnable
        If Not (Me.frmHelp Is Nothing) Then
            Me.frmHelp.Enabled = bEnable
        End If
        Me.TaskAssistant1.EnableForm(bEnable)
    End Sub

    ''' <summary>
    ''' Rebuilds the document part of the configuration: loads the startup file, creates the
    ''' configuration if needed, clears all document items, then reads the document again. The
    ''' control always gets the refresh-finished notice, and a registry-based configuration is saved
    ''' locally afterwards.
    ''' </summary>
    Public Sub UpdateConfiguration() Implements ITaskAssistantControlHost.UpdateConfiguration
        StepPropertyGrid2.LoadConfigFileOnStartup()
        Dim pProgress As CProgressDlgHelper = Nothing
        Try
            pProgress = New CProgressDlgHelper(mpApp.Application)
            pProgress.Create(My.Resources.sTAInit, mpApp.Application.hWnd, False, 1, 100, 10)

            ' First create step info from Mxd only
            If mpConfig Is Nothing Then
                ' Initialize the Configuration
                pProgress.StepAndContinue(My.Resources.sTAStepConfiguration)
                Try
                    mpConfig = New TaskAssistantStepConfiguration(mpApp.Application)
                Catch ex As Exception
                    LogException("Initialize, exception making step config: ", ex)
                    mpConfig = Nothing
                End Try
            End If
            If mpConfig IsNot Nothing Then
                TaskAssistantStepConfiguration.ClearAllMxdItems()
                pProgress.StepAndContinue(My.Resources.sTAReadMXD)
                mpConfig.InitFromMxd(chkAppendMxd.Checked)
            End If
            ' This should prevent it from reading the MXD until the View is ready
            mbDocumentConfigComplete = True

        Finally
            If pProgress IsNot Nothing Then
                pProgress.Clear()
                pProgress = Nothing
            End If
            TaskAssistant1.RefreshConfigurationFinished()
        End Try

        If mpConfig IsNot Nothing Then
            If mpConfig.ReadFromRegistry() Then
                Log("Saving config to '" & StepDesigner.LocalUserConfigFile & "'")
                Try
                    StepDesigner.SaveConfigFile(StepDesigner.LocalUserConfigFile)
                Catch exAppError As System.ApplicationException
                    LogException("Error saving config file: ", exAppError)
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up an extension by a fixed CLSID and returns True only when its state is enabled.
    ''' Because it reads mpApp.Application, callers rely on the wrapper being set.
    ''' </summary>
    Public Function IsExtensionEnabled() As Boolean Implements ITaskAssistantControlHost.IsExtensionEnabled
        Dim extUID As New ESRI.ArcGIS.esriSystem.UID
        extUID.Value = "{A9B14990-7D97-4fd6-9717-7017700F386E}"
        Dim extConfig As ESRI.ArcGIS.esriSystem.IExtensionConfig = mpApp.Application.FindExtensionByCLSID(extUID)
        Return extConfig.State = ESRI.ArcGIS.esriSystem.esriExtensionState.esriESEnabled
    End Function

    ''' <summary>
    ''' Defaults to True until Initialize reads the registry preference, so UsingEditTemplates
    ''' reports True before that.
    ''' </summary>
    Private mbUsingTemplates As Boolean = True
    Private Function UsingEditTemplates() As Boolean Implements ITaskAssistantControlHost.UsingEditTemplates
        Return mbUsingTemplates
    End Function

    ''' <summary>
    ''' Returns False when there is no application wrapper or no editor object. Otherwise it returns
    ''' the editor's classic snapping flag, which StepInfoFromMXD passes on when building a step.
    ''' </summary>
    Private Function UsingClassicSnapping() As Boolean Implements ITaskAssistantControlHost.UsingClassicSnapping
        Dim bClassicSnapping As Boolean = False
        If Not (mpApp Is Nothing) Then
            Dim pEditProperties As ESRI.ArcGIS.Editor.IEditProperties4 = CType(mpApp.Editor, ESRI.ArcGIS.Editor.IEditProperties4)
            If pEditProperties IsNot Nothing Then
                bClassicSnapping = pEditProperties.ClassicSnapping()
            End If
        End If
        Return bClassicSnapping
    End Function

End Class
