<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmHelpPopup
    Inherits Esri.Dorvito.Windows.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelpPopup))
        Me.txtHelp = New System.Windows.Forms.RichTextBox()
        Me.ctxHelp = New System.Windows.Forms.ContextMenu()
        Me.mnuHelpTab = New System.Windows.Forms.MenuItem()
        Me.KmMenuSkinner1 = New Esri.Dorvito.Windows.Component.KMMenuSkinner(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'txtHelp
        '
        Me.txtHelp.ContextMenu = Me.ctxHelp
        resources.ApplyResources(Me.txtHelp, "txtHelp")
        Me.txtHelp.Name = "txtHelp"
        '
        'ctxHelp
        '
        Me.ctxHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpTab})
        '
        'mnuHelpTab
        '
        Me.KmMenuSkinner1.SetBackColor(Me.mnuHelpTab, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetBackColorGradientMode(Me.mnuHelpTab, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
        Me.KmMenuSkinner1.SetBackColorStyle(Me.mnuHelpTab, Esri.Dorvito.Windows.Component.Globals.BackColorStyles.Solid)
        Me.KmMenuSkinner1.SetBarColor(Me.mnuHelpTab, System.Drawing.Color.LightSeaGreen)
        Me.KmMenuSkinner1.SetBorderColor(Me.mnuHelpTab, System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(193, Byte), Integer)))
        Me.KmMenuSkinner1.SetCheckBoxBackColor(Me.mnuHelpTab, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetCheckBoxHiLiteColor(Me.mnuHelpTab, System.Drawing.Color.LightSkyBlue)
        Me.KmMenuSkinner1.SetGradientBackColorLeft(Me.mnuHelpTab, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetGradientBackColorRight(Me.mnuHelpTab, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetHiLiteColor(Me.mnuHelpTab, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetHiLiteFont(Me.mnuHelpTab, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetHiLiteFontColor(Me.mnuHelpTab, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetImageIndex(Me.mnuHelpTab, 0)
        Me.mnuHelpTab.Index = 0
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor1(Me.mnuHelpTab, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuHiLiteColor2(Me.mnuHelpTab, System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(236, Byte), Integer)))
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor1(Me.mnuHelpTab, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMainMenuSelectionGradientColor2(Me.mnuHelpTab, System.Drawing.Color.White)
        Me.KmMenuSkinner1.SetMenuBarItemFillStyle(Me.mnuHelpTab, Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid)
        Me.KmMenuSkinner1.SetMenuBarMenuItemShadowColor(Me.mnuHelpTab, System.Drawing.SystemColors.GrayText)
        Me.KmMenuSkinner1.SetMenuFont(Me.mnuHelpTab, New System.Drawing.Font("Tahoma", 8.25!))
        Me.KmMenuSkinner1.SetMenuFontColor(Me.mnuHelpTab, System.Drawing.Color.Black)
        Me.KmMenuSkinner1.SetMenuIconStyle(Me.mnuHelpTab, Esri.Dorvito.Windows.Component.Globals.IconStyle.Dot)
        Me.KmMenuSkinner1.SetMenuItemImageList(Me.mnuHelpTab, Me.ImageList1)
        Me.KmMenuSkinner1.SetMenuStyle(Me.mnuHelpTab, Esri.Dorvito.Windows.Component.Globals.MenuStyles.Standard)
        Me.mnuHelpTab.OwnerDraw = True
        Me.KmMenuSkinner1.SetShadowUnderMBMItem(Me.mnuHelpTab, True)
        Me.KmMenuSkinner1.SetSideBarLeftColor(Me.mnuHelpTab, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        Me.KmMenuSkinner1.SetSideBarRightColor(Me.mnuHelpTab, System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(222, Byte), Integer)))
        resources.ApplyResources(Me.mnuHelpTab, "mnuHelpTab")
        '
        'KmMenuSkinner1
        '
        Me.KmMenuSkinner1.IconStyle = Esri.Dorvito.Windows.Component.Globals.IconStyle.Dot
        Me.KmMenuSkinner1.ImageList = Me.ImageList1
        Me.KmMenuSkinner1.MenuBarColor = System.Drawing.Color.LightSeaGreen
        Me.KmMenuSkinner1.MenuBarItemShadowColor = System.Drawing.SystemColors.GrayText
        Me.KmMenuSkinner1.SelectMenuBarItemFillStyle = Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.Solid
        Me.KmMenuSkinner1.SelectMenuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Standard
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Help16.png")
        '
        'frmHelpPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.txtHelp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHelpPopup"
        Me.ShowIcon = False
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents KmMenuSkinner1 As Esri.Dorvito.Windows.Component.KMMenuSkinner
    Friend WithEvents mnuHelpTab As System.Windows.Forms.MenuItem
    Friend WithEvents ctxHelp As System.Windows.Forms.ContextMenu
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
