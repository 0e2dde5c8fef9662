' Sets up the TaskAssistant control and tears it down. The constructor assigns default field
' values first, calls InitializeComponent, and only then builds the helpers that wrap
' designer-created controls such as the step tree and the recent-workflow menu. Dispose releases
' the component container, stops clipboard monitoring, and saves the current workflow to the
' recent list before the base class cleans up.
Imports System.ComponentModel
Imports System.ComponentModel.Design

Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports Esri.Dorvito.Common
Imports Esri.Dorvito.Common.IO
Imports Esri.Dorvito.Common.XML
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Windows.Component
Imports Esri.Dorvito.Windows.Controls


Partial Public Class TaskAssistant
    Inherits Esri.Dorvito.Windows.Controls.BaseControl

#Region "Events"

    Public Event ChangeMode As ChangeModeEventHandler
    Public Event ChangeRestrictGUIOpenCloseMode As ChangeRestrictGUIOpenCloseModeEventHandler
    Public Event PaletteItemClicked As PaletteItemClickedEventHandler
    Public Event AfterValidateNodes As AfterValidateNodesEventHandler
    Public Event AfterResetNodes As AfterResetNodesEventHandler
    Public Event AfterResetNode As AfterResetNodeEventHandler
    Public Event RefreshConfiguration As RefreshConfigurationEventHandler
    Public Event ShowStepHelp As ShowStepHelpEventHandler

#End Region

    Public Sub New()
        mDefWidth = 410
        mDefHeight = 300
        mDefDelay = 150
        mbIgnoreSelect = False
        mbIsDirty = False
        mbShowToolbar = True
        mMode = enumTAMode.modeExecuteOnly
        mbCanChangeMode = True
        mbRestrictGUIOpenClose = False
        mbCollapsing = False
        mEmptyButtonIndex = 28
        mbShowAutoCheckOnSelectMenu = True
        errFont = Nothing
        errColor = System.Drawing.Color.Red
        frmValidationItems = Nothing
        mbShowDescTooltip = False
        mTooltipNode = Nothing
        frmDescTooltip = Nothing
        frmStatusTooltip = Nothing
        mStyleFileActionOnOpenWorkflow = enumStyleFileReadAction.ProcessSeparately
        mCurrentWorkflow = New WorkflowInfo()

        InitializeComponent()

        ' These helpers wrap controls created by InitializeComponent, so they must come after that
        ' call; placed above it, they would be handed fields that are still Nothing.
        mtvwWrapper = New TreeViewWrapper(tvwsteps)
        mruWorkflows = New Esri.Dorvito.Windows.MRUMenuItem(mnuRecentWorkflow, "TaskAssistant")
        ' The monitor is given the designer's components container, the same one Dispose releases.
        mClipboardMonitor = New Esri.Dorvito.Windows.ClipboardMonitor(components)
        mbInitCalled = False
        mhArcMapParentHwnd = -1
        mbLogEvents = False
        mbRunningInArcmap = False
        msWorkflowNameForTimer = ""
        mePaletteItemEventForTimer = Nothing
        mbHandleShortCutKeysManually = False
        mHost = Nothing

        tvwsteps.CheckBoxes = True
        ' Replaces the Nothing stored in errFont above; it can only be built once the tree view
        ' exists, copying its font and style.
        errFont = New System.Drawing.Font(tvwsteps.Font, tvwsteps.Font.Style)
        ' Two profiles are kept: one under the current user's data path and one under the
        ' all-users path.
        mpCurrentUserProfile = New UserProfileParameters(TAMCommon.CurrentUserDataPath)
        mpAllUserProfile = New UserProfileParameters(TAMCommon.AllUsersDataPath)
        tbarTaskAssistant.Renderer = New Esri.Dorvito.Windows.ArcGISToolstripRenderer()
        ' The palette starts with an empty drop-down (setting DropDown to Nothing throws under Mono).
        tbtnPalette.DropDownItems.Clear()
        Log("Done Constructor")
    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If

        ' Monitoring is stopped only when disposing is true, so finalizer-driven disposal leaves
        ' managed objects untouched.
        If disposing AndAlso mClipboardMonitor IsNot Nothing Then
            If mClipboardMonitor.IsMonitoring = True Then mClipboardMonitor.StopMonitoring()
            mClipboardMonitor = Nothing
        End If

        ' Skipped in the designer and in view-only mode; otherwise a workflow with a non-empty
        ' file name is added to the recent list, and the list is then saved.
        If disposing AndAlso Not DesignMode AndAlso Not Mode = enumTAMode.modeViewOnly Then
            If mCurrentWorkflow.FileName.Length > 0 Then AddToMRUList(mCurrentWorkflow.FileName)
            mruWorkflows.WriteToRegisry()
        End If

        ' Base disposal runs last so the fields used above are still available.
        MyBase.Dispose(disposing)
    End Sub

End Class
