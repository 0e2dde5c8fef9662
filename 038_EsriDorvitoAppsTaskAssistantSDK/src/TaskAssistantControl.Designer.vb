Imports Esri.Dorvito.Windows.WinForms
Imports Esri.Dorvito.Windows.Component

Partial Public Class TaskAssistant : Inherits Esri.Dorvito.Windows.Controls.BaseControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TaskAssistant))
        Me.ctxmenuWorkflow = New System.Windows.Forms.ContextMenu
        Me.mnuNewWorkflow = New System.Windows.Forms.MenuItem
        Me.mnuOpenWorkflow = New System.Windows.Forms.MenuItem
        Me.mnuCloseWorkflow = New System.Windows.Forms.MenuItem
        Me.mnuCloseAllWorkflows = New System.Windows.Forms.MenuItem
        Me.mnuSpacer1 = New System.Windows.Forms.MenuItem
        Me.mnuSaveAsWorkflow = New System.Windows.Forms.MenuItem
        Me.mnuSaveWorkflow = New System.Windows.Forms.MenuItem
        Me.mnuSpacer2 = New System.Windows.Forms.MenuItem
        Me.mnuCopyWorkflow = New System.Windows.Forms.MenuItem
        Me.mnuPasteWorkflow = New System.Windows.Forms.MenuItem
        Me.mnuSpacer3 = New System.Windows.Forms.MenuItem
        Me.mnuRecentWorkflow = New System.Windows.Forms.MenuItem
        Me.mnuSpacer10 = New System.Windows.Forms.MenuItem
        Me.mnuAssociateWorkflow = New System.Windows.Forms.MenuItem
        Me.mnuSpacer4 = New System.Windows.Forms.MenuItem
        Me.mnuStyleManager = New System.Windows.Forms.MenuItem
        Me.mnuSpacer5 = New System.Windows.Forms.MenuItem
        Me.mnuShowToolbar = New System.Windows.Forms.MenuItem
        Me.mnuSpacer6 = New System.Windows.Forms.MenuItem
        Me.mnuShowCheckboxes = New System.Windows.Forms.MenuItem
        Me.mnuAutoCheck = New System.Windows.Forms.MenuItem
        Me.mnuSpacer11 = New System.Windows.Forms.MenuItem
        Me.mnuResetWorkflow = New System.Windows.Forms.MenuItem
        Me.mnuResetStep = New System.Windows.Forms.MenuItem
        Me.mnuSpacer7 = New System.Windows.Forms.MenuItem
        Me.mnuNewStep = New System.Windows.Forms.MenuItem
        Me.mnuDeleteStep = New System.Windows.Forms.MenuItem
        Me.mnuRenameStep = New System.Windows.Forms.MenuItem
        Me.mnuSpacer8 = New System.Windows.Forms.MenuItem
        Me.mnuCopyStep = New System.Windows.Forms.MenuItem
        Me.mnuPasteStep = New System.Windows.Forms.MenuItem
        Me.mnuPasteStepChildren = New System.Windows.Forms.MenuItem
        Me.mnuSpacer9 = New System.Windows.Forms.MenuItem
        Me.mnuAboutTA = New System.Windows.Forms.MenuItem
        Me.ImageListTA = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.KmMenuSkinner1 = New Esri.Dorvito.Windows.Component.KMMenuSkinner(Me.components)
        Me.ImageListGP = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListValidate = New System.Windows.Forms.ImageList(Me.components)
        Me.tbarTaskAssistant = New System.Windows.Forms.ToolStrip()
        Me.tbtnNew = New System.Windows.Forms.ToolStripButton()
        Me.tbtnOpen = New System.Windows.Forms.ToolStripButton()
        Me.tbtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tbtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.tbtnSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtnNewStep = New System.Windows.Forms.ToolStripButton()
        Me.tbtnCopyStep = New System.Windows.Forms.ToolStripButton()
        Me.tbtnPasteStep = New System.Windows.Forms.ToolStripButton()
        Me.tbtnSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtnMoveStepLeft = New System.Windows.Forms.ToolStripButton()
        Me.tbtnMoveStepRight = New System.Windows.Forms.ToolStripButton()
        Me.tbtnMoveStepUp = New System.Windows.Forms.ToolStripButton()
        Me.tbtnMoveStepDown = New System.Windows.Forms.ToolStripButton()
        Me.tbtnSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtnPalette = New System.Windows.Forms.ToolStripSplitButton()
        Me.tvwsteps = New Esri.Dorvito.Apps.TaskAssistantSDK.MyTreeView()
        Me.ImageListWorkflow = New System.Windows.Forms.ImageList(Me.components)
        Me.tbarTaskAssistant.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctxmenuWorkflow
        '
        Me.ctxmenuWorkflow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewWorkflow, Me.mnuOpenWorkflow, Me.mnuCloseWorkflow, Me.mnuCloseAllWorkflows, Me.mnuSpacer1, Me.mnuSaveAsWorkflow, Me.mnuSaveWorkflow, Me.mnuSpacer2, Me.mnuCopyWorkflow, Me.mnuPasteWorkflow, Me.mnuSpacer3, Me.mnuRecentWorkflow, Me.mnuSpacer10, Me.mnuAssociateWorkflow, Me.mnuSpacer4, Me.mnuStyleManager, Me.mnuSpacer5, Me.mnuShowToolbar, Me.mnuSpacer6, Me.mnuShowCheckboxes, Me.mnuAutoCheck, Me.mnuSpacer11, Me.mnuResetWorkflow, Me.mnuResetStep, Me.mnuSpacer7, Me.mnuNewStep, Me.mnuDeleteStep, Me.mnuRenameStep, Me.mnuSpacer8, Me.mnuCopyStep, Me.mnuPasteStep, Me.mnuPasteStepChildren, Me.mnuSpacer9, Me.mnuAboutTA})
        '
        'mnuNewWorkflow
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuNewWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuNewWorkflow, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuNewWorkflow, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuNewWorkflow, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuNewWorkflow, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuNewWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuNewWorkflow, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuNewWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuNewWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuNewWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuNewWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuNewWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuNewWorkflow, 0)
        Me.mnuNewWorkflow.Index = 0
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuNewWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuNewWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuNewWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuNewWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuNewWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuNewWorkflow, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuNewWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuNewWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuNewWorkflow, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuNewWorkflow, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuNewWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuNewWorkflow.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuNewWorkflow, True)
        resources.ApplyResources(Me.mnuNewWorkflow, "mnuNewWorkflow")
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuNewWorkflow, System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuNewWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuOpenWorkflow
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuOpenWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuOpenWorkflow, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuOpenWorkflow, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuOpenWorkflow, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuOpenWorkflow, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuOpenWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuOpenWorkflow, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuOpenWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuOpenWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuOpenWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuOpenWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuOpenWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuOpenWorkflow, 1)
        Me.mnuOpenWorkflow.Index = 1
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuOpenWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuOpenWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuOpenWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuOpenWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuOpenWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuOpenWorkflow, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuOpenWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuOpenWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuOpenWorkflow, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuOpenWorkflow, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuOpenWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuOpenWorkflow.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuOpenWorkflow, True)
        resources.ApplyResources(Me.mnuOpenWorkflow, "mnuOpenWorkflow")
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuOpenWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuOpenWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuCloseWorkflow
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuCloseWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuCloseWorkflow, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuCloseWorkflow, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuCloseWorkflow, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuCloseWorkflow, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuCloseWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuCloseWorkflow, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuCloseWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuCloseWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuCloseWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuCloseWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuCloseWorkflow, System.Drawing.Color.Black)
        Me.mnuCloseWorkflow.Index = 2
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuCloseWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuCloseWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuCloseWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuCloseWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuCloseWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuCloseWorkflow, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuCloseWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuCloseWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuCloseWorkflow, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuCloseWorkflow, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuCloseWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuCloseWorkflow.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuCloseWorkflow, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuCloseWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuCloseWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuCloseWorkflow, "mnuCloseWorkflow")
        '
        'mnuCloseAllWorkflows
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuCloseAllWorkflows, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuCloseAllWorkflows, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuCloseAllWorkflows, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuCloseAllWorkflows, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuCloseAllWorkflows, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuCloseAllWorkflows, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuCloseAllWorkflows, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuCloseAllWorkflows, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuCloseAllWorkflows, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuCloseAllWorkflows, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuCloseAllWorkflows, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuCloseAllWorkflows, System.Drawing.Color.Black)
        Me.mnuCloseAllWorkflows.Index = 3
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuCloseAllWorkflows, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuCloseAllWorkflows, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuCloseAllWorkflows, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuCloseAllWorkflows, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuCloseAllWorkflows, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuCloseAllWorkflows, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuCloseAllWorkflows, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuCloseAllWorkflows, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuCloseAllWorkflows, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuCloseAllWorkflows, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuCloseAllWorkflows, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuCloseAllWorkflows.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuCloseAllWorkflows, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuCloseAllWorkflows, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuCloseAllWorkflows, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuCloseAllWorkflows, "mnuCloseAllWorkflows")
        '
        'mnuSpacer1
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSpacer1, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSpacer1, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSpacer1, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSpacer1, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSpacer1, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSpacer1, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSpacer1, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSpacer1, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSpacer1, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSpacer1, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSpacer1, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSpacer1, System.Drawing.Color.Black)
        Me.mnuSpacer1.Index = 4
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSpacer1, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSpacer1, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSpacer1, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSpacer1, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSpacer1, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSpacer1, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSpacer1, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSpacer1, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSpacer1, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSpacer1, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSpacer1, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuSpacer1.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSpacer1, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSpacer1, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSpacer1, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSpacer1, "mnuSpacer1")
        '
        'mnuSaveAsWorkflow
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSaveAsWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSaveAsWorkflow, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSaveAsWorkflow, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSaveAsWorkflow, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSaveAsWorkflow, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSaveAsWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSaveAsWorkflow, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSaveAsWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSaveAsWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSaveAsWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSaveAsWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSaveAsWorkflow, System.Drawing.Color.Black)
        Me.mnuSaveAsWorkflow.Index = 5
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSaveAsWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSaveAsWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSaveAsWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSaveAsWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSaveAsWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSaveAsWorkflow, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSaveAsWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSaveAsWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSaveAsWorkflow, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSaveAsWorkflow, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSaveAsWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuSaveAsWorkflow.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSaveAsWorkflow, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSaveAsWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSaveAsWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSaveAsWorkflow, "mnuSaveAsWorkflow")
        '
        'mnuSaveWorkflow
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSaveWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSaveWorkflow, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSaveWorkflow, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSaveWorkflow, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSaveWorkflow, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSaveWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSaveWorkflow, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSaveWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSaveWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSaveWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSaveWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSaveWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuSaveWorkflow, 2)
        Me.mnuSaveWorkflow.Index = 6
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSaveWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSaveWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSaveWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSaveWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSaveWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSaveWorkflow, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSaveWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSaveWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSaveWorkflow, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSaveWorkflow, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSaveWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuSaveWorkflow.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSaveWorkflow, True)
        resources.ApplyResources(Me.mnuSaveWorkflow, "mnuSaveWorkflow")
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSaveWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSaveWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuSpacer2
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSpacer2, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSpacer2, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSpacer2, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSpacer2, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSpacer2, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSpacer2, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSpacer2, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSpacer2, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSpacer2, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSpacer2, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSpacer2, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSpacer2, System.Drawing.Color.Black)
        Me.mnuSpacer2.Index = 7
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSpacer2, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSpacer2, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSpacer2, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSpacer2, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSpacer2, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSpacer2, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSpacer2, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSpacer2, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSpacer2, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSpacer2, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSpacer2, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuSpacer2.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSpacer2, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSpacer2, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSpacer2, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSpacer2, "mnuSpacer2")
        '
        'mnuCopyWorkflow
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuCopyWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuCopyWorkflow, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuCopyWorkflow, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuCopyWorkflow, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuCopyWorkflow, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuCopyWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuCopyWorkflow, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuCopyWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuCopyWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuCopyWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuCopyWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuCopyWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuCopyWorkflow, 3)
        Me.mnuCopyWorkflow.Index = 8
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuCopyWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuCopyWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuCopyWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuCopyWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuCopyWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuCopyWorkflow, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuCopyWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuCopyWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuCopyWorkflow, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuCopyWorkflow, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuCopyWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuCopyWorkflow.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuCopyWorkflow, True)
        resources.ApplyResources(Me.mnuCopyWorkflow, "mnuCopyWorkflow")
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuCopyWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuCopyWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuPasteWorkflow
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuPasteWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuPasteWorkflow, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuPasteWorkflow, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuPasteWorkflow, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuPasteWorkflow, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuPasteWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuPasteWorkflow, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuPasteWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuPasteWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuPasteWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuPasteWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuPasteWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuPasteWorkflow, 4)
        Me.mnuPasteWorkflow.Index = 9
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuPasteWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuPasteWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuPasteWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuPasteWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuPasteWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuPasteWorkflow, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuPasteWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuPasteWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuPasteWorkflow, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuPasteWorkflow, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuPasteWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuPasteWorkflow.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuPasteWorkflow, True)
        resources.ApplyResources(Me.mnuPasteWorkflow, "mnuPasteWorkflow")
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuPasteWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuPasteWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuSpacer3
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSpacer3, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSpacer3, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSpacer3, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSpacer3, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSpacer3, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSpacer3, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSpacer3, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSpacer3, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSpacer3, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSpacer3, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSpacer3, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSpacer3, System.Drawing.Color.Black)
        Me.mnuSpacer3.Index = 10
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSpacer3, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSpacer3, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSpacer3, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSpacer3, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSpacer3, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSpacer3, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSpacer3, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSpacer3, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSpacer3, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSpacer3, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSpacer3, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuSpacer3.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSpacer3, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSpacer3, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSpacer3, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSpacer3, "mnuSpacer3")
        '
        'mnuRecentWorkflow
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuRecentWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuRecentWorkflow, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuRecentWorkflow, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuRecentWorkflow, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuRecentWorkflow, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuRecentWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuRecentWorkflow, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuRecentWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuRecentWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuRecentWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuRecentWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuRecentWorkflow, System.Drawing.Color.Black)
        Me.mnuRecentWorkflow.Index = 11
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuRecentWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuRecentWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuRecentWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuRecentWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuRecentWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuRecentWorkflow, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuRecentWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuRecentWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuRecentWorkflow, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuRecentWorkflow, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuRecentWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuRecentWorkflow.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuRecentWorkflow, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuRecentWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuRecentWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuRecentWorkflow, "mnuRecentWorkflow")
        '
        'mnuSpacer10
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSpacer10, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSpacer10, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSpacer10, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSpacer10, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSpacer10, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSpacer10, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSpacer10, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSpacer10, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSpacer10, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSpacer10, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSpacer10, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSpacer10, System.Drawing.Color.Black)
        Me.mnuSpacer10.Index = 12
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSpacer10, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSpacer10, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSpacer10, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSpacer10, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSpacer10, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSpacer10, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSpacer10, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSpacer10, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSpacer10, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSpacer10, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSpacer10, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuSpacer10.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSpacer10, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSpacer10, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSpacer10, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSpacer10, "mnuSpacer10")
        '
        'mnuAssociateWorkflow
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuAssociateWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuAssociateWorkflow, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuAssociateWorkflow, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuAssociateWorkflow, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuAssociateWorkflow, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuAssociateWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuAssociateWorkflow, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuAssociateWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuAssociateWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuAssociateWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuAssociateWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuAssociateWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuAssociateWorkflow, 5)
        Me.mnuAssociateWorkflow.Index = 13
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuAssociateWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuAssociateWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuAssociateWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuAssociateWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuAssociateWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuAssociateWorkflow, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuAssociateWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuAssociateWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuAssociateWorkflow, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuAssociateWorkflow, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuAssociateWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuAssociateWorkflow.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuAssociateWorkflow, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuAssociateWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuAssociateWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuAssociateWorkflow, "mnuAssociateWorkflow")
        '
        'mnuSpacer4
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSpacer4, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSpacer4, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSpacer4, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSpacer4, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSpacer4, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSpacer4, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSpacer4, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSpacer4, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSpacer4, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSpacer4, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSpacer4, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSpacer4, System.Drawing.Color.Black)
        Me.mnuSpacer4.Index = 14
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSpacer4, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSpacer4, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSpacer4, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSpacer4, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSpacer4, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSpacer4, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSpacer4, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSpacer4, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSpacer4, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSpacer4, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSpacer4, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuSpacer4.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSpacer4, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSpacer4, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSpacer4, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSpacer4, "mnuSpacer4")
        '
        'mnuStyleManager
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuStyleManager, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuStyleManager, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuStyleManager, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuStyleManager, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuStyleManager, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuStyleManager, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuStyleManager, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuStyleManager, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuStyleManager, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuStyleManager, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuStyleManager, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuStyleManager, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuStyleManager, 6)
        Me.mnuStyleManager.Index = 15
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuStyleManager, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuStyleManager, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuStyleManager, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuStyleManager, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuStyleManager, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuStyleManager, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuStyleManager, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuStyleManager, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuStyleManager, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuStyleManager, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuStyleManager, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuStyleManager.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuStyleManager, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuStyleManager, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuStyleManager, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuStyleManager, "mnuStyleManager")
        '
        'mnuSpacer5
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSpacer5, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSpacer5, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSpacer5, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSpacer5, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSpacer5, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSpacer5, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSpacer5, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSpacer5, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSpacer5, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSpacer5, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSpacer5, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSpacer5, System.Drawing.Color.Black)
        Me.mnuSpacer5.Index = 16
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSpacer5, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSpacer5, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSpacer5, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSpacer5, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSpacer5, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSpacer5, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSpacer5, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSpacer5, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSpacer5, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSpacer5, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSpacer5, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuSpacer5.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSpacer5, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSpacer5, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSpacer5, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSpacer5, "mnuSpacer5")
        '
        'mnuShowToolbar
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuShowToolbar, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuShowToolbar, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuShowToolbar, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuShowToolbar, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuShowToolbar, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuShowToolbar, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuShowToolbar, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuShowToolbar, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuShowToolbar, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuShowToolbar, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuShowToolbar, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuShowToolbar, System.Drawing.Color.Black)
        Me.mnuShowToolbar.Index = 17
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuShowToolbar, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuShowToolbar, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuShowToolbar, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuShowToolbar, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuShowToolbar, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuShowToolbar, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuShowToolbar, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuShowToolbar, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuShowToolbar, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuShowToolbar, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuShowToolbar, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuShowToolbar.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuShowToolbar, True)
        resources.ApplyResources(Me.mnuShowToolbar, "mnuShowToolbar")
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuShowToolbar, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuShowToolbar, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuSpacer6
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSpacer6, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSpacer6, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSpacer6, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSpacer6, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSpacer6, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSpacer6, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSpacer6, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSpacer6, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSpacer6, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSpacer6, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSpacer6, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSpacer6, System.Drawing.Color.Black)
        Me.mnuSpacer6.Index = 18
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSpacer6, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSpacer6, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSpacer6, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSpacer6, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSpacer6, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSpacer6, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSpacer6, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSpacer6, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSpacer6, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSpacer6, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSpacer6, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuSpacer6.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSpacer6, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSpacer6, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSpacer6, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSpacer6, "mnuSpacer6")
        '
        'mnuShowCheckboxes
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuShowCheckboxes, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuShowCheckboxes, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuShowCheckboxes, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuShowCheckboxes, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuShowCheckboxes, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuShowCheckboxes, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuShowCheckboxes, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuShowCheckboxes, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuShowCheckboxes, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuShowCheckboxes, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuShowCheckboxes, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuShowCheckboxes, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuShowCheckboxes, 7)
        Me.mnuShowCheckboxes.Index = 19
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuShowCheckboxes, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuShowCheckboxes, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuShowCheckboxes, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuShowCheckboxes, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuShowCheckboxes, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuShowCheckboxes, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuShowCheckboxes, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuShowCheckboxes, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuShowCheckboxes, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuShowCheckboxes, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuShowCheckboxes, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuShowCheckboxes.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuShowCheckboxes, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuShowCheckboxes, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuShowCheckboxes, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuShowCheckboxes, "mnuShowCheckboxes")
        '
        'mnuAutoCheck
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuAutoCheck, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuAutoCheck, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuAutoCheck, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuAutoCheck, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuAutoCheck, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuAutoCheck, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuAutoCheck, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuAutoCheck, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuAutoCheck, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuAutoCheck, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuAutoCheck, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuAutoCheck, System.Drawing.Color.Black)
        Me.mnuAutoCheck.Index = 20
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuAutoCheck, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuAutoCheck, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuAutoCheck, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuAutoCheck, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuAutoCheck, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuAutoCheck, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuAutoCheck, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuAutoCheck, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuAutoCheck, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuAutoCheck, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuAutoCheck, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuAutoCheck.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuAutoCheck, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuAutoCheck, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuAutoCheck, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuAutoCheck, "mnuAutoCheck")
        '
        'mnuSpacer11
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSpacer11, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSpacer11, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSpacer11, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSpacer11, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSpacer11, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSpacer11, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSpacer11, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSpacer11, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSpacer11, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSpacer11, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSpacer11, New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSpacer11, System.Drawing.Color.Black)
        Me.mnuSpacer11.Index = 21
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSpacer11, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSpacer11, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSpacer11, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSpacer11, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSpacer11, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSpacer11, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSpacer11, New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSpacer11, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSpacer11, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSpacer11, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSpacer11, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuSpacer11.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSpacer11, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSpacer11, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSpacer11, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSpacer11, "mnuSpacer11")
        '
        'mnuResetWorkflow
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuResetWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuResetWorkflow, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuResetWorkflow, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuResetWorkflow, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuResetWorkflow, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuResetWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuResetWorkflow, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuResetWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuResetWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuResetWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuResetWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuResetWorkflow, System.Drawing.Color.Black)
        Me.mnuResetWorkflow.Index = 22
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuResetWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuResetWorkflow, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuResetWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuResetWorkflow, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuResetWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuResetWorkflow, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuResetWorkflow, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuResetWorkflow, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuResetWorkflow, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuResetWorkflow, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuResetWorkflow, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuResetWorkflow.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuResetWorkflow, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuResetWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuResetWorkflow, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuResetWorkflow, "mnuResetWorkflow")
        '
        'mnuResetStep
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuResetStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuResetStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuResetStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuResetStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuResetStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuResetStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuResetStep, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuResetStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuResetStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuResetStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuResetStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuResetStep, System.Drawing.Color.Black)
        Me.mnuResetStep.Index = 23
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuResetStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuResetStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuResetStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuResetStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuResetStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuResetStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuResetStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuResetStep, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuResetStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuResetStep, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuResetStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuResetStep.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuResetStep, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuResetStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuResetStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuResetStep, "mnuResetStep")
        '
        'mnuSpacer7
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSpacer7, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSpacer7, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSpacer7, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSpacer7, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSpacer7, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSpacer7, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSpacer7, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSpacer7, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSpacer7, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSpacer7, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSpacer7, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSpacer7, System.Drawing.Color.Black)
        Me.mnuSpacer7.Index = 24
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSpacer7, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSpacer7, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSpacer7, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSpacer7, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSpacer7, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSpacer7, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSpacer7, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSpacer7, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSpacer7, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSpacer7, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSpacer7, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuSpacer7.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSpacer7, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSpacer7, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSpacer7, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSpacer7, "mnuSpacer7")
        '
        'mnuNewStep
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuNewStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuNewStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuNewStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuNewStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuNewStep, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuNewStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuNewStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuNewStep, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuNewStep, 8)
        Me.mnuNewStep.Index = 25
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuNewStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuNewStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuNewStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuNewStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuNewStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuNewStep, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuNewStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuNewStep, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuNewStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuNewStep.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuNewStep, True)
        resources.ApplyResources(Me.mnuNewStep, "mnuNewStep")
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuNewStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuNewStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuDeleteStep
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuDeleteStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuDeleteStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuDeleteStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuDeleteStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuDeleteStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuDeleteStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuDeleteStep, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuDeleteStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuDeleteStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuDeleteStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuDeleteStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuDeleteStep, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuDeleteStep, 9)
        Me.mnuDeleteStep.Index = 26
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuDeleteStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuDeleteStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuDeleteStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuDeleteStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuDeleteStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuDeleteStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuDeleteStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuDeleteStep, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuDeleteStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuDeleteStep, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuDeleteStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuDeleteStep.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuDeleteStep, True)
        resources.ApplyResources(Me.mnuDeleteStep, "mnuDeleteStep")
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuDeleteStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuDeleteStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuRenameStep
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuRenameStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuRenameStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuRenameStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuRenameStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuRenameStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuRenameStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuRenameStep, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuRenameStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuRenameStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuRenameStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuRenameStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuRenameStep, System.Drawing.Color.Black)
        Me.mnuRenameStep.Index = 27
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuRenameStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuRenameStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuRenameStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuRenameStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuRenameStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuRenameStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuRenameStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuRenameStep, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuRenameStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuRenameStep, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuRenameStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuRenameStep.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuRenameStep, True)
        resources.ApplyResources(Me.mnuRenameStep, "mnuRenameStep")
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuRenameStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuRenameStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuSpacer8
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSpacer8, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSpacer8, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSpacer8, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSpacer8, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSpacer8, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSpacer8, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSpacer8, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSpacer8, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSpacer8, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSpacer8, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSpacer8, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSpacer8, System.Drawing.Color.Black)
        Me.mnuSpacer8.Index = 28
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSpacer8, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSpacer8, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSpacer8, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSpacer8, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSpacer8, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSpacer8, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSpacer8, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSpacer8, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSpacer8, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSpacer8, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSpacer8, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuSpacer8.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSpacer8, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSpacer8, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSpacer8, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSpacer8, "mnuSpacer8")
        '
        'mnuCopyStep
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuCopyStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuCopyStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuCopyStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuCopyStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuCopyStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuCopyStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuCopyStep, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuCopyStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuCopyStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuCopyStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuCopyStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuCopyStep, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuCopyStep, 10)
        Me.mnuCopyStep.Index = 29
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuCopyStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuCopyStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuCopyStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuCopyStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuCopyStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuCopyStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuCopyStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuCopyStep, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuCopyStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuCopyStep, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuCopyStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuCopyStep.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuCopyStep, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuCopyStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuCopyStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuCopyStep, "mnuCopyStep")
        '
        'mnuPasteStep
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuPasteStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuPasteStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuPasteStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuPasteStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuPasteStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuPasteStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuPasteStep, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuPasteStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuPasteStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuPasteStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuPasteStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuPasteStep, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuPasteStep, 11)
        Me.mnuPasteStep.Index = 30
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuPasteStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuPasteStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuPasteStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuPasteStep, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuPasteStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuPasteStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuPasteStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuPasteStep, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuPasteStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuPasteStep, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuPasteStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuPasteStep.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuPasteStep, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuPasteStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuPasteStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuPasteStep, "mnuPasteStep")
        '
        'mnuPasteStepChildren
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuPasteStepChildren, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuPasteStepChildren, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuPasteStepChildren, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuPasteStepChildren, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuPasteStepChildren, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuPasteStepChildren, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuPasteStepChildren, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuPasteStepChildren, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuPasteStepChildren, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuPasteStepChildren, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuPasteStepChildren, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuPasteStepChildren, System.Drawing.Color.Black)
        Me.mnuPasteStepChildren.Index = 31
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuPasteStepChildren, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuPasteStepChildren, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuPasteStepChildren, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuPasteStepChildren, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuPasteStepChildren, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuPasteStepChildren, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuPasteStepChildren, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuPasteStepChildren, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuPasteStepChildren, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuPasteStepChildren, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuPasteStepChildren, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuPasteStepChildren.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuPasteStepChildren, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuPasteStepChildren, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuPasteStepChildren, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuPasteStepChildren, "mnuPasteStepChildren")
        '
        'mnuSpacer9
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSpacer9, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSpacer9, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSpacer9, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSpacer9, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSpacer9, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSpacer9, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSpacer9, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSpacer9, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSpacer9, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSpacer9, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSpacer9, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSpacer9, System.Drawing.Color.Black)
        Me.mnuSpacer9.Index = 32
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSpacer9, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSpacer9, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSpacer9, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSpacer9, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSpacer9, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSpacer9, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSpacer9, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSpacer9, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSpacer9, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSpacer9, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSpacer9, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuSpacer9.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSpacer9, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSpacer9, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSpacer9, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSpacer9, "mnuSpacer9")
        '
        'mnuAboutTA
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuAboutTA, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuAboutTA, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuAboutTA, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuAboutTA, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuAboutTA, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuAboutTA, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuAboutTA, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuAboutTA, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuAboutTA, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuAboutTA, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuAboutTA, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuAboutTA, System.Drawing.Color.Black)
        Me.mnuAboutTA.Index = 33
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuAboutTA, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuAboutTA, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuAboutTA, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuAboutTA, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuAboutTA, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuAboutTA, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuAboutTA, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuAboutTA, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuAboutTA, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuAboutTA, Me.ImageListTA)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuAboutTA, Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM)
        Me.mnuAboutTA.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuAboutTA, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuAboutTA, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuAboutTA, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuAboutTA, "mnuAboutTA")
        '
        'ImageListTA
        '
        Me.ImageListTA.ImageStream = CType(resources.GetObject("ImageListTA.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListTA.TransparentColor = System.Drawing.Color.Magenta
        Me.ImageListTA.Images.SetKeyName(0, "WorkflowFileNew16.png")
        Me.ImageListTA.Images.SetKeyName(1, "GenericOpen16.png")
        Me.ImageListTA.Images.SetKeyName(2, "GenericSave16.png")
        Me.ImageListTA.Images.SetKeyName(3, "WorkflowFile_Copy16.png")
        Me.ImageListTA.Images.SetKeyName(4, "WorkflowFile_Paste16.png")
        Me.ImageListTA.Images.SetKeyName(5, "WorkflowFileAssociated.png")
        Me.ImageListTA.Images.SetKeyName(6, "StyleManager16.png")
        Me.ImageListTA.Images.SetKeyName(7, "ShowCheckboxes16.png")
        Me.ImageListTA.Images.SetKeyName(8, "NewStep16.png")
        Me.ImageListTA.Images.SetKeyName(9, "DeleteStep16.png")
        Me.ImageListTA.Images.SetKeyName(10, "CopyStep16.png")
        Me.ImageListTA.Images.SetKeyName(11, "PasteStep16.png")
        Me.ImageListTA.Images.SetKeyName(12, "PromoteStep16.png")
        Me.ImageListTA.Images.SetKeyName(13, "DemoteStep16.png")
        Me.ImageListTA.Images.SetKeyName(14, "StepUp16.png")
        Me.ImageListTA.Images.SetKeyName(15, "StepDown16.png")
        Me.ImageListTA.Images.SetKeyName(16, "Root16.png")
        Me.ImageListTA.Images.SetKeyName(17, "RootOpen16.png")
        Me.ImageListTA.Images.SetKeyName(18, "Parent16.png")
        Me.ImageListTA.Images.SetKeyName(19, "ParentOpen16.png")
        Me.ImageListTA.Images.SetKeyName(20, "ParentSelected16.png")
        Me.ImageListTA.Images.SetKeyName(21, "Task16.png")
        Me.ImageListTA.Images.SetKeyName(22, "TaskSelected16.png")
        Me.ImageListTA.Images.SetKeyName(23, "Help16.png")
        Me.ImageListTA.Images.SetKeyName(24, "Mandatory16.png")
        Me.ImageListTA.Images.SetKeyName(25, "Warning16.png")
        Me.ImageListTA.Images.SetKeyName(26, "Information16.png")
        Me.ImageListTA.Images.SetKeyName(27, "GenericPrint16.png")
        Me.ImageListTA.Images.SetKeyName(28, "EmptyButton.png")
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'KmMenuSkinner1
        '
        Me.KmMenuSkinner1.IconStyle = Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat
        Me.KmMenuSkinner1.ImageList = Me.ImageListTA
        Me.KmMenuSkinner1.MenuBarColor = System.Drawing.Color.LightSeaGreen
        Me.KmMenuSkinner1.MenuBarItemShadowColor = System.Drawing.SystemColors.GrayText
        Me.KmMenuSkinner1.SelectMenuBarItemFillStyle = Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid
        Me.KmMenuSkinner1.SelectMenuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.KM_MBM
        '
        'ImageListGP
        '
        Me.ImageListGP.ImageStream = CType(resources.GetObject("ImageListGP.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListGP.TransparentColor = System.Drawing.Color.Magenta
        Me.ImageListGP.Images.SetKeyName(0, "GeoprocessingTool16.png")
        Me.ImageListGP.Images.SetKeyName(1, "GeoprocessingModel16.png")
        Me.ImageListGP.Images.SetKeyName(2, "GeoprocessingScript16.png")
        '
        'ImageListValidate
        '
        Me.ImageListValidate.ImageStream = CType(resources.GetObject("ImageListValidate.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListValidate.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListValidate.Images.SetKeyName(0, "Error_4x16.png")
        Me.ImageListValidate.Images.SetKeyName(1, "Warning_4x16.png")
        '
        'tbarTaskAssistant
        '
        Me.tbarTaskAssistant.AllowMerge = False
        Me.tbarTaskAssistant.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbarTaskAssistant.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbtnNew, Me.tbtnOpen, Me.tbtnSave, Me.tbtnPrint, Me.tbtnSep1, Me.tbtnNewStep, Me.tbtnCopyStep, Me.tbtnPasteStep, Me.tbtnSep3, Me.tbtnMoveStepLeft, Me.tbtnMoveStepRight, Me.tbtnMoveStepUp, Me.tbtnMoveStepDown, Me.tbtnSep4, Me.tbtnPalette})
        resources.ApplyResources(Me.tbarTaskAssistant, "tbarTaskAssistant")
        Me.tbarTaskAssistant.Name = "tbarTaskAssistant"
        Me.tbarTaskAssistant.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tbtnNew
        '
        Me.tbtnNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnNew, "tbtnNew")
        Me.tbtnNew.Name = "tbtnNew"
        '
        'tbtnOpen
        '
        Me.tbtnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnOpen, "tbtnOpen")
        Me.tbtnOpen.Name = "tbtnOpen"
        '
        'tbtnSave
        '
        Me.tbtnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnSave, "tbtnSave")
        Me.tbtnSave.Name = "tbtnSave"
        '
        'tbtnPrint
        '
        Me.tbtnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnPrint, "tbtnPrint")
        Me.tbtnPrint.Name = "tbtnPrint"
        '
        'tbtnSep1
        '
        Me.tbtnSep1.Name = "tbtnSep1"
        resources.ApplyResources(Me.tbtnSep1, "tbtnSep1")
        '
        'tbtnNewStep
        '
        Me.tbtnNewStep.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnNewStep, "tbtnNewStep")
        Me.tbtnNewStep.Name = "tbtnNewStep"
        '
        'tbtnCopyStep
        '
        Me.tbtnCopyStep.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnCopyStep, "tbtnCopyStep")
        Me.tbtnCopyStep.Name = "tbtnCopyStep"
        '
        'tbtnPasteStep
        '
        Me.tbtnPasteStep.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnPasteStep, "tbtnPasteStep")
        Me.tbtnPasteStep.Name = "tbtnPasteStep"
        '
        'tbtnSep3
        '
        Me.tbtnSep3.Name = "tbtnSep3"
        resources.ApplyResources(Me.tbtnSep3, "tbtnSep3")
        '
        'tbtnMoveStepLeft
        '
        Me.tbtnMoveStepLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnMoveStepLeft, "tbtnMoveStepLeft")
        Me.tbtnMoveStepLeft.Name = "tbtnMoveStepLeft"
        '
        'tbtnMoveStepRight
        '
        Me.tbtnMoveStepRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnMoveStepRight, "tbtnMoveStepRight")
        Me.tbtnMoveStepRight.Name = "tbtnMoveStepRight"
        '
        'tbtnMoveStepUp
        '
        Me.tbtnMoveStepUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnMoveStepUp, "tbtnMoveStepUp")
        Me.tbtnMoveStepUp.Name = "tbtnMoveStepUp"
        '
        'tbtnMoveStepDown
        '
        Me.tbtnMoveStepDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnMoveStepDown, "tbtnMoveStepDown")
        Me.tbtnMoveStepDown.Name = "tbtnMoveStepDown"
        '
        'tbtnSep4
        '
        Me.tbtnSep4.Name = "tbtnSep4"
        resources.ApplyResources(Me.tbtnSep4, "tbtnSep4")
        '
        'tbtnPalette
        '
        Me.tbtnPalette.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnPalette, "tbtnPalette")
        Me.tbtnPalette.Name = "tbtnPalette"
        '
        'tvwsteps
        '
        Me.tvwsteps.ContextMenu = Me.ctxmenuWorkflow
        resources.ApplyResources(Me.tvwsteps, "tvwsteps")
        Me.tvwsteps.Name = "tvwsteps"
        '
        'ImageListWorkflow
        '
        Me.ImageListWorkflow.ImageStream = CType(resources.GetObject("ImageListWorkflow.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListWorkflow.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListWorkflow.Images.SetKeyName(0, "Arrow_4x16.png")
        '
        'TaskAssistant
        '
        Me.Controls.Add(Me.tvwsteps)
        Me.Controls.Add(Me.tbarTaskAssistant)
        Me.Name = "TaskAssistant"
        resources.ApplyResources(Me, "$this")
        Me.tbarTaskAssistant.ResumeLayout(False)
        Me.tbarTaskAssistant.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
