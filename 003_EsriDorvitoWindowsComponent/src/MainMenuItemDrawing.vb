' Paints owner-drawn menu bar items for WinForms MenuItem objects. DrawMenuItem paints a
' background that depends on the item's DrawItemState, then draws the label and shortcut text on
' top. Each helper fetches its own colours, fonts and style choice from KMMenuSkinner.GetMenuInfo
' for the item. Beyond the wrapped MenuItemDrawing helper used to clear the background, no state
' carries over between calls. Brushes and pens created inside the drawing methods are disposed
' before those methods return, while GetShadowPens hands its pens back to the caller.
Option Strict Off
Option Explicit On
Imports System.ComponentModel

Public Class MainMenuItemDrawing

    ''' <summary>
    ''' Built once in the constructor from the skinner passed in; here it is only used to clear an
    ''' item's background before text is drawn.
    ''' </summary>
    Private mpMenuItemDrawing As MenuItemDrawing

    ''' <summary>
    ''' Number of shadow pens GetShadowPens builds. It also scales their alpha, since the darkest
    ''' alpha is this count times 35.
    ''' </summary>
    Private Const cintShadow As Integer = 3

    ''' <summary>
    ''' The skinner is passed straight to MenuItemDrawing; this class keeps no other reference to
    ''' it.
    ''' </summary>
    Public Sub New(ByVal pKMMenuSkinner As KMMenuSkinner)
        mpMenuItemDrawing = New MenuItemDrawing(pKMMenuSkinner)
    End Sub

    ''' <summary>
    ''' Background must be painted before DrawText, because DrawText only draws strings and relies
    ''' on whatever is already in e.Bounds.
    ''' </summary>
    Public Sub DrawMenuItem(ByVal e As System.Windows.Forms.DrawItemEventArgs, _
                            ByVal menu_item As System.Windows.Forms.MenuItem)

        Dim menu_info As KMMenuSkinner.MenuInfo = KMMenuSkinner.GetMenuInfo(menu_item)

        ' Disabled items get a cleared background and grey text from this method.
        If (e.State And DrawItemState.Disabled) = 0 Then

            ' HotLight is tested before Selected, so an item that carries both flags gets the
            ' hover rectangle, not the selection rectangle.
            If (e.State And DrawItemState.HotLight) <> 0 Then
                DrawHoverRect(e, menu_item)
            ElseIf (e.State And DrawItemState.Selected) <> 0 Then
                DrawSelectionRect(e, menu_item)
            Else
                ' Enabled items that are neither hot nor selected just get the plain background
                ' from MenuItemDrawing.
                mpMenuItemDrawing.ClearBackGround(e, menu_item)
            End If

            DrawText(menu_item, e)

        Else
            mpMenuItemDrawing.ClearBackGround(e, menu_item)
            DrawText(menu_item, e)
        End If

    End Sub

    ''' <summary>
    ''' Lays out a text rectangle from e.Bounds, picks a brush and font from the item state and the
    ''' MenuInfo style, then draws the label and, if present, the shortcut in the same rectangle
    ''' with opposite alignments.
    ''' </summary>
    Private Sub DrawText(ByVal menu_item As System.Windows.Forms.MenuItem, ByVal e As System.Windows.Forms.DrawItemEventArgs)

        Dim aMenuInfo As KMMenuSkinner.MenuInfo = KMMenuSkinner.GetMenuInfo(menu_item)

        ' Leaves a 32-pixel left gutter and trims 48 pixels of width. For bounds at X=0 with width
        ' 100, the text area runs from X=32 with width 52.
        Dim rct As RectangleF = New Rectangle(e.Bounds.X + 32, e.Bounds.Top, e.Bounds.Width - 48, e.Bounds.Height)

        Dim brh As Brush = New SolidBrush(aMenuInfo.MenuFontColor)
        Dim fnt As Font = aMenuInfo.MenuFont

        ' JoinItemText joins label and shortcut with Chr(2), so splitting gives text(0) as the
        ' label and text(1) as the shortcut when one exists.
        Dim text() As String = Split(JoinItemText(menu_item), Chr(2))

        ' NoWrap keeps each string on one line, and centring places it vertically in the item
        ' height. HotkeyPrefix.Show turns an ampersand in the label into an underlined access key
        ' rather than printing it.
        Dim fmt As StringFormat = New StringFormat(StringFormatFlags.NoWrap)
        fmt.LineAlignment = StringAlignment.Center
        fmt.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.Show

        ' Items for which KMMenuSkinner.WindowMenu is true replace the standard layout with only
        ' an 8-pixel indent. With X=0 and width 100, the area becomes X=8 with width 92.
        If KMMenuSkinner.WindowMenu(menu_item) Then
            rct = New Rectangle(CInt(e.Bounds.X + 8), e.Bounds.Y, CInt(e.Bounds.Width - 8), e.Bounds.Height)
        End If

        ' For right-to-left menus the rectangle shifts left: 8 pixels for window-menu items and 10
        ' otherwise. A standard item at X=0 therefore starts at X=22.
        If KMMenuSkinner.RTLMenu(menu_item) Then
            If KMMenuSkinner.WindowMenu(menu_item) Then
                rct.Offset(-8, 0)
            Else
                rct.Offset(-10, 0)
            End If
        End If

        ' The first brush is disposed before the state-dependent brush replaces it, so only one
        ' brush is live at a time.
        brh.Dispose()
        If (e.State And DrawItemState.Selected) <> 0 Then
            brh = New SolidBrush(aMenuInfo.MenuFontColor)
            fnt = aMenuInfo.MenuFont
        ElseIf (e.State And DrawItemState.HotLight) <> 0 Then
            ' Only the Custom style switches to a separate highlight colour and font on hover.
            ' Every other style keeps the normal menu font and colour.
            If aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Custom Then
                brh = New SolidBrush(aMenuInfo.HiLiteFontColor)
                fnt = aMenuInfo.HiliteFont
            Else
                brh = New SolidBrush(aMenuInfo.MenuFontColor)
                fnt = aMenuInfo.MenuFont
            End If
        Else
            brh = New SolidBrush(aMenuInfo.MenuFontColor)
            fnt = aMenuInfo.MenuFont
        End If

        ' Disabled overrides whatever the earlier state branch chose. That brush is disposed and
        ' replaced with the system grey text colour, and the normal font is used.
        If (e.State And DrawItemState.Disabled) <> 0 Then
            brh.Dispose()
            brh = New SolidBrush(System.Drawing.SystemColors.GrayText)
            fnt = aMenuInfo.MenuFont
        End If

        ' In right-to-left menus the label is anchored to the far side of the rectangle instead of
        ' the near side.
        If KMMenuSkinner.RTLMenu(menu_item) Then
            fmt.Alignment = StringAlignment.Far
        End If

        ' The label is always drawn. The shortcut is drawn only when the split produced exactly
        ' two parts; a label that itself holds Chr(2) would give more parts, and then only text(0)
        ' is drawn.
        e.Graphics.DrawString(text(0), fnt, brh, rct, fmt)

        If UBound(text) = 1 Then
            ' The shortcut takes the side opposite the label: far for left-to-right menus, near
            ' for right-to-left, sharing the same rectangle, font and brush.
            fmt.Alignment = StringAlignment.Far
            If KMMenuSkinner.RTLMenu(menu_item) Then
                fmt.Alignment = StringAlignment.Near
            End If
            e.Graphics.DrawString(text(1), fnt, brh, rct, fmt)
        End If

        brh.Dispose()
        fmt.Dispose()

        text = Nothing

    End Sub

    ''' <summary>
    ''' Returns the item text, with the shortcut's display name appended after a Chr(2) separator
    ''' when the shortcut should be shown.
    ''' </summary>
    Private Shared Function JoinItemText(ByVal menu_item As System.Windows.Forms.MenuItem) As String
        Dim cName As String = menu_item.Text
        ' Under Option Strict Off, the Boolean is combined bitwise with the Shortcut value. True
        ' acts as all bits set and False as zero, so the test is non-zero only when ShowShortcut
        ' is True and Shortcut is not None (zero).
        If menu_item.ShowShortcut And menu_item.Shortcut Then
            ' Find the shortcut text.
            Dim keys As System.Windows.Forms.Keys = CType(menu_item.Shortcut, System.Windows.Forms.Keys)
            cName = cName & Chr(2) & _
                TypeDescriptor.GetConverter(GetType(System.Windows.Forms.Keys)).ConvertToString(keys)
        End If
        Return cName
    End Function

    ''' <summary>
    ''' Paints the hover look: an optional fill chosen by fill style and menu style, then a
    ''' one-pixel border in the style's border colour. Either part is skipped when no style branch
    ''' matches.
    ''' </summary>
    Private Sub DrawHoverRect(ByVal e As System.Windows.Forms.DrawItemEventArgs, ByVal menu_item As System.Windows.Forms.MenuItem)

        Dim aMenuInfo As KMMenuSkinner.MenuInfo = KMMenuSkinner.GetMenuInfo(menu_item)

        ' This rectangle only sets the gradient geometry. The angle of 90 makes the gradient run
        ' top to bottom, so its horizontal extent does not affect the colours.
        Dim rect As Rectangle = New Rectangle(e.Bounds.X, (e.Bounds.Y + 1), (e.Bounds.Width), (e.Bounds.Height - 2))

        Dim brush As Brush = Nothing

        ' The Custom style uses its own two highlight colours. The other style branches use a
        ' white-to-check-colour gradient or a solid highlight colour.
        If aMenuInfo.MenuBarItemFillStyle = Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.FillGradient Then
            If aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Custom Then
                brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, aMenuInfo.MenuBarHiLite_Color1, aMenuInfo.MenuBarHiLite_Color2, 90, False)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.ArcGIS Then
                brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.White, Esri.Dorvito.Windows.Component.Globals.ArcGIS_ChkNormalColor, 90, False)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2000 Then
                brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.White, Esri.Dorvito.Windows.Component.Globals.XPB_ChkNormalColor, 90, False)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPOliveGreen Then
                brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.White, Esri.Dorvito.Windows.Component.Globals.XPB_ChkNormalColor, 90, False)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPSilver Then
                brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.White, Esri.Dorvito.Windows.Component.Globals.XPB_ChkNormalColor, 90, False)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPClassic Then
                brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.White, Esri.Dorvito.Windows.Component.Globals.XPB_ChkNormalColor, 90, False)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPBlue Then
                brush = New SolidBrush(Esri.Dorvito.Windows.Component.Globals.VSDNxpb_HiLiteColor)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPOliveGreen Then
                brush = New SolidBrush(Esri.Dorvito.Windows.Component.Globals.VSDNxpog_HiLiteColor)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPSilver Then
                brush = New SolidBrush(Esri.Dorvito.Windows.Component.Globals.VSDNxps_HiLiteColor)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPClassic Then
                brush = New SolidBrush(Esri.Dorvito.Windows.Component.Globals.VSDNxpcl_HiLiteColor)
            End If

        ElseIf aMenuInfo.MenuBarItemFillStyle = Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.FillSolid Then
            ' Only Custom changes with the fill style here, using the first highlight colour as a
            ' solid fill. Every other style chooses the same brush in both fill-style branches.
            If aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Custom Then
                brush = New SolidBrush(aMenuInfo.MenuBarHiLite_Color1)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.ArcGIS Then
                brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.White, Esri.Dorvito.Windows.Component.Globals.ArcGIS_ChkNormalColor, 90, False)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2000 Then
                brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.White, Esri.Dorvito.Windows.Component.Globals.XPB_ChkNormalColor, 90, False)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPOliveGreen Then
                brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.White, Esri.Dorvito.Windows.Component.Globals.XPB_ChkNormalColor, 90, False)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPSilver Then
                brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.White, Esri.Dorvito.Windows.Component.Globals.XPB_ChkNormalColor, 90, False)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPClassic Then
                brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.White, Esri.Dorvito.Windows.Component.Globals.XPB_ChkNormalColor, 90, False)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPBlue Then
                brush = New SolidBrush(Esri.Dorvito.Windows.Component.Globals.VSDNxpb_HiLiteColor)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPOliveGreen Then
                brush = New SolidBrush(Esri.Dorvito.Windows.Component.Globals.VSDNxpog_HiLiteColor)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPSilver Then
                brush = New SolidBrush(Esri.Dorvito.Windows.Component.Globals.VSDNxps_HiLiteColor)
            ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPClassic Then
                brush = New SolidBrush(Esri.Dorvito.Windows.Component.Globals.VSDNxpcl_HiLiteColor)
            End If
        End If

        ' For bounds 0,0,60,20, the fill covers columns 2 to 56 and rows 1 to 18. The border drawn
        ' next spans columns 1 to 57, so the fill sits just inside its left and right lines.
        If Not brush Is Nothing Then
            e.Graphics.FillRectangle(brush, e.Bounds.X + 2, e.Bounds.Y + 1, (e.Bounds.Width - 5), (e.Bounds.Height - 2))
            brush.Dispose()
        End If

        ' Border colour depends on the menu style alone, not on the fill style. With a style
        ' outside this list, no border is drawn.
        Dim pen As Pen = Nothing

        If aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Custom Then
            pen = New Pen(aMenuInfo.Border_Color)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.ArcGIS Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.ArcGIS_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2000 Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.XPB_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPOliveGreen Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.XPOG_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPSilver Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.XPS_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPClassic Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.XPCL_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPBlue Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.VSDNxpb_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPOliveGreen Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.VSDNxpog_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPSilver Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.VSDNxps_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPClassic Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.VSDNxpcl_BorderColor)
        End If

        If Not pen Is Nothing Then
            ' The border is drawn after the fill so that its top line stays visible over the
            ' fill's first row.
            e.Graphics.DrawRectangle(pen, e.Bounds.X + 1, e.Bounds.Y + 1, (e.Bounds.Width - 4), (e.Bounds.Height - 2))
            pen.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Paints the pressed or selected look, optionally underlaying a horizontal colour strip when
    ''' the item's SSUMBMItem flag is set, then the style fill and border.
    ''' </summary>
    Private Sub DrawSelectionRect(ByVal e As System.Windows.Forms.DrawItemEventArgs, ByVal menu_item As System.Windows.Forms.MenuItem)

        Dim aMenuInfo As KMMenuSkinner.MenuInfo = KMMenuSkinner.GetMenuInfo(menu_item)

        ' This rectangle is only the gradient brush geometry. For Selected it starts one pixel
        ' lower (Y+2) than for the other two cases.
        Dim rct As Rectangle
        If (e.State And DrawItemState.HotLight) <> 0 Then
            rct = New Rectangle(e.Bounds.X + 2, e.Bounds.Y + 1, e.Bounds.Width - 5, e.Bounds.Height - 2)
        ElseIf (e.State And DrawItemState.Selected) <> 0 Then
            rct = New Rectangle(e.Bounds.X + 2, e.Bounds.Y + 2, e.Bounds.Width - 5, e.Bounds.Height - 2)
        Else
            rct = New Rectangle(e.Bounds.X + 2, e.Bounds.Y + 1, e.Bounds.Width - 5, e.Bounds.Height - 2)
        End If

        Dim brush As Brush = Nothing
        ' Custom honours the fill style, with a two-colour vertical gradient or a solid first
        ' colour. If the fill style is neither, brush stays Nothing and no fill is painted.
        If aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Custom Then
            If aMenuInfo.MenuBarItemFillStyle = Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.FillGradient Then
                brush = New System.Drawing.Drawing2D.LinearGradientBrush(rct, aMenuInfo.MainMenuSelection_GrColor1, aMenuInfo.MainMenuSelection_GrColor2, 90, False)
            ElseIf aMenuInfo.MenuBarItemFillStyle = Esri.Dorvito.Windows.Component.Globals.MenuBarItemFillStyles.FillSolid Then
                brush = New SolidBrush(aMenuInfo.MainMenuSelection_GrColor1)
            End If
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.ArcGIS Then
            ' Preset styles ignore the fill style, using a top-to-bottom sidebar gradient for the
            ' ArcGIS and Office styles and a solid sidebar colour for the VS.NET styles.
            brush = New System.Drawing.Drawing2D.LinearGradientBrush(rct, Esri.Dorvito.Windows.Component.Globals.ArcGIS_SideBarLeftColor, Esri.Dorvito.Windows.Component.Globals.ArcGIS_SideBarRightColor, 90, False)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2000 Then
            brush = New System.Drawing.Drawing2D.LinearGradientBrush(rct, Esri.Dorvito.Windows.Component.Globals.XPB_SideBarLeftColor, Esri.Dorvito.Windows.Component.Globals.XPB_SideBarRightColor, 90, False)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPOliveGreen Then
            brush = New System.Drawing.Drawing2D.LinearGradientBrush(rct, Esri.Dorvito.Windows.Component.Globals.XPOG_SideBarLeftColor, Esri.Dorvito.Windows.Component.Globals.XPOG_SideBarRightColor, 90, False)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPSilver Then
            brush = New System.Drawing.Drawing2D.LinearGradientBrush(rct, Esri.Dorvito.Windows.Component.Globals.XPS_SideBarLeftColor, Esri.Dorvito.Windows.Component.Globals.XPS_SideBarRightColor, 90, False)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPClassic Then
            brush = New System.Drawing.Drawing2D.LinearGradientBrush(rct, Esri.Dorvito.Windows.Component.Globals.XPCL_SideBarLeftColor, Esri.Dorvito.Windows.Component.Globals.XPCL_SideBarRightColor, 90, False)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPBlue Then
            brush = New SolidBrush(Esri.Dorvito.Windows.Component.Globals.VSDNxpb_SideBarColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPOliveGreen Then
            brush = New SolidBrush(Esri.Dorvito.Windows.Component.Globals.VSDNxpog_SideBarColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPSilver Then
            brush = New SolidBrush(Esri.Dorvito.Windows.Component.Globals.VSDNxps_SideBarColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPClassic Then
            brush = New SolidBrush(Esri.Dorvito.Windows.Component.Globals.VSDNxpcl_SideBarColor)
        End If

        Dim pen As Pen = Nothing
        If aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Custom Then
            pen = New Pen(aMenuInfo.Border_Color)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.ArcGIS Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.ArcGIS_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2000 Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.XPB_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPOliveGreen Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.XPOG_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPSilver Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.XPS_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.Office2003_XPClassic Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.XPCL_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPBlue Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.VSDNxpb_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPOliveGreen Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.VSDNxpog_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPSilver Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.VSDNxps_BorderColor)
        ElseIf aMenuInfo.mnuStyle = Esri.Dorvito.Windows.Component.Globals.MenuStyles.VSDotNetIDE_XPClassic Then
            pen = New Pen(Esri.Dorvito.Windows.Component.Globals.VSDNxpcl_BorderColor)
        End If

        ' The flag paints a horizontal strip from MBMItemSCol toward m_BarColor before the normal
        ' fill and border are drawn over it.
        If aMenuInfo.SSUMBMItem Then

            Dim RECT1 As Rectangle = New Rectangle(e.Bounds.X + 2, e.Bounds.Y + 6, e.Bounds.Width - 3, e.Bounds.Height - 6)
            Dim clrBoundary As Pen = New Pen(aMenuInfo.MBMItemSCol)
            Dim bndMBItem As System.Drawing.Drawing2D.Blend = New System.Drawing.Drawing2D.Blend
            Dim brhMBITem As System.Drawing.Drawing2D.LinearGradientBrush

            bndMBItem.Positions = New Single() {0.0!, 1.0!}
            ' Blend factors give the share of the end colour at each position. The left edge is
            ' 10% MBMItemSCol and 90% m_BarColor, and the right edge is the reverse, so the start
            ' colour dominates on the right.
            bndMBItem.Factors = New Single(1) {}

            bndMBItem.Factors(0) = 0.9!
            bndMBItem.Factors(1) = 0.1!

            brhMBITem = New System.Drawing.Drawing2D.LinearGradientBrush(RECT1, aMenuInfo.MBMItemSCol, aMenuInfo.m_BarColor, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            brhMBITem.Blend = bndMBItem
            e.Graphics.FillRectangle(brhMBITem, RECT1)
            brhMBITem.Dispose()

            ' The strip's outline uses MBMItemSCol and spans one pixel beyond its fill on the
            ' right and bottom, as DrawRectangle does.
            e.Graphics.DrawRectangle(clrBoundary, RECT1)
            clrBoundary.Dispose()

            If Not (brush Is Nothing) Then
                ' When a brush exists, this fill covers columns X+2 to X+W-4 at full height. Only
                ' the strip's last three columns, X+W-3 to X+W-1, stay visible.
                e.Graphics.FillRectangle(brush, e.Bounds.X + 2, e.Bounds.Y + 2, e.Bounds.Width - 5, e.Bounds.Height)
            End If

            If Not pen Is Nothing Then
                e.Graphics.DrawRectangle(pen, e.Bounds.X + 1, e.Bounds.Y + 1, e.Bounds.Width - 5, e.Bounds.Height - 2)
            End If

        Else
            If Not brush Is Nothing Then
                ' Without the strip, the fill's right column (X+W-2) coincides with the border's
                ' right line, which is drawn over it next.
                e.Graphics.FillRectangle(brush, e.Bounds.X + 2, e.Bounds.Y + 2, e.Bounds.Width - 3, e.Bounds.Height - 2)
            End If

            If Not pen Is Nothing Then
                e.Graphics.DrawRectangle(pen, e.Bounds.X + 1, e.Bounds.Y + 1, e.Bounds.Width - 3, e.Bounds.Height - 2)
            End If
        End If

        ' Brush and pen are disposed once here, after whichever branch used them.
        If Not brush Is Nothing Then brush.Dispose()
        If Not pen Is Nothing Then pen.Dispose()

    End Sub

    ''' <summary>
    ''' Builds black pens whose transparency fades with index; the array holds cintShadow entries.
    ''' The pens are returned undisposed, so whoever receives them must dispose them.
    ''' </summary>
    Private Shared Function GetShadowPens() As Pen()
        ' Figure out the colors to use for the shadow.
        Dim pens(cintShadow - 1) As Pen
        Dim value As Integer = 35
        Dim max_value As Integer = cintShadow * value
        For i As Integer = 0 To pens.GetUpperBound(0)
            ' Alpha falls by 35 per step from the maximum of 105, giving alphas 105, 70 and 35 for
            ' indexes 0, 1 and 2, so pens(0) is the darkest.
            pens(i) = New Pen(System.Drawing.Color.FromArgb(max_value - (i * value), System.Drawing.Color.Black))
        Next i

        Return pens
    End Function

End Class
