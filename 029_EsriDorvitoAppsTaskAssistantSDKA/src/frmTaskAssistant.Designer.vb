Partial Class frmTaskAssistant

    Friend WithEvents pnlStatusbar As System.Windows.Forms.Panel
    Friend WithEvents lblWorkflow As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tbarDesigner As System.Windows.Forms.ToolStrip
    Friend WithEvents tbtnLogHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnLockStep As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnEvaluate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtnEnforceOrder As System.Windows.Forms.ToolStripButton
    Friend WithEvents StepPropertyGrid2 As Apps.TaskAssistantSDK.StepPropertyGrid

    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkCloseWorkflow As System.Windows.Forms.CheckBox
    Friend WithEvents TaskAssistant1 As TaskAssistantSDK.TaskAssistant
    Friend WithEvents tabTaskAssistant As System.Windows.Forms.TabControl
    Friend WithEvents tabHelp As System.Windows.Forms.TabPage
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents tabHistory As System.Windows.Forms.TabPage
    Friend WithEvents lvwHistory As System.Windows.Forms.ListView
    Friend WithEvents ctxHistory As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuClearHistory As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveHistory As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditNotes As System.Windows.Forms.MenuItem
    Friend WithEvents KmMenuSkinner1 As Esri.Dorvito.Windows.Component.KMMenuSkinner
    Friend WithEvents tabDesigner As System.Windows.Forms.TabPage
    Friend WithEvents tabProperties As System.Windows.Forms.TabPage
    Friend WithEvents grpProperties As System.Windows.Forms.GroupBox
    Friend WithEvents chkExecuteStep As System.Windows.Forms.CheckBox
    Friend WithEvents ImageListDetails As System.Windows.Forms.ImageList
    Friend WithEvents StepInfoExecute1 As StepInfoExecute
    Friend WithEvents mnuLoadHistory As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents sbarTaskAssistant As System.Windows.Forms.StatusBar
    Friend WithEvents grpConfig As System.Windows.Forms.GroupBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents chkRefreshOnlyMxd As System.Windows.Forms.CheckBox
    Friend WithEvents chkAppendMxd As System.Windows.Forms.CheckBox
    Friend WithEvents ctxHelp As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuHelpPopup As System.Windows.Forms.MenuItem
    Friend WithEvents BaseSplitContainer1 As Esri.Dorvito.Windows.Controls.BaseSplitContainer
    Friend WithEvents chkTooltips As System.Windows.Forms.CheckBox
    Friend WithEvents tabOther As System.Windows.Forms.TabPage
    Friend WithEvents grpSearchOptions As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSearch As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOptionTwo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOptionOne As System.Windows.Forms.ComboBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents lblOption2 As System.Windows.Forms.Label
    Friend WithEvents lblOption1 As System.Windows.Forms.Label

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        CleanUp()
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTaskAssistant))
        Me.tabTaskAssistant = New System.Windows.Forms.TabControl
        Me.tabHelp = New System.Windows.Forms.TabPage
        Me.txtHelp = New System.Windows.Forms.RichTextBox
        Me.ctxHelp = New System.Windows.Forms.ContextMenu
        Me.mnuHelpPopup = New System.Windows.Forms.MenuItem
        Me.tabHistory = New System.Windows.Forms.TabPage
        Me.lvwHistory = New System.Windows.Forms.ListView
        Me.ctxHistory = New System.Windows.Forms.ContextMenu
        Me.mnuClearHistory = New System.Windows.Forms.MenuItem
        Me.mnuSaveHistory = New System.Windows.Forms.MenuItem
        Me.mnuLoadHistory = New System.Windows.Forms.MenuItem
        Me.mnuEditNotes = New System.Windows.Forms.MenuItem
        Me.tabDesigner = New System.Windows.Forms.TabPage
        Me.StepPropertyGrid2 = New Esri.Dorvito.Apps.TaskAssistantSDK.StepPropertyGrid
        Me.tbarDesigner = New System.Windows.Forms.ToolStrip
        Me.tbtnLogHistory = New System.Windows.Forms.ToolStripButton
        Me.tbtnLockStep = New System.Windows.Forms.ToolStripButton
        Me.tbtnEvaluate = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tbtnEnforceOrder = New System.Windows.Forms.ToolStripButton
        Me.tabProperties = New System.Windows.Forms.TabPage
        Me.grpProperties = New System.Windows.Forms.GroupBox
        Me.chkTooltips = New System.Windows.Forms.CheckBox
        Me.chkCloseWorkflow = New System.Windows.Forms.CheckBox
        Me.grpConfig = New System.Windows.Forms.GroupBox
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.chkRefreshOnlyMxd = New System.Windows.Forms.CheckBox
        Me.chkAppendMxd = New System.Windows.Forms.CheckBox
        Me.chkExecuteStep = New System.Windows.Forms.CheckBox
        Me.tabOther = New System.Windows.Forms.TabPage
        Me.grpSearchOptions = New System.Windows.Forms.GroupBox
        Me.cmbSearch = New System.Windows.Forms.ComboBox
        Me.cmbOptionTwo = New System.Windows.Forms.ComboBox
        Me.cmbOptionOne = New System.Windows.Forms.ComboBox
        Me.lblSearch = New System.Windows.Forms.Label
        Me.lblOption2 = New System.Windows.Forms.Label
        Me.lblOption1 = New System.Windows.Forms.Label
        Me.ImageListDetails = New System.Windows.Forms.ImageList(Me.components)
        Me.KmMenuSkinner1 = New Esri.Dorvito.Windows.Component.KMMenuSkinner(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.sbarTaskAssistant = New System.Windows.Forms.StatusBar
        Me.TaskAssistant1 = New TaskAssistantSDK.TaskAssistant
        Me.BaseSplitContainer1 = New Esri.Dorvito.Windows.Controls.BaseSplitContainer
        Me.pnlStatusbar = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblWorkflow = New System.Windows.Forms.Label
        Me.tabTaskAssistant.SuspendLayout()
        Me.tabHelp.SuspendLayout()
        Me.tabHistory.SuspendLayout()
        Me.tabDesigner.SuspendLayout()
        Me.tbarDesigner.SuspendLayout()
        Me.tabProperties.SuspendLayout()
        Me.grpProperties.SuspendLayout()
        Me.grpConfig.SuspendLayout()
        Me.tabOther.SuspendLayout()
        Me.grpSearchOptions.SuspendLayout()
        Me.BaseSplitContainer1.Panel1.SuspendLayout()
        Me.BaseSplitContainer1.Panel2.SuspendLayout()
        Me.BaseSplitContainer1.SuspendLayout()
        Me.pnlStatusbar.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabTaskAssistant
        '
        Me.tabTaskAssistant.Controls.Add(Me.tabHelp)
        Me.tabTaskAssistant.Controls.Add(Me.tabHistory)
        Me.tabTaskAssistant.Controls.Add(Me.tabDesigner)
        Me.tabTaskAssistant.Controls.Add(Me.tabProperties)
        Me.tabTaskAssistant.Controls.Add(Me.tabOther)
        resources.ApplyResources(Me.tabTaskAssistant, "tabTaskAssistant")
        Me.tabTaskAssistant.ImageList = Me.ImageListDetails
        Me.tabTaskAssistant.Name = "tabTaskAssistant"
        Me.tabTaskAssistant.SelectedIndex = 0
        '
        'tabHelp
        '
        resources.ApplyResources(Me.tabHelp, "tabHelp")
        Me.tabHelp.Controls.Add(Me.txtHelp)
        Me.tabHelp.Name = "tabHelp"
        Me.tabHelp.UseVisualStyleBackColor = True
        '
        'txtHelp
        '
        Me.txtHelp.ContextMenu = Me.ctxHelp
        resources.ApplyResources(Me.txtHelp, "txtHelp")
        Me.txtHelp.Name = "txtHelp"
        '
        'ctxHelp
        '
        Me.ctxHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpPopup})
        '
        'mnuHelpPopup
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuHelpPopup, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuHelpPopup, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuHelpPopup, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.FillImage)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuHelpPopup, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuHelpPopup, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuHelpPopup, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuHelpPopup, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuHelpPopup, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuHelpPopup, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuHelpPopup, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuHelpPopup, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuHelpPopup, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuHelpPopup, 0)
        Me.mnuHelpPopup.Index = 0
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuHelpPopup, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuHelpPopup, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuHelpPopup, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuHelpPopup, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuHelpPopup, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.GradientFill)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuHelpPopup, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuHelpPopup, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuHelpPopup, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuHelpPopup, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuHelpPopup, Me.ImageListDetails)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuHelpPopup, Esri.Dorvito.Windows.Component.Globals.MenuStyles.OfficeXP)
        Me.mnuHelpPopup.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuHelpPopup, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuHelpPopup, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuHelpPopup, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuHelpPopup, "mnuHelpPopup")
        '
        'tabHistory
        '
        resources.ApplyResources(Me.tabHistory, "tabHistory")
        Me.tabHistory.Controls.Add(Me.lvwHistory)
        Me.tabHistory.Name = "tabHistory"
        Me.tabHistory.UseVisualStyleBackColor = True
        '
        'lvwHistory
        '
        Me.lvwHistory.ContextMenu = Me.ctxHistory
        resources.ApplyResources(Me.lvwHistory, "lvwHistory")
        Me.lvwHistory.Name = "lvwHistory"
        Me.lvwHistory.UseCompatibleStateImageBehavior = False
        '
        'ctxHistory
        '
        Me.ctxHistory.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuClearHistory, Me.mnuSaveHistory, Me.mnuLoadHistory, Me.mnuEditNotes})
        '
        'mnuClearHistory
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuClearHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuClearHistory, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuClearHistory, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.FillImage)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuClearHistory, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuClearHistory, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuClearHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuClearHistory, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuClearHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuClearHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuClearHistory, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuClearHistory, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuClearHistory, System.Drawing.Color.Black)
        Me.mnuClearHistory.Index = 0
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuClearHistory, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuClearHistory, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuClearHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuClearHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuClearHistory, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.GradientFill)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuClearHistory, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuClearHistory, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuClearHistory, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuClearHistory, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuClearHistory, Me.ImageListDetails)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuClearHistory, Esri.Dorvito.Windows.Component.Globals.MenuStyles.OfficeXP)
        Me.mnuClearHistory.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuClearHistory, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuClearHistory, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuClearHistory, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuClearHistory, "mnuClearHistory")
        '
        'mnuSaveHistory
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuSaveHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuSaveHistory, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuSaveHistory, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.FillImage)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuSaveHistory, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuSaveHistory, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuSaveHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuSaveHistory, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuSaveHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuSaveHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuSaveHistory, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuSaveHistory, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuSaveHistory, System.Drawing.Color.Black)
        Me.mnuSaveHistory.Index = 1
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuSaveHistory, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuSaveHistory, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuSaveHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuSaveHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuSaveHistory, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.GradientFill)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuSaveHistory, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuSaveHistory, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuSaveHistory, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuSaveHistory, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuSaveHistory, Me.ImageListDetails)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuSaveHistory, Esri.Dorvito.Windows.Component.Globals.MenuStyles.OfficeXP)
        Me.mnuSaveHistory.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuSaveHistory, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuSaveHistory, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuSaveHistory, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSaveHistory, "mnuSaveHistory")
        '
        'mnuLoadHistory
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuLoadHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuLoadHistory, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuLoadHistory, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.FillImage)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuLoadHistory, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuLoadHistory, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuLoadHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuLoadHistory, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuLoadHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuLoadHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuLoadHistory, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuLoadHistory, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuLoadHistory, System.Drawing.Color.Black)
        Me.mnuLoadHistory.Index = 2
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuLoadHistory, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuLoadHistory, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuLoadHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuLoadHistory, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuLoadHistory, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.GradientFill)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuLoadHistory, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuLoadHistory, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuLoadHistory, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuLoadHistory, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuLoadHistory, Me.ImageListDetails)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuLoadHistory, Esri.Dorvito.Windows.Component.Globals.MenuStyles.OfficeXP)
        Me.mnuLoadHistory.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuLoadHistory, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuLoadHistory, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuLoadHistory, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuLoadHistory, "mnuLoadHistory")
        '
        'mnuEditNotes
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuEditNotes, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuEditNotes, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuEditNotes, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.FillImage)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuEditNotes, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuEditNotes, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuEditNotes, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuEditNotes, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuEditNotes, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuEditNotes, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuEditNotes, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuEditNotes, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuEditNotes, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuEditNotes, 4)
        Me.mnuEditNotes.Index = 3
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuEditNotes, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuEditNotes, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuEditNotes, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuEditNotes, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuEditNotes, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.GradientFill)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuEditNotes, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuEditNotes, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuEditNotes, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuEditNotes, Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuEditNotes, Me.ImageListDetails)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuEditNotes, Esri.Dorvito.Windows.Component.Globals.MenuStyles.OfficeXP)
        Me.mnuEditNotes.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuEditNotes, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuEditNotes, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuEditNotes, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuEditNotes, "mnuEditNotes")
        '
        'tabDesigner
        '
        resources.ApplyResources(Me.tabDesigner, "tabDesigner")
        Me.tabDesigner.Controls.Add(Me.StepPropertyGrid2)
        Me.tabDesigner.Controls.Add(Me.tbarDesigner)
        Me.tabDesigner.Name = "tabDesigner"
        Me.tabDesigner.UseVisualStyleBackColor = True
        '
        'StepPropertyGrid2
        '
        resources.ApplyResources(Me.StepPropertyGrid2, "StepPropertyGrid2")
        Me.StepPropertyGrid2.HandleShortCutKeysManually = False
        Me.StepPropertyGrid2.LogEvents = False
        Me.StepPropertyGrid2.Name = "StepPropertyGrid2"
        Me.StepPropertyGrid2.RunningInArcmap = False
        Me.StepPropertyGrid2.SelectedStep = Nothing
        Me.StepPropertyGrid2.ToolbarVisible = False
        '
        'tbarDesigner
        '
        Me.tbarDesigner.AllowMerge = False
        Me.tbarDesigner.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbarDesigner.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbtnLogHistory, Me.tbtnLockStep, Me.tbtnEvaluate, Me.ToolStripSeparator1, Me.tbtnEnforceOrder})
        resources.ApplyResources(Me.tbarDesigner, "tbarDesigner")
        Me.tbarDesigner.Name = "tbarDesigner"
        Me.tbarDesigner.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tbtnLogHistory
        '
        Me.tbtnLogHistory.Checked = True
        Me.tbtnLogHistory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tbtnLogHistory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnLogHistory, "tbtnLogHistory")
        Me.tbtnLogHistory.Name = "tbtnLogHistory"
        '
        'tbtnLockStep
        '
        Me.tbtnLockStep.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnLockStep, "tbtnLockStep")
        Me.tbtnLockStep.Name = "tbtnLockStep"
        '
        'tbtnEvaluate
        '
        Me.tbtnEvaluate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnEvaluate, "tbtnEvaluate")
        Me.tbtnEvaluate.Name = "tbtnEvaluate"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tbtnEnforceOrder
        '
        Me.tbtnEnforceOrder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnEnforceOrder, "tbtnEnforceOrder")
        Me.tbtnEnforceOrder.Name = "tbtnEnforceOrder"
        '
        'tabProperties
        '
        resources.ApplyResources(Me.tabProperties, "tabProperties")
        Me.tabProperties.Controls.Add(Me.grpProperties)
        Me.tabProperties.Name = "tabProperties"
        Me.tabProperties.UseVisualStyleBackColor = True
        '
        'grpProperties
        '
        Me.grpProperties.Controls.Add(Me.chkTooltips)
        Me.grpProperties.Controls.Add(Me.chkCloseWorkflow)
        Me.grpProperties.Controls.Add(Me.grpConfig)
        Me.grpProperties.Controls.Add(Me.chkExecuteStep)
        resources.ApplyResources(Me.grpProperties, "grpProperties")
        Me.grpProperties.Name = "grpProperties"
        Me.grpProperties.TabStop = False
        '
        'chkTooltips
        '
        resources.ApplyResources(Me.chkTooltips, "chkTooltips")
        Me.chkTooltips.Name = "chkTooltips"
        Me.ToolTip1.SetToolTip(Me.chkTooltips, resources.GetString("chkTooltips.ToolTip"))
        Me.chkTooltips.UseVisualStyleBackColor = True
        '
        'chkCloseWorkflow
        '
        resources.ApplyResources(Me.chkCloseWorkflow, "chkCloseWorkflow")
        Me.chkCloseWorkflow.Checked = True
        Me.chkCloseWorkflow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCloseWorkflow.Name = "chkCloseWorkflow"
        Me.ToolTip1.SetToolTip(Me.chkCloseWorkflow, resources.GetString("chkCloseWorkflow.ToolTip"))
        '
        'grpConfig
        '
        resources.ApplyResources(Me.grpConfig, "grpConfig")
        Me.grpConfig.Controls.Add(Me.btnRefresh)
        Me.grpConfig.Controls.Add(Me.chkRefreshOnlyMxd)
        Me.grpConfig.Controls.Add(Me.chkAppendMxd)
        Me.grpConfig.Name = "grpConfig"
        Me.grpConfig.TabStop = False
        '
        'btnRefresh
        '
        resources.ApplyResources(Me.btnRefresh, "btnRefresh")
        Me.btnRefresh.Name = "btnRefresh"
        Me.ToolTip1.SetToolTip(Me.btnRefresh, resources.GetString("btnRefresh.ToolTip"))
        '
        'chkRefreshOnlyMxd
        '
        resources.ApplyResources(Me.chkRefreshOnlyMxd, "chkRefreshOnlyMxd")
        Me.chkRefreshOnlyMxd.Name = "chkRefreshOnlyMxd"
        Me.ToolTip1.SetToolTip(Me.chkRefreshOnlyMxd, resources.GetString("chkRefreshOnlyMxd.ToolTip"))
        '
        'chkAppendMxd
        '
        resources.ApplyResources(Me.chkAppendMxd, "chkAppendMxd")
        Me.chkAppendMxd.Name = "chkAppendMxd"
        Me.ToolTip1.SetToolTip(Me.chkAppendMxd, resources.GetString("chkAppendMxd.ToolTip"))
        '
        'chkExecuteStep
        '
        resources.ApplyResources(Me.chkExecuteStep, "chkExecuteStep")
        Me.chkExecuteStep.Name = "chkExecuteStep"
        Me.ToolTip1.SetToolTip(Me.chkExecuteStep, resources.GetString("chkExecuteStep.ToolTip"))
        '
        'tabOther
        '
        Me.tabOther.Controls.Add(Me.grpSearchOptions)
        resources.ApplyResources(Me.tabOther, "tabOther")
        Me.tabOther.Name = "tabOther"
        Me.tabOther.UseVisualStyleBackColor = True
        '
        'grpSearchOptions
        '
        resources.ApplyResources(Me.grpSearchOptions, "grpSearchOptions")
        Me.grpSearchOptions.Controls.Add(Me.cmbSearch)
        Me.grpSearchOptions.Controls.Add(Me.cmbOptionTwo)
        Me.grpSearchOptions.Controls.Add(Me.cmbOptionOne)
        Me.grpSearchOptions.Controls.Add(Me.lblSearch)
        Me.grpSearchOptions.Controls.Add(Me.lblOption2)
        Me.grpSearchOptions.Controls.Add(Me.lblOption1)
        Me.grpSearchOptions.Name = "grpSearchOptions"
        Me.grpSearchOptions.TabStop = False
        '
        'cmbSearch
        '
        resources.ApplyResources(Me.cmbSearch, "cmbSearch")
        Me.cmbSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearch.Items.AddRange(New Object() {resources.GetString("cmbSearch.Items"), resources.GetString("cmbSearch.Items1")})
        Me.cmbSearch.Name = "cmbSearch"
        '
        'cmbOptionTwo
        '
        resources.ApplyResources(Me.cmbOptionTwo, "cmbOptionTwo")
        Me.cmbOptionTwo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptionTwo.Items.AddRange(New Object() {resources.GetString("cmbOptionTwo.Items"), resources.GetString("cmbOptionTwo.Items1"), resources.GetString("cmbOptionTwo.Items2")})
        Me.cmbOptionTwo.Name = "cmbOptionTwo"
        '
        'cmbOptionOne
        '
        resources.ApplyResources(Me.cmbOptionOne, "cmbOptionOne")
        Me.cmbOptionOne.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptionOne.Items.AddRange(New Object() {resources.GetString("cmbOptionOne.Items"), resources.GetString("cmbOptionOne.Items1"), resources.GetString("cmbOptionOne.Items2")})
        Me.cmbOptionOne.Name = "cmbOptionOne"
        '
        'lblSearch
        '
        resources.ApplyResources(Me.lblSearch, "lblSearch")
        Me.lblSearch.Name = "lblSearch"
        '
        'lblOption2
        '
        resources.ApplyResources(Me.lblOption2, "lblOption2")
        Me.lblOption2.Name = "lblOption2"
        '
        'lblOption1
        '
        resources.ApplyResources(Me.lblOption1, "lblOption1")
        Me.lblOption1.Name = "lblOption1"
        '
        'ImageListDetails
        '
        Me.ImageListDetails.ImageStream = CType(resources.GetObject("ImageListDetails.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListDetails.TransparentColor = System.Drawing.Color.Magenta
        Me.ImageListDetails.Images.SetKeyName(0, "Help16.png")
        Me.ImageListDetails.Images.SetKeyName(1, "History16.png")
        Me.ImageListDetails.Images.SetKeyName(2, "TaskDesigner16.png")
        Me.ImageListDetails.Images.SetKeyName(3, "Properties16.png")
        Me.ImageListDetails.Images.SetKeyName(4, "EditNotes16.png")
        Me.ImageListDetails.Images.SetKeyName(5, "ExecuteSteps16.png")
        Me.ImageListDetails.Images.SetKeyName(6, "LockStep16.png")
        Me.ImageListDetails.Images.SetKeyName(7, "EvaluateSteps16.png")
        Me.ImageListDetails.Images.SetKeyName(8, "EnforceStepOrder16.png")
        '
        'KmMenuSkinner1
        '
        Me.KmMenuSkinner1.IconStyle = Esri.Dorvito.Windows.Component.Globals.IconStyle.Flat
        Me.KmMenuSkinner1.ImageList = Me.ImageListDetails
        Me.KmMenuSkinner1.MenuBarColor = System.Drawing.Color.LightSeaGreen
        Me.KmMenuSkinner1.MenuBarItemShadowColor = System.Drawing.SystemColors.GrayText
        Me.KmMenuSkinner1.SelectMenuBarItemFillStyle = Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.GradientFill
        Me.KmMenuSkinner1.SelectMenuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.OfficeXP
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'sbarTaskAssistant
        '
        resources.ApplyResources(Me.sbarTaskAssistant, "sbarTaskAssistant")
        Me.sbarTaskAssistant.Name = "sbarTaskAssistant"
        Me.sbarTaskAssistant.SizingGrip = False
        '
        'TaskAssistant1
        '
        resources.ApplyResources(Me.TaskAssistant1, "TaskAssistant1")
        Me.TaskAssistant1.EnforceStepOrder = False
        Me.TaskAssistant1.EvaluateSteps = False
        Me.TaskAssistant1.HandleShortCutKeysManually = False
        Me.TaskAssistant1.LockSteps = False
        Me.TaskAssistant1.LogEvents = False
        Me.TaskAssistant1.LogSteps = True
        Me.TaskAssistant1.Mode = Esri.Dorvito.Apps.TaskAssistantSDK.TaskAssistant.enumTAMode.modeCustomize
        Me.TaskAssistant1.Name = "TaskAssistant1"
        Me.TaskAssistant1.NodeStyles = "(Collection)"
        Me.TaskAssistant1.RunningInArcmap = False
        Me.TaskAssistant1.SelectedStep = Nothing
        Me.TaskAssistant1.ShowAutoCheckOnSelectMenu = False
        Me.TaskAssistant1.SupressEvents = False
        '
        'BaseSplitContainer1
        '
        Me.BaseSplitContainer1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BaseSplitContainer1, "BaseSplitContainer1")
        Me.BaseSplitContainer1.Name = "BaseSplitContainer1"
        '
        'BaseSplitContainer1.Panel1
        '
        Me.BaseSplitContainer1.Panel1.Controls.Add(Me.TaskAssistant1)
        '
        'BaseSplitContainer1.Panel2
        '
        Me.BaseSplitContainer1.Panel2.Controls.Add(Me.tabTaskAssistant)
        Me.BaseSplitContainer1.PanelToCollapse = System.Windows.Forms.FixedPanel.Panel2
        Me.BaseSplitContainer1.ShowCollapse = True
        Me.BaseSplitContainer1.ShowOrientation = True
        '
        'pnlStatusbar
        '
        Me.pnlStatusbar.Controls.Add(Me.PictureBox1)
        Me.pnlStatusbar.Controls.Add(Me.lblWorkflow)
        resources.ApplyResources(Me.pnlStatusbar, "pnlStatusbar")
        Me.pnlStatusbar.Name = "pnlStatusbar"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'lblWorkflow
        '
        resources.ApplyResources(Me.lblWorkflow, "lblWorkflow")
        Me.lblWorkflow.Name = "lblWorkflow"
        '
        'frmTaskAssistant
        '
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.BaseSplitContainer1)
        Me.Controls.Add(Me.pnlStatusbar)
        Me.Controls.Add(Me.sbarTaskAssistant)
        Me.KeyPreview = True
        Me.Name = "frmTaskAssistant"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.tabTaskAssistant.ResumeLayout(False)
        Me.tabHelp.ResumeLayout(False)
        Me.tabHistory.ResumeLayout(False)
        Me.tabDesigner.ResumeLayout(False)
        Me.tabDesigner.PerformLayout()
        Me.tbarDesigner.ResumeLayout(False)
        Me.tbarDesigner.PerformLayout()
        Me.tabProperties.ResumeLayout(False)
        Me.grpProperties.ResumeLayout(False)
        Me.grpProperties.PerformLayout()
        Me.grpConfig.ResumeLayout(False)
        Me.grpConfig.PerformLayout()
        Me.tabOther.ResumeLayout(False)
        Me.grpSearchOptions.ResumeLayout(False)
        Me.BaseSplitContainer1.Panel1.ResumeLayout(False)
        Me.BaseSplitContainer1.Panel2.ResumeLayout(False)
        Me.BaseSplitContainer1.ResumeLayout(False)
        Me.pnlStatusbar.ResumeLayout(False)
        Me.pnlStatusbar.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
