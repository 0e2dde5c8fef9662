Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.Control
Imports Esri.Dorvito.Common.XML
Imports Esri.Dorvito.Common.IO
Imports Esri.Dorvito.Common.CommonUtils
Imports Esri.Dorvito.Common.ConfigFile
Imports Esri.Dorvito.Common.Logging
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Windows.Component
Imports Esri.Dorvito.Windows.Controls

<Description("Task Assistant Control for Arcmap Workflow XMLs"), DefaultEvent("AfterStepSelected")>
Partial Public Class TaskAssistant
    Inherits BaseControl

    ''' <summary>
    ''' These arrays are Shared ReadOnly, so only the array reference is fixed. Writing to an
    ''' element changes that image index for every TaskAssistant instance. All seven keep three
    ''' entries, so one position can index any of them.
    ''' </summary>
    Private Shared ReadOnly mDefaultRootIndex() As Integer = {16, 17, 16}   'ExtractData
    Private Shared ReadOnly mDefaultParentIndex() As Integer = {18, 19, 20} 'ProgrammerStep, ProgrammerSubStep, ProgrammerSubStepParent
    Private Shared ReadOnly mDefaultTaskIndex() As Integer = {21, 21, 22}    'ProgrammerSubStep   
    Private Shared ReadOnly mDefaultHelpIndex() As Integer = {23, 23, 23}   'Help
    Private Shared ReadOnly mDefaultMandatoryIndex() As Integer = {24, 24, 24}   'Red Done
    Private Shared ReadOnly mDefaultWarningIndex() As Integer = {25, 25, 25}   'Warning
    Private Shared ReadOnly mDefaultInformationIndex() As Integer = {26, 26, 26}   'Information

    ''' <summary>
    ''' These must equal the Win32 message numbers: WM_PAINT is 15, WM_ERASEBKGND is 20 and
    ''' WM_KEYDOWN is 256.
    ''' </summary>
    Private Const WM_PAINT As Integer = &HF
    Private Const WM_ERASEBKGND As Integer = &H14
    Private Const WM_KEYDOWN As Integer = &H100
    ''' <summary>
    ''' PostMessage only queues the message for the window's thread and returns at once, so the
    ''' message is handled later. A False result means it could not be queued.
    ''' </summary>
    Private Declare Function PostMessage Lib "user32.dll" _
            (ByVal hWnd As IntPtr, ByVal Msg As Integer, _
                ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Boolean

    Private Declare Function SetFocus Lib "user32.dll" (ByVal hWnd As IntPtr) As Long

    ''' <summary>
    ''' ReadOnly fields can be assigned only in their declaration or a constructor, so these
    ''' defaults stay fixed for the life of the control.
    ''' </summary>
    Private ReadOnly mDefWidth As Integer
    Private ReadOnly mDefHeight As Integer
    Private ReadOnly mDefDelay As Integer

    Private mtvwWrapper As TreeViewWrapper

    Private mbIgnoreSelect As Boolean
    Private mbIgnoreEvents As Boolean
    Private mbInitCalled As Boolean
    Private mbIsDirty As Boolean

    Private mbShowToolbar As Boolean

    Private mMode As enumTAMode

    Private mbCanChangeMode As Boolean 'This variable is to determine whether to change mode dropdown is visible or not

    Private mbRestrictGUIOpenClose As Boolean 'This variable is used to restrict a user from manually opening or closing step

    Private mbCollapsing As Boolean

    Private mbAutoLoadWorkflows As Boolean

    Private mbDragging As Boolean
    Private msTempFileName As String
    Private mbDragHasLeftControl As Boolean
    Private mptInitial As Point
    Private mptMouse As Point
    Private mptMouseLoc As Point

    Private mNodeCut As TreeNode
    Private mNodeClose As TreeNode

    ''' <summary>
    ''' ReadOnly, so this index is settled at construction and cannot change afterwards.
    ''' </summary>
    Private ReadOnly mEmptyButtonIndex As Integer

    ''' <summary>
    ''' For a WithEvents field, assigning a new object moves the Handles-clause handlers onto it,
    ''' and setting it to Nothing detaches them. Replace these objects through the field, or their
    ''' events stop reaching this control.
    ''' </summary>
    Private WithEvents mruWorkflows As MRUMenuItem
    Private WithEvents mClipboardMonitor As ClipboardMonitor
    Private WithEvents mStyleManager As StyleManager

    Private mHost As ITaskAssistantControlHost

    Private mhArcMapParentHwnd As Integer
    Private mbRunningInArcmap As Boolean

    Private mbHandleShortCutKeysManually As Boolean  'Based on SKB2008-397561, some users were having problems with shortcut key events event delegation.
    'This property was exposed so that we can fix the problem on the client side right away, until we get to the root cause of the problem (most likely .net issue).

    Private mbLogEvents As Boolean 'Needed to debug problems w/ shortcut keys (archived

    Private mWorkForTimer As enumWorkForTimer    'Used to specify what functionality needs timer control.
    ''' <summary>
    ''' A timer Tick passes only plain EventArgs, so the workflow name and palette event needed by
    ''' the deferred work are kept in fields until Timer1 fires.
    ''' </summary>
    Private msWorkflowNameForTimer As String
    Private mePaletteItemEventForTimer As ArcGISToolStripMenuItemEventArgs

    Private mbShowCheckBoxes As Boolean
    Private mbAutoUpdateCheckBoxes As Boolean
    Private mbShowAutoCheckOnSelectMenu As Boolean    'This flag is used just to create a menu object and should be set to False
    'Since we need to apply KMenuSkinner to Task assistant,
    'we should not create any menu at runtime, else they won't be skinned.

    Private mpCurrentUserProfile As UserProfileParameters
    Private mpAllUserProfile As UserProfileParameters
    Private errFont As System.Drawing.Font
    Private errColor As System.Drawing.Color
    Private WithEvents frmValidationItems As frmValidate

    Friend WithEvents ImageListTA As ImageList

    Private mbShowDescTooltip As Boolean
    Private mTooltipNode As TreeNode
    Private WithEvents frmDescTooltip As InfoForm
    Private WithEvents frmStatusTooltip As Esri.Dorvito.Windows.TimerForm


    Private mStyleFileActionOnOpenWorkflow As enumStyleFileReadAction

    Friend WithEvents tvwsteps As MyTreeView

    Friend WithEvents ImageListWorkflow As ImageList


    Private mWorkflowReader As WorkflowReader    'Reader to get process definition (to add workspace and gp operation)
    Private mCurrentWorkflow As WorkflowInfo

    Private mbShowStepState As Boolean
#Region "Public Events"

    'Include event NewStep; in first field the step name is being passed

    'Alternate to AfterStepSelected

    'Show frmHelpStepUIApp for the node 

#End Region

    'Used by Dispose Overload
    Private components As System.ComponentModel.IContainer

    Friend WithEvents KmMenuSkinner1 As KMMenuSkinner
    Friend WithEvents ctxmenuWorkflow As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuNewWorkflow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenWorkflow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveAsWorkflow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveWorkflow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopyWorkflow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPasteWorkflow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRecentWorkflow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAboutTA As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCloseWorkflow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewStep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopyStep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPasteStep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPasteStepChildren As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeleteStep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRenameStep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowToolbar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCloseAllWorkflows As System.Windows.Forms.MenuItem
    Friend WithEvents mnuStyleManager As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSpacer1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSpacer2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSpacer3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSpacer4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSpacer5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSpacer6 As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents mnuShowCheckboxes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSpacer8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSpacer9 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAutoCheck As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSpacer7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSpacer10 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAssociateWorkflow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuResetWorkflow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuResetStep As System.Windows.Forms.MenuItem
    Friend WithEvents ImageListGP As System.Windows.Forms.ImageList
    Friend WithEvents ImageListValidate As System.Windows.Forms.ImageList
    Friend WithEvents tbarTaskAssistant As System.Windows.Forms.ToolStrip
    Friend WithEvents tbtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtnNewStep As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnCopyStep As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnPasteStep As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtnMoveStepLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnMoveStepRight As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnMoveStepUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnMoveStepDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtnPalette As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnuSpacer11 As System.Windows.Forms.MenuItem

End Class
