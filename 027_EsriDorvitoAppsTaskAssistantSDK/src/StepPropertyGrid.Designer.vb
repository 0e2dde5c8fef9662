Partial Class StepPropertyGrid
    Inherits Esri.Dorvito.Windows.Controls.BaseControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        If Not mClipboardMonitor Is Nothing Then
            If mClipboardMonitor.IsMonitoring Then mClipboardMonitor.StopMonitoring()
        End If

        mpResetStep = Nothing
        mpCurrentStep = Nothing

        mHost = Nothing

        MyBase.Dispose(disposing)

    End Sub 'Dispose

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents mnuNewStep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopyStep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPasteStep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClearStep As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveStep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuResetStep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUndoEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRedoEdit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents ctxStepInfo As System.Windows.Forms.ContextMenu
    Friend WithEvents KmMenuSkinnerPG As Esri.Dorvito.Windows.Component.KMMenuSkinner
    Friend WithEvents imgListPropGrid As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAboutSD As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenConfigFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAppendConfigFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPasteNewStep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAutoSaveStep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveConfigFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StepPropertyGrid))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
        Me.ctxStepInfo = New System.Windows.Forms.ContextMenu()
        Me.mnuUndoEdit = New System.Windows.Forms.MenuItem()
        Me.mnuRedoEdit = New System.Windows.Forms.MenuItem()
        Me.mnuEditSep = New System.Windows.Forms.MenuItem()
        Me.mnuOpenConfigFile = New System.Windows.Forms.MenuItem()
        Me.mnuAppendConfigFile = New System.Windows.Forms.MenuItem()
        Me.mnuSaveConfigFile = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuNewStep = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.mnuCopyStep = New System.Windows.Forms.MenuItem()
        Me.mnuPasteStep = New System.Windows.Forms.MenuItem()
        Me.mnuPasteNewStep = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuClearStep = New System.Windows.Forms.MenuItem()
        Me.mnuResetStep = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.mnuSaveStep = New System.Windows.Forms.MenuItem()
        Me.mnuAutoSaveStep = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuAboutSD = New System.Windows.Forms.MenuItem()
        Me.imgListPropGrid = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.KmMenuSkinnerPG = New Esri.Dorvito.Windows.Component.KMMenuSkinner(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.PropertyGrid1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Name = "Panel1"
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.ContextMenu = Me.ctxStepInfo
        resources.ApplyResources(Me.PropertyGrid1, "PropertyGrid1")
        Me.PropertyGrid1.LineColor = System.Drawing.SystemColors.ScrollBar
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.ToolTip1.SetToolTip(Me.PropertyGrid1, resources.GetString("PropertyGrid1.ToolTip"))
        '
        'ctxStepInfo
        '
        Me.ctxStepInfo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUndoEdit, Me.mnuRedoEdit, Me.mnuEditSep, Me.mnuOpenConfigFile, Me.mnuAppendConfigFile, Me.mnuSaveConfigFile, Me.MenuItem3, Me.mnuNewStep, Me.MenuItem11, Me.mnuCopyStep, Me.mnuPasteStep, Me.mnuPasteNewStep, Me.MenuItem2, Me.mnuClearStep, Me.mnuResetStep, Me.MenuItem6, Me.mnuSaveStep, Me.mnuAutoSaveStep, Me.MenuItem1, Me.mnuAboutSD})
        '
        'mnuUndoEdit
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuUndoEdit, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuUndoEdit, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuUndoEdit, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuUndoEdit, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuUndoEdit, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuUndoEdit, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuUndoEdit, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuUndoEdit, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuUndoEdit, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuUndoEdit, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuUndoEdit, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuUndoEdit, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetImageIndex(Me.mnuUndoEdit, 0)
        Me.mnuUndoEdit.Index = 0
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuUndoEdit, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuUndoEdit, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuUndoEdit, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuUndoEdit, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuUndoEdit, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuUndoEdit, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuUndoEdit, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuUndoEdit, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuUndoEdit, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuUndoEdit, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuUndoEdit, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuUndoEdit.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuUndoEdit, True)
        resources.ApplyResources(Me.mnuUndoEdit, "mnuUndoEdit")
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuUndoEdit, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuUndoEdit, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuRedoEdit
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuRedoEdit, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuRedoEdit, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuRedoEdit, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuRedoEdit, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuRedoEdit, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuRedoEdit, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuRedoEdit, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuRedoEdit, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuRedoEdit, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuRedoEdit, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuRedoEdit, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuRedoEdit, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetImageIndex(Me.mnuRedoEdit, 1)
        Me.mnuRedoEdit.Index = 1
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuRedoEdit, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuRedoEdit, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuRedoEdit, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuRedoEdit, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuRedoEdit, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuRedoEdit, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuRedoEdit, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuRedoEdit, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuRedoEdit, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuRedoEdit, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuRedoEdit, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuRedoEdit.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuRedoEdit, True)
        resources.ApplyResources(Me.mnuRedoEdit, "mnuRedoEdit")
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuRedoEdit, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuRedoEdit, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuEditSep
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuEditSep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuEditSep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuEditSep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuEditSep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuEditSep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuEditSep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuEditSep, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuEditSep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuEditSep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuEditSep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuEditSep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuEditSep, System.Drawing.Color.Black)
        Me.mnuEditSep.Index = 2
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuEditSep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuEditSep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuEditSep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuEditSep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuEditSep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuEditSep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuEditSep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuEditSep, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuEditSep, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuEditSep, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuEditSep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuEditSep.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuEditSep, True)
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuEditSep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuEditSep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuEditSep, "mnuEditSep")
        '
        'mnuOpenConfigFile
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuOpenConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuOpenConfigFile, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuOpenConfigFile, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuOpenConfigFile, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuOpenConfigFile, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuOpenConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuOpenConfigFile, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuOpenConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuOpenConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuOpenConfigFile, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuOpenConfigFile, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuOpenConfigFile, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetImageIndex(Me.mnuOpenConfigFile, 2)
        Me.mnuOpenConfigFile.Index = 3
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuOpenConfigFile, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuOpenConfigFile, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuOpenConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuOpenConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuOpenConfigFile, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuOpenConfigFile, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuOpenConfigFile, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuOpenConfigFile, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuOpenConfigFile, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuOpenConfigFile, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuOpenConfigFile, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuOpenConfigFile.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuOpenConfigFile, True)
        resources.ApplyResources(Me.mnuOpenConfigFile, "mnuOpenConfigFile")
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuOpenConfigFile, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuOpenConfigFile, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuAppendConfigFile
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuAppendConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuAppendConfigFile, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuAppendConfigFile, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuAppendConfigFile, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuAppendConfigFile, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuAppendConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuAppendConfigFile, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuAppendConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuAppendConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuAppendConfigFile, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuAppendConfigFile, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuAppendConfigFile, System.Drawing.Color.Black)
        Me.mnuAppendConfigFile.Index = 4
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuAppendConfigFile, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuAppendConfigFile, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuAppendConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuAppendConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuAppendConfigFile, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuAppendConfigFile, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuAppendConfigFile, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuAppendConfigFile, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuAppendConfigFile, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuAppendConfigFile, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuAppendConfigFile, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuAppendConfigFile.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuAppendConfigFile, True)
        resources.ApplyResources(Me.mnuAppendConfigFile, "mnuAppendConfigFile")
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuAppendConfigFile, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuAppendConfigFile, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuSaveConfigFile
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuSaveConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuSaveConfigFile, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuSaveConfigFile, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuSaveConfigFile, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuSaveConfigFile, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuSaveConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuSaveConfigFile, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuSaveConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuSaveConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuSaveConfigFile, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuSaveConfigFile, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuSaveConfigFile, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetImageIndex(Me.mnuSaveConfigFile, 3)
        Me.mnuSaveConfigFile.Index = 5
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuSaveConfigFile, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuSaveConfigFile, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuSaveConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuSaveConfigFile, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuSaveConfigFile, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuSaveConfigFile, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuSaveConfigFile, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuSaveConfigFile, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuSaveConfigFile, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuSaveConfigFile, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuSaveConfigFile, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuSaveConfigFile.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuSaveConfigFile, True)
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuSaveConfigFile, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuSaveConfigFile, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuSaveConfigFile, "mnuSaveConfigFile")
        '
        'MenuItem3
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.MenuItem3, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.MenuItem3, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.MenuItem3, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.MenuItem3, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.MenuItem3, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.MenuItem3, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.MenuItem3, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.MenuItem3, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.MenuItem3, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.MenuItem3, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.MenuItem3, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.MenuItem3, System.Drawing.Color.Black)
        Me.MenuItem3.Index = 6
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.MenuItem3, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.MenuItem3, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.MenuItem3, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.MenuItem3, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.MenuItem3, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.MenuItem3, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.MenuItem3, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.MenuItem3, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.MenuItem3, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.MenuItem3, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.MenuItem3, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.MenuItem3.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.MenuItem3, True)
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.MenuItem3, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.MenuItem3, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        '
        'mnuNewStep
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuNewStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuNewStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuNewStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuNewStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuNewStep, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuNewStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuNewStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuNewStep, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetImageIndex(Me.mnuNewStep, 4)
        Me.mnuNewStep.Index = 7
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuNewStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuNewStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuNewStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuNewStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuNewStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuNewStep, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuNewStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuNewStep, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuNewStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuNewStep.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuNewStep, True)
        resources.ApplyResources(Me.mnuNewStep, "mnuNewStep")
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuNewStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuNewStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'MenuItem11
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.MenuItem11, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.MenuItem11, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.MenuItem11, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.MenuItem11, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.MenuItem11, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.MenuItem11, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.MenuItem11, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.MenuItem11, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.MenuItem11, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.MenuItem11, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.MenuItem11, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.MenuItem11, System.Drawing.Color.Black)
        Me.MenuItem11.Index = 8
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.MenuItem11, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.MenuItem11, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.MenuItem11, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.MenuItem11, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.MenuItem11, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.MenuItem11, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.MenuItem11, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.MenuItem11, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.MenuItem11, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.MenuItem11, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.MenuItem11, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.MenuItem11.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.MenuItem11, True)
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.MenuItem11, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.MenuItem11, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.MenuItem11, "MenuItem11")
        '
        'mnuCopyStep
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuCopyStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuCopyStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuCopyStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuCopyStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuCopyStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuCopyStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuCopyStep, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuCopyStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuCopyStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuCopyStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuCopyStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuCopyStep, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetImageIndex(Me.mnuCopyStep, 5)
        Me.mnuCopyStep.Index = 9
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuCopyStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuCopyStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuCopyStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuCopyStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuCopyStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuCopyStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuCopyStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuCopyStep, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuCopyStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuCopyStep, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuCopyStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuCopyStep.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuCopyStep, True)
        resources.ApplyResources(Me.mnuCopyStep, "mnuCopyStep")
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuCopyStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuCopyStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuPasteStep
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuPasteStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuPasteStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuPasteStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuPasteStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuPasteStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuPasteStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuPasteStep, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuPasteStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuPasteStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuPasteStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuPasteStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuPasteStep, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetImageIndex(Me.mnuPasteStep, 6)
        Me.mnuPasteStep.Index = 10
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuPasteStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuPasteStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuPasteStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuPasteStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuPasteStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuPasteStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuPasteStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuPasteStep, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuPasteStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuPasteStep, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuPasteStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuPasteStep.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuPasteStep, True)
        resources.ApplyResources(Me.mnuPasteStep, "mnuPasteStep")
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuPasteStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuPasteStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuPasteNewStep
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuPasteNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuPasteNewStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuPasteNewStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuPasteNewStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuPasteNewStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuPasteNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuPasteNewStep, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuPasteNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuPasteNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuPasteNewStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuPasteNewStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuPasteNewStep, System.Drawing.Color.Black)
        Me.mnuPasteNewStep.Index = 11
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuPasteNewStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuPasteNewStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuPasteNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuPasteNewStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuPasteNewStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuPasteNewStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuPasteNewStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuPasteNewStep, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuPasteNewStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuPasteNewStep, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuPasteNewStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuPasteNewStep.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuPasteNewStep, True)
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuPasteNewStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuPasteNewStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuPasteNewStep, "mnuPasteNewStep")
        '
        'MenuItem2
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.MenuItem2, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.MenuItem2, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.MenuItem2, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.MenuItem2, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.MenuItem2, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.MenuItem2, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.MenuItem2, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.MenuItem2, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.MenuItem2, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.MenuItem2, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.MenuItem2, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.MenuItem2, System.Drawing.Color.Black)
        Me.MenuItem2.Index = 12
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.MenuItem2, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.MenuItem2, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.MenuItem2, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.MenuItem2, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.MenuItem2, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.MenuItem2, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.MenuItem2, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.MenuItem2, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.MenuItem2, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.MenuItem2, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.MenuItem2, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.MenuItem2.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.MenuItem2, True)
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.MenuItem2, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.MenuItem2, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        '
        'mnuClearStep
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuClearStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuClearStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuClearStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuClearStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuClearStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuClearStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuClearStep, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuClearStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuClearStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuClearStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuClearStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuClearStep, System.Drawing.Color.Black)
        Me.mnuClearStep.Index = 13
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuClearStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuClearStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuClearStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuClearStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuClearStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuClearStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuClearStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuClearStep, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuClearStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuClearStep, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuClearStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuClearStep.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuClearStep, True)
        resources.ApplyResources(Me.mnuClearStep, "mnuClearStep")
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuClearStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuClearStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuResetStep
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuResetStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuResetStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuResetStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuResetStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuResetStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuResetStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuResetStep, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuResetStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuResetStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuResetStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuResetStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuResetStep, System.Drawing.Color.Black)
        Me.mnuResetStep.Index = 14
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuResetStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuResetStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuResetStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuResetStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuResetStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuResetStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuResetStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuResetStep, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuResetStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuResetStep, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuResetStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuResetStep.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuResetStep, True)
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuResetStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuResetStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuResetStep, "mnuResetStep")
        '
        'MenuItem6
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.MenuItem6, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.MenuItem6, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.MenuItem6, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.MenuItem6, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.MenuItem6, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.MenuItem6, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.MenuItem6, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.MenuItem6, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.MenuItem6, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.MenuItem6, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.MenuItem6, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.MenuItem6, System.Drawing.Color.Black)
        Me.MenuItem6.Index = 15
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.MenuItem6, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.MenuItem6, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.MenuItem6, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.MenuItem6, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.MenuItem6, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.MenuItem6, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.MenuItem6, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.MenuItem6, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.MenuItem6, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.MenuItem6, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.MenuItem6, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.MenuItem6.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.MenuItem6, True)
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.MenuItem6, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.MenuItem6, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.MenuItem6, "MenuItem6")
        '
        'mnuSaveStep
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuSaveStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuSaveStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuSaveStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuSaveStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuSaveStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuSaveStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuSaveStep, System.Drawing.Color.LightSkyBlue)
        resources.ApplyResources(Me.mnuSaveStep, "mnuSaveStep")
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuSaveStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuSaveStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuSaveStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuSaveStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuSaveStep, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetImageIndex(Me.mnuSaveStep, 3)
        Me.mnuSaveStep.Index = 16
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuSaveStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuSaveStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuSaveStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuSaveStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuSaveStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuSaveStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuSaveStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuSaveStep, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuSaveStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuSaveStep, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuSaveStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuSaveStep.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuSaveStep, True)
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuSaveStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuSaveStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'mnuAutoSaveStep
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuAutoSaveStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuAutoSaveStep, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuAutoSaveStep, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuAutoSaveStep, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuAutoSaveStep, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuAutoSaveStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuAutoSaveStep, System.Drawing.Color.LightSkyBlue)
        resources.ApplyResources(Me.mnuAutoSaveStep, "mnuAutoSaveStep")
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuAutoSaveStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuAutoSaveStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuAutoSaveStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuAutoSaveStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuAutoSaveStep, System.Drawing.Color.Black)
        Me.mnuAutoSaveStep.Index = 17
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuAutoSaveStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuAutoSaveStep, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuAutoSaveStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuAutoSaveStep, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuAutoSaveStep, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuAutoSaveStep, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuAutoSaveStep, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuAutoSaveStep, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuAutoSaveStep, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuAutoSaveStep, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuAutoSaveStep, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuAutoSaveStep.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuAutoSaveStep, True)
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuAutoSaveStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuAutoSaveStep, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        '
        'MenuItem1
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.MenuItem1, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.MenuItem1, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.MenuItem1, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.MenuItem1, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.MenuItem1, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.MenuItem1, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.MenuItem1, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.MenuItem1, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.MenuItem1, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.MenuItem1, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.MenuItem1, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.MenuItem1, System.Drawing.Color.Black)
        Me.MenuItem1.Index = 18
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.MenuItem1, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.MenuItem1, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.MenuItem1, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.MenuItem1, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.MenuItem1, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.MenuItem1, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.MenuItem1, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.MenuItem1, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.MenuItem1, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.MenuItem1, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.MenuItem1, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.MenuItem1.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.MenuItem1, True)
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.MenuItem1, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.MenuItem1, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'mnuAboutSD
        '
        Me.KmMenuSkinnerPG.SetBackColor(Me.mnuAboutSD, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetBackColorGradientMode(Me.mnuAboutSD, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinnerPG.SetBackColorStyle(Me.mnuAboutSD, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinnerPG.SetBarColor(Me.mnuAboutSD, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinnerPG.SetBorderColor(Me.mnuAboutSD, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetCheckBoxBackColor(Me.mnuAboutSD, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetCheckBoxHiLiteColor(Me.mnuAboutSD, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinnerPG.SetGradientBackColorLeft(Me.mnuAboutSD, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetGradientBackColorRight(Me.mnuAboutSD, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetHiLiteColor(Me.mnuAboutSD, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetHiLiteFont(Me.mnuAboutSD, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetHiLiteFontColor(Me.mnuAboutSD, System.Drawing.Color.Black)
        Me.mnuAboutSD.Index = 19
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor1(Me.mnuAboutSD, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuHiLiteColor2(Me.mnuAboutSD, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor1(Me.mnuAboutSD, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMainMenuSelectionGradientColor2(Me.mnuAboutSD, System.Drawing.Color.White)
        Me.KmMenuSkinnerPG.SetMenuBarItemFillStyle(Me.mnuAboutSD, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic)
        Me.KmMenuSkinnerPG.SetMenuBarMenuItemShadowColor(Me.mnuAboutSD, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinnerPG.SetMenuFont(Me.mnuAboutSD, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinnerPG.SetMenuFontColor(Me.mnuAboutSD, System.Drawing.Color.Black)
        Me.KmMenuSkinnerPG.SetMenuIconStyle(Me.mnuAboutSD, Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor)
        Me.KmMenuSkinnerPG.SetMenuItemImageList(Me.mnuAboutSD, Me.imgListPropGrid)
        Me.KmMenuSkinnerPG.SetMenuStyle(Me.mnuAboutSD, Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar)
        Me.mnuAboutSD.OwnerDraw = True
        Me.KmMenuSkinnerPG.SetShadowUnderMBMItem(Me.mnuAboutSD, True)
        Me.KmMenuSkinnerPG.SetSideBarLeftColor(Me.mnuAboutSD, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinnerPG.SetSideBarRightColor(Me.mnuAboutSD, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuAboutSD, "mnuAboutSD")
        '
        'imgListPropGrid
        '
        Me.imgListPropGrid.ImageStream = CType(resources.GetObject("imgListPropGrid.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListPropGrid.TransparentColor = System.Drawing.Color.Magenta
        Me.imgListPropGrid.Images.SetKeyName(0, "EditUndo16.png")
        Me.imgListPropGrid.Images.SetKeyName(1, "EditRedo16.png")
        Me.imgListPropGrid.Images.SetKeyName(2, "GenericOpen16.png")
        Me.imgListPropGrid.Images.SetKeyName(3, "GenericSave16.png")
        Me.imgListPropGrid.Images.SetKeyName(4, "NewStep16.png")
        Me.imgListPropGrid.Images.SetKeyName(5, "CopyStep16.png")
        Me.imgListPropGrid.Images.SetKeyName(6, "PasteStep16.png")
        '
        'KmMenuSkinnerPG
        '
        Me.KmMenuSkinnerPG.IconStyle = Esri.Dorvito.Windows.Component.Globals.IconStyle.MultiColor
        Me.KmMenuSkinnerPG.ImageList = Me.imgListPropGrid
        Me.KmMenuSkinnerPG.MenuBarColor = System.Drawing.Color.LightSeaGreen
        Me.KmMenuSkinnerPG.MenuBarItemShadowColor = System.Drawing.SystemColors.GrayText
        Me.KmMenuSkinnerPG.SelectMenuBarItemFillStyle = Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.__Automatic
        Me.KmMenuSkinnerPG.SelectMenuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.ChromeBar
        '
        'StepPropertyGrid
        '
        Me.Controls.Add(Me.Panel1)
        Me.Name = "StepPropertyGrid"
        resources.ApplyResources(Me, "$this")
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
