' Paints owner-drawn Windows Forms menu items in one of several color schemes, chosen per item
' through the menu info that KMMenuSkinner.GetMenuInfo returns. DrawMenuItem is the entry point
' for a DrawItem event. It first clears the background to the right of the left picture strip. It
' then paints either a selection highlight or the sidebar strip, and finally the text, the
' shortcut and either a check box or the item's icon, so that later layers cover earlier ones.
' Each helper looks up the menu info again, builds its own brushes and pens from style-specific
' colors in Globals, and disposes them after drawing. A style that a helper does not list gets no
' brush, so that layer draws nothing.
Imports System.ComponentModel

Public Class MenuItemDrawing
    ''' <summary>
    ''' Used only for GetBarImage in DrawItemPicture; every other lookup goes through GetMenuInfo,
    ''' which is called on the KMMenuSkinner type itself.
    ''' </summary>
    Private mpKMMenuSkinner As KMMenuSkinner
    Public Sub New(ByVal pKMMenuSkinner As KMMenuSkinner)
        mpKMMenuSkinner = pKMMenuSkinner
    End Sub
    ''' <summary>
    ''' Layers one item in a fixed order. A selected item skips DrawPictureArea, so the highlight
    ''' from DrawSelectionRect is what covers the strip; if that item is disabled, DrawSelectionRect
    ''' returns early and this class leaves the strip unpainted. A checked item never shows its bar
    ''' image, because the check box, or the side-bar image, takes the picture strip instead.
    ''' </summary>
    Public Sub DrawMenuItem(ByVal e As System.Windows.Forms.DrawItemEventArgs, ByVal mi As System.Windows.Forms.MenuItem)
        Dim mnuInfo As KMMenuSkinner.MenuInfo

        mnuInfo = KMMenuSkinner.GetMenuInfo(mi)


        ' Runs for every item, selected or not; the unselected branch below runs it a second time
        ' before painting the strip.
        ClearBackGround(e, mi)

        If ((e.State And DrawItemState.Selected) <> 0) Then
            DrawSelectionRect(e, mi)
        Else
            ClearBackGround(e, mi)
            DrawPictureArea(e, mi)
        End If

        ' For a checked item the check box is drawn before the text; for an unchecked item the
        ' picture is drawn after the text.
        If ((e.State And DrawItemState.Checked) <> 0) Then
            DrawCheckBox(e, mi)
            DrawMenuText(e, mi)
        Else
            DrawMenuText(e, mi)
            DrawItemPicture(e, mi)
        End If

    End Sub 'DrawMenuItem

    ''' <summary>
    ''' Fills the area to the right of the picture strip with the style's background brush. The
    ''' window menu and right-to-left menus change which area is filled.
    ''' </summary>
    Public Sub ClearBackGround(ByVal e As DrawItemEventArgs, ByVal menu_item As MenuItem)
        Dim BackBrush As System.Drawing.Brush = Nothing
        Dim wholeMenu As Rectangle

        ' Skips the 23-pixel left strip. For example, bounds X=0, Width=200 give X=23, Width=177.
        wholeMenu = New Rectangle(e.Bounds.X + 23, e.Bounds.Y, e.Bounds.Width - 23, e.Bounds.Height)

        Dim mnuInfo As KMMenuSkinner.MenuInfo = KMMenuSkinner.GetMenuInfo(menu_item)

        ' For Custom, the BackColor_Style picks among a solid color, a fixed
        ' WhiteSmoke-to-DarkGray horizontal gradient, a gradient from two chosen colors with a
        ' chosen mode, or plain white.
        If mnuInfo.mnuStyle = Globals.MenuStyles.Custom Then
            If mnuInfo.BackColor_Style = Globals.BackColorStyles.CustomColor Then
                BackBrush = New SolidBrush(mnuInfo.Back_Color)
            ElseIf mnuInfo.BackColor_Style = Globals.BackColorStyles.DefaultColor Then
                BackBrush = New System.Drawing.Drawing2D.LinearGradientBrush(wholeMenu, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DarkGray, Drawing2D.LinearGradientMode.Horizontal)
            ElseIf mnuInfo.BackColor_Style = Globals.BackColorStyles.GradientColor Then
                BackBrush = New Drawing2D.LinearGradientBrush(wholeMenu, mnuInfo.Back_GrColor1, mnuInfo.Back_GrColor2, mnuInfo.BackColor_GrMode)
            ElseIf mnuInfo.BackColor_Style = Globals.BackColorStyles.None Then
                BackBrush = New SolidBrush(System.Drawing.Color.White)
            End If
        ElseIf mnuInfo.mnuStyle = Globals.MenuStyles.ArcGIS Then
            BackBrush = New SolidBrush(Globals.ArcGIS_ToolStripBackgroundColor)
        ElseIf mnuInfo.mnuStyle = Globals.MenuStyles.ArcMap OrElse mnuInfo.mnuStyle = Globals.MenuStyles.Office2003_XPClassic OrElse mnuInfo.mnuStyle = Globals.MenuStyles.Office2003_XPOliveGreen OrElse mnuInfo.mnuStyle = Globals.MenuStyles.Office2003_XPSilver OrElse mnuInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPBlue OrElse mnuInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPClassic OrElse mnuInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPOliveGreen OrElse mnuInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPSilver Then
            BackBrush = New SolidBrush(Color.White)
        End If

        ' The window menu releases any earlier brush, uses the bar color instead, and grows the
        ' rectangle back 24 pixels to the left so it also covers the strip: X=23, Width=177
        ' becomes X=-1, Width=201.
        If (KMMenuSkinner.WindowMenu(menu_item) = True) Then
            If (Not (BackBrush Is Nothing)) Then BackBrush.Dispose()
            BackBrush = New SolidBrush(mnuInfo.m_BarColor)
            wholeMenu.X = wholeMenu.X - 24
            wholeMenu.Width = wholeMenu.Width + 24
        End If

        ' Right-to-left menus shift the fill left without widening it: X=23 becomes X=-1, Width
        ' stays 177, so the unfilled 24 pixels move to the right edge.
        If ((KMMenuSkinner.RTLMenu(menu_item) = True) And (KMMenuSkinner.WindowMenu(menu_item) = False)) Then
            wholeMenu.Offset(-24, 0)
        End If

        If (Not (BackBrush Is Nothing)) Then
            e.Graphics.FillRectangle(BackBrush, wholeMenu)
            BackBrush.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Paints the label, or a separator line for an item whose text is "-". Color and font depend
    ''' on the enabled and selected state and on the style.
    ''' </summary>
    Private Sub DrawMenuText(ByVal e As System.Windows.Forms.DrawItemEventArgs, ByVal mi As System.Windows.Forms.MenuItem)
        Dim sBrush As Brush = Nothing
        Dim barInfo As KMMenuSkinner.MenuInfo = KMMenuSkinner.GetMenuInfo(mi)
        Dim pen_Line As Pen = Nothing

        'get menu separator pen
        If (barInfo.mnuStyle = Globals.MenuStyles.Custom) Then
            ' This pen is drawn with only on the separator path. ArcMap gets no pen, so its
            ' separators draw no line.
            pen_Line = New Pen(SystemColors.GrayText)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.ArcGIS) Then
            pen_Line = New Pen(Globals.ArcGIS_SepLineColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPBlue) Then
            pen_Line = New Pen(Globals.XPB_SepLineColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPOliveGreen) Then
            pen_Line = New Pen(Globals.XPOG_SepLineColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPSilver) Then
            pen_Line = New Pen(Globals.XPS_SepLineColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPClassic) Then
            pen_Line = New Pen(Globals.XPCL_SepLineColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPBlue) Then
            pen_Line = New Pen(Globals.VSDNxpb_SepLineColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPOliveGreen) Then
            pen_Line = New Pen(Globals.VSDNxpog_SepLineColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPSilver) Then
            pen_Line = New Pen(Globals.VSDNxps_SepLineColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPClassic) Then
            pen_Line = New Pen(Globals.VSDNxpcl_SepLineColor)
        End If

        'draw a separator
        If (mi.Text = "-") Then
            If (Not (pen_Line Is Nothing)) Then
                e.Graphics.DrawLine(pen_Line, e.Bounds.X + Globals.PIC_AREA_SIZE + 3, e.Bounds.Y + 2, e.Bounds.Width, e.Bounds.Y + 2)
                pen_Line.Dispose()
            End If
            ' Leaves before any brush or StringFormat exists, so only the pen needed disposing on
            ' this path.
            Exit Sub
        End If

        Dim sFormat As StringFormat = New StringFormat()
        sFormat.LineAlignment = StringAlignment.Center
        ' Y and Height follow the item, but X is fixed at PIC_AREA_SIZE+2 from the Graphics origin
        ' rather than from e.Bounds.X. The text is centered vertically through sFormat.
        Dim sRect As System.Drawing.RectangleF = New System.Drawing.RectangleF(Globals.PIC_AREA_SIZE + 2, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
        ' Removes every ampersand, not only mnemonic markers: "Save && Exit" draws as "Save  Exit"
        ' with two spaces.
        Dim sText As String = mi.Text.Replace("&", "")

        ' Disabled items keep this font; only enabled items reassign it below.
        Dim m_Font As Font = barInfo.MenuFont
        ' Disabled items keep the normal menu font set above and are grayed. Only the Custom style
        ' changes font and color when an item is highlighted.
        If (mi.Enabled) Then
            If ((e.State And DrawItemState.Selected) <> 0) Then
                If (barInfo.mnuStyle = Globals.MenuStyles.Custom) Then
                    sBrush = New SolidBrush(barInfo.HiLiteFontColor)
                    m_Font = barInfo.HiliteFont
                Else
                    sBrush = New SolidBrush(barInfo.MenuFontColor)
                    m_Font = barInfo.MenuFont
                End If
            Else
                sBrush = New SolidBrush(barInfo.MenuFontColor)
                m_Font = barInfo.MenuFont
            End If
        Else
            sBrush = New SolidBrush(SystemColors.GrayText)
        End If

        'draw the text
        e.Graphics.DrawString(sText, m_Font, sBrush, sRect, sFormat)

        ' The shortcut reuses the same font and brush, so it is grayed or highlighted together
        ' with the label. The brush is disposed only after this call returns.
        DrawShortCutText(e, mi, m_Font, sBrush)
        sBrush.Dispose()
        sFormat.Dispose()
        If (Not (pen_Line Is Nothing)) Then pen_Line.Dispose()
    End Sub 'DrawMenuText


    ''' <summary>
    ''' Draws the item's shortcut key text near the right edge, but only when the item shows a
    ''' shortcut and has one set.
    ''' </summary>
    Private Sub DrawShortCutText(ByVal e As System.Windows.Forms.DrawItemEventArgs, ByVal mi As System.Windows.Forms.MenuItem, ByVal fnt As System.Drawing.Font, ByVal txtBrsh As System.Drawing.Brush)
        Dim mnuInfo As KMMenuSkinner.MenuInfo = KMMenuSkinner.GetMenuInfo(mi)
        If (mi.ShowShortcut) AndAlso (mi.Shortcut <> Shortcut.None) Then
            ' Shortcut values share the Keys numeric encoding, so after this cast the Keys
            ' TypeConverter produces the display text; for example, Shortcut.CtrlS gives "Ctrl+S".
            Dim k As Keys = CType(mi.Shortcut, Keys)
            Dim converter As TypeConverter = TypeDescriptor.GetConverter(GetType(System.Windows.Forms.Keys))
            Dim s As String = converter.ConvertToString(k)

            Dim mSz As SizeF = e.Graphics.MeasureString(s, fnt)
            ' Ends PIC_AREA_SIZE pixels short of the right edge. With Width 200 and a measured
            ' width of 40.4, Convert.ToInt32 gives 40, so the box starts at 160 - PIC_AREA_SIZE
            ' and is 45 wide. X is not offset by e.Bounds.X.
            Dim sRect As New RectangleF(e.Bounds.Width - Convert.ToInt32(mSz.Width) - Globals.PIC_AREA_SIZE, e.Bounds.Y, Convert.ToInt32(mSz.Width) + 5, e.Bounds.Height)
            Dim StrFrmt As New StringFormat()
            ' With right-to-left layout, the default near alignment puts the text against the
            ' box's right side, so the 5 spare pixels fall on the left.
            StrFrmt.FormatFlags = StringFormatFlags.DirectionRightToLeft
            StrFrmt.LineAlignment = StringAlignment.Center

            e.Graphics.DrawString(s, fnt, txtBrsh, sRect, StrFrmt)

        End If
    End Sub 'DrawShortCutText


    ''' <summary>
    ''' Paints the left picture strip behind an unselected item's icon.
    ''' </summary>
    Private Sub DrawPictureArea(ByVal e As System.Windows.Forms.DrawItemEventArgs, ByVal mi As System.Windows.Forms.MenuItem)

        Dim barInfo As KMMenuSkinner.MenuInfo = KMMenuSkinner.GetMenuInfo(mi)
        ' One pixel left of the bounds, PIC_AREA_SIZE wide and the full item height.
        Dim r As Rectangle = New Rectangle(e.Bounds.X - 1, e.Bounds.Y, Globals.PIC_AREA_SIZE, e.Bounds.Height)
        Dim brush_sidebar As Brush = Nothing

        ' Angle 180 runs the gradient leftward, so the RightColor lands on the right edge and the
        ' LeftColor on the left. The two fill styles differ only for Custom, which draws a solid
        ' LeftColor under Original; the VSDotNetIDE styles are solid in both. Any other fill
        ' style, or an unlisted style such as ArcMap, leaves brush_sidebar as Nothing and the
        ' strip unpainted.
        If barInfo.MenuBarItemFillStyle = Globals.MenuBarItemFillStyles.FillGradient Then
            If (barInfo.mnuStyle = Globals.MenuStyles.Custom) Then
                brush_sidebar = New System.Drawing.Drawing2D.LinearGradientBrush _
                (r, barInfo.SideBar_RightColor, barInfo.SideBar_LeftColor, 180.0!, False)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.ArcGIS) Then
                brush_sidebar = New System.Drawing.Drawing2D.LinearGradientBrush _
                (r, Globals.ArcGIS_SideBarRightColor, Globals.ArcGIS_SideBarLeftColor, 180.0!, False)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPBlue) Then
                brush_sidebar = New System.Drawing.Drawing2D.LinearGradientBrush _
                (r, Globals.XPB_SideBarRightColor, Globals.XPB_SideBarLeftColor, 180.0!, False)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPOliveGreen) Then
                brush_sidebar = New System.Drawing.Drawing2D.LinearGradientBrush _
                (r, Globals.XPOG_SideBarRightColor, Globals.XPOG_SideBarLeftColor, 180.0!, False)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPSilver) Then
                brush_sidebar = New System.Drawing.Drawing2D.LinearGradientBrush _
                (r, Globals.XPS_SideBarRightColor, Globals.XPS_SideBarLeftColor, 180.0!, False)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPClassic) Then
                brush_sidebar = New System.Drawing.Drawing2D.LinearGradientBrush _
                (r, Globals.XPCL_SideBarRightColor, Globals.XPCL_SideBarLeftColor, 180.0!, False)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPBlue) Then
                brush_sidebar = New SolidBrush(Globals.VSDNxpb_SideBarColor)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPOliveGreen) Then
                brush_sidebar = New SolidBrush(Globals.VSDNxpog_SideBarColor)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPSilver) Then
                brush_sidebar = New SolidBrush(Globals.VSDNxps_SideBarColor)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPClassic) Then
                brush_sidebar = New SolidBrush(Globals.VSDNxpcl_SideBarColor)
            End If
        ElseIf barInfo.MenuBarItemFillStyle = Globals.MenuBarItemFillStyles.Original Then
            If (barInfo.mnuStyle = Globals.MenuStyles.Custom) Then
                brush_sidebar = New SolidBrush(barInfo.SideBar_LeftColor)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.ArcGIS) Then
                brush_sidebar = New System.Drawing.Drawing2D.LinearGradientBrush _
                (r, Globals.ArcGIS_SideBarRightColor, Globals.ArcGIS_SideBarLeftColor, 180.0!, False)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPBlue) Then
                brush_sidebar = New System.Drawing.Drawing2D.LinearGradientBrush _
                (r, Globals.XPB_SideBarRightColor, Globals.XPB_SideBarLeftColor, 180.0!, False)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPOliveGreen) Then
                brush_sidebar = New System.Drawing.Drawing2D.LinearGradientBrush _
                (r, Globals.XPOG_SideBarRightColor, Globals.XPOG_SideBarLeftColor, 180.0!, False)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPSilver) Then
                brush_sidebar = New System.Drawing.Drawing2D.LinearGradientBrush _
                (r, Globals.XPS_SideBarRightColor, Globals.XPS_SideBarLeftColor, 180.0!, False)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPClassic) Then
                brush_sidebar = New System.Drawing.Drawing2D.LinearGradientBrush _
                (r, Globals.XPCL_SideBarRightColor, Globals.XPCL_SideBarLeftColor, 180.0!, False)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPBlue) Then
                brush_sidebar = New SolidBrush(Globals.VSDNxpb_SideBarColor)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPOliveGreen) Then
                brush_sidebar = New SolidBrush(Globals.VSDNxpog_SideBarColor)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPSilver) Then
                brush_sidebar = New SolidBrush(Globals.VSDNxps_SideBarColor)
            ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPClassic) Then
                brush_sidebar = New SolidBrush(Globals.VSDNxpcl_SideBarColor)
            End If
        End If


        If (Not (brush_sidebar Is Nothing)) Then
            e.Graphics.FillRectangle(brush_sidebar, r)
            brush_sidebar.Dispose()
        End If

    End Sub ' DrawPictureArea

    ''' <summary>
    ''' Draws the item's bar image in the picture strip. A selected item gets the effect set by
    ''' Icon_Style, an unselected item is drawn plainly, and a disabled item is drawn grayed.
    ''' </summary>
    Private Sub DrawItemPicture(ByVal e As System.Windows.Forms.DrawItemEventArgs, ByVal mi As System.Windows.Forms.MenuItem)
        Dim mnuInfo As KMMenuSkinner.MenuInfo = KMMenuSkinner.GetMenuInfo(mi)
        Dim itemImg As Image = mpKMMenuSkinner.GetBarImage(mi)

        If Not (itemImg Is Nothing) Then
            Dim wid As Integer
            Dim hgt As Integer
            ' Caps the drawn size at 16x16; a smaller image keeps its own size.
            If itemImg.Width > 16 Then
                wid = 16
            Else
                wid = itemImg.Width
            End If
            If itemImg.Height > 16 Then
                hgt = 16
            Else
                hgt = itemImg.Height
            End If

            Dim ix As Integer = e.Bounds.X + 3
            ' The / operator gives a Double that is rounded to Integer on assignment. Height 22
            ' with hgt 16 gives 3; Height 23 gives 3.5, which rounds to the even value 4.
            Dim iy As Integer = e.Bounds.Y + (e.Bounds.Height - hgt) / 2
            Dim r As New Rectangle(ix, iy, wid, hgt)

            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.Default

            If mi.Enabled Then
                If ((e.State And DrawItemState.Selected) <> 0) Then
                    If (mnuInfo.Icon_Style = Globals.IconStyle.IconNone) Then 'just draw the image with no effects if no style set
                        e.Graphics.DrawImage(itemImg, ix, iy, wid, hgt)     'will draw if image is larger than area set aside
                    ElseIf (mnuInfo.Icon_Style = Globals.IconStyle.IconShadow) Then
                        ' Builds a silhouette. Each pixel in the wid x hgt corner with alpha above
                        ' 32 becomes ControlDark; fainter pixels and pixels outside that corner
                        ' keep their color.
                        Dim Shadow As Bitmap = New Bitmap(itemImg)

                        For x As Integer = 0 To wid - 1
                            For y As Integer = 0 To hgt - 1
                                If Shadow.GetPixel(x, y).A > 32 Then
                                    Shadow.SetPixel(x, y, SystemColors.ControlDark)
                                End If
                            Next
                        Next


                        ' The shadow moves one pixel down-right and the image one pixel up-left,
                        ' so the icon sits two pixels diagonally above its shadow.
                        Dim ShadowDest As Rectangle = r
                        ShadowDest.Offset(1, 1)
                        ' This overload copies only the top-left 16x16 pixels of the source image
                        ' without scaling it. The unselected path below scales the whole image
                        ' into wid x hgt instead, so a large icon can look different when it is
                        ' highlighted.
                        e.Graphics.DrawImage(Shadow, ShadowDest, 0, 0, 16, 16, GraphicsUnit.Pixel)
                        Shadow.Dispose()

                        r.Offset(-1, -1)
                        e.Graphics.DrawImage(itemImg, r, 0, 0, 16, 16, GraphicsUnit.Pixel)
                    ElseIf (mnuInfo.Icon_Style = Globals.IconStyle.IconBump) Then
                        Dim iconBorder As Rectangle = r
                        ' The border is inflated 3 pixels on each side, so a 16x16 icon gets a
                        ' 22x22 frame. The highlight from DrawSelectionRect starts to the right of it.
                        iconBorder.Inflate(3, 3)
                        ' Each bordered style frames the icon with a different Border3DStyle and
                        ' then draws the icon at r. DrawSelectionRect leaves these styles a
                        ' 24-pixel gap on the left.
                        ControlPaint.DrawBorder3D(e.Graphics, iconBorder, Border3DStyle.Bump)
                        e.Graphics.DrawImage(itemImg, r, 0, 0, 16, 16, GraphicsUnit.Pixel)
                    ElseIf (mnuInfo.Icon_Style = Globals.IconStyle.IconEtched) Then
                        Dim iconBorder As Rectangle = r
                        iconBorder.Inflate(3, 3)
                        ControlPaint.DrawBorder3D(e.Graphics, iconBorder, Border3DStyle.Etched)
                        e.Graphics.DrawImage(itemImg, r, 0, 0, 16, 16, GraphicsUnit.Pixel)
                    ElseIf (mnuInfo.Icon_Style = Globals.IconStyle.IconFlat) Then
                        Dim iconBorder As Rectangle = r
                        iconBorder.Inflate(3, 3)
                        ControlPaint.DrawBorder3D(e.Graphics, iconBorder, Border3DStyle.Flat)
                        e.Graphics.DrawImage(itemImg, r, 0, 0, 16, 16, GraphicsUnit.Pixel)
                    ElseIf (mnuInfo.Icon_Style = Globals.IconStyle.IconRaisedInner) Then
                        Dim iconBorder As Rectangle = r
                        iconBorder.Inflate(3, 3)
                        ControlPaint.DrawBorder3D(e.Graphics, iconBorder, Border3DStyle.RaisedInner)
                        e.Graphics.DrawImage(itemImg, r, 0, 0, 16, 16, GraphicsUnit.Pixel)
                    ElseIf (mnuInfo.Icon_Style = Globals.IconStyle.IconRaisedOuter) Then
                        Dim iconBorder As Rectangle = r
                        iconBorder.Inflate(3, 3)
                        ControlPaint.DrawBorder3D(e.Graphics, iconBorder, Border3DStyle.RaisedOuter)
                        e.Graphics.DrawImage(itemImg, r, 0, 0, 16, 16, GraphicsUnit.Pixel)
                    ElseIf (mnuInfo.Icon_Style = Globals.IconStyle.IconSunken) Then
                        Dim iconBorder As Rectangle = r
                        iconBorder.Inflate(3, 3)
                        ControlPaint.DrawBorder3D(e.Graphics, iconBorder, Border3DStyle.Sunken)
                        e.Graphics.DrawImage(itemImg, r, 0, 0, 16, 16, GraphicsUnit.Pixel)
                    ElseIf (mnuInfo.Icon_Style = Globals.IconStyle.IconSunkenInner) Then
                        Dim iconBorder As Rectangle = r
                        iconBorder.Inflate(3, 3)
                        ControlPaint.DrawBorder3D(e.Graphics, iconBorder, Border3DStyle.SunkenInner)
                        e.Graphics.DrawImage(itemImg, r, 0, 0, 16, 16, GraphicsUnit.Pixel)
                    ElseIf (mnuInfo.Icon_Style = Globals.IconStyle.IconSunkenOuter) Then
                        Dim iconBorder As Rectangle = r
                        iconBorder.Inflate(3, 3)
                        ControlPaint.DrawBorder3D(e.Graphics, iconBorder, Border3DStyle.SunkenOuter)
                        e.Graphics.DrawImage(itemImg, r, 0, 0, 16, 16, GraphicsUnit.Pixel)
                    End If
                Else 'not selected
                    e.Graphics.DrawImage(itemImg, ix, iy, wid, hgt) 'just draw the image normally
                End If
            ElseIf ((e.State And DrawItemState.Disabled) <> 0) Then
                ' The grayed image is drawn at its full size, without the 16-pixel cap. An item
                ' whose Enabled is false but whose state lacks the Disabled bit gets no picture.
                ControlPaint.DrawImageDisabled(e.Graphics, itemImg, ix, iy, SystemColors.GrayText)

            End If
        End If
    End Sub 'DrawItemPicture

    ''' <summary>
    ''' Fills and outlines the highlight for a selected item using the style's colors.
    ''' </summary>
    Private Sub DrawSelectionRect(ByVal e As System.Windows.Forms.DrawItemEventArgs, ByVal mi As System.Windows.Forms.MenuItem)
        Dim barInfo As KMMenuSkinner.MenuInfo = KMMenuSkinner.GetMenuInfo(mi)

        ' Disabled items return before any brush is made, so they get no highlight.
        If (mi.Enabled = False) Then Exit Sub

        Dim brush_sel As Brush = Nothing
        Dim pen_sel As Pen = Nothing

        ' ArcMap is not listed, so for that style no fill or outline is drawn.
        If (barInfo.mnuStyle = Globals.MenuStyles.Custom) Then
            brush_sel = New SolidBrush(barInfo.HiLite_Color)
            pen_sel = New Pen(barInfo.Border_Color)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.ArcGIS) Then
            brush_sel = New SolidBrush(Globals.ArcGIS_HiLiteColor)
            pen_sel = New Pen(Globals.ArcGIS_BorderColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPBlue) Then
            brush_sel = New SolidBrush(Globals.XPB_HiLiteColor)
            pen_sel = New Pen(Globals.XPB_BorderColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPOliveGreen) Then
            brush_sel = New SolidBrush(Globals.XPOG_HiLiteColor)
            pen_sel = New Pen(Globals.XPOG_BorderColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPSilver) Then
            brush_sel = New SolidBrush(Globals.XPS_HiLiteColor)
            pen_sel = New Pen(Globals.XPS_BorderColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.Office2003_XPClassic) Then
            brush_sel = New SolidBrush(Globals.XPCL_HiLiteColor)
            pen_sel = New Pen(Globals.XPCL_BorderColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPBlue) Then
            brush_sel = New SolidBrush(Globals.VSDNxpb_HiLiteColor)
            pen_sel = New Pen(Globals.VSDNxpb_BorderColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPOliveGreen) Then
            brush_sel = New SolidBrush(Globals.VSDNxpog_HiLiteColor)
            pen_sel = New Pen(Globals.VSDNxpog_BorderColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPSilver) Then
            brush_sel = New SolidBrush(Globals.VSDNxps_HiLiteColor)
            pen_sel = New Pen(Globals.VSDNxps_BorderColor)
        ElseIf (barInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPClassic) Then
            brush_sel = New SolidBrush(Globals.VSDNxpcl_HiLiteColor)
            pen_sel = New Pen(Globals.VSDNxpcl_BorderColor)
        End If

        Dim selRect As Rectangle

        ' Without a bordered icon the highlight spans the whole item. The 1-pixel reduction keeps
        ' the outline, which DrawRectangle draws one pixel wider and taller than the rectangle,
        ' inside the bounds. Bordered styles start 24 pixels in: bounds X=0, Width=200, Height=22
        ' give 24,0,175,21, so the right edge still ends at pixel 199.
        If (barInfo.Icon_Style = Globals.IconStyle.IconNone) OrElse (barInfo.Icon_Style = Globals.IconStyle.IconShadow) Then
            selRect = New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height - 1)
        Else

            selRect = New Rectangle(e.Bounds.Left + 24, e.Bounds.Y, e.Bounds.Width - 25, e.Bounds.Height - 1)
        End If

        If (Not (brush_sel Is Nothing)) Then
            e.Graphics.FillRectangle(brush_sel, selRect)
            brush_sel.Dispose()
        End If
        If (Not (pen_sel Is Nothing)) Then
            e.Graphics.DrawRectangle(pen_sel, selRect)
            pen_sel.Dispose()
        End If
    End Sub 'DrawSelectionRect


    ''' <summary>
    ''' Draws the check box in the picture strip, then either a tick or the menu's side-bar image
    ''' inside it.
    ''' </summary>
    Private Sub DrawCheckBox(ByVal e As System.Windows.Forms.DrawItemEventArgs, ByVal mi As System.Windows.Forms.MenuItem)

        Dim mnuInfo As KMMenuSkinner.MenuInfo = KMMenuSkinner.GetMenuInfo(mi)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.Default
        ' A 19x19 box one pixel in from the item's top-left; its outline reaches 20 pixels wide.
        Dim ChkBoxRect As Rectangle = New Rectangle(e.Bounds.X + 1, e.Bounds.Y + 1, 19, 19)
        Dim DarkPen As Pen = New Pen(Color.Black, 1.7F)
        Dim TheImgColor As System.Drawing.Color
        Dim TheChkNormColor As System.Drawing.Color
        Dim TheChkHiColor As System.Drawing.Color
        Dim TheBorderColor As System.Drawing.Color

        ' For a style not listed here, all three colors keep their default empty Color value.
        If (mnuInfo.mnuStyle = Globals.MenuStyles.Custom) Then
            TheChkNormColor = mnuInfo.ChkBoxBack_Color
            TheChkHiColor = mnuInfo.ChkBoxHiLite_Color
            TheBorderColor = mnuInfo.Border_Color
        ElseIf (mnuInfo.mnuStyle = Globals.MenuStyles.ArcGIS) Then
            TheChkNormColor = Globals.ArcGIS_ChkNormalColor
            TheChkHiColor = Globals.ArcGIS_ChkHiLiteColor
            TheBorderColor = Globals.ArcGIS_BorderColor
        ElseIf (mnuInfo.mnuStyle = Globals.MenuStyles.Office2003_XPBlue) Then
            TheChkNormColor = Globals.XPB_ChkNormalColor
            TheChkHiColor = Globals.XPB_ChkHiLiteColor
            TheBorderColor = Globals.XPB_BorderColor
        ElseIf (mnuInfo.mnuStyle = Globals.MenuStyles.Office2003_XPOliveGreen) Then
            TheChkNormColor = Globals.XPOG_ChkNormalColor
            TheChkHiColor = Globals.XPOG_ChkHiLiteColor
            TheBorderColor = Globals.XPOG_BorderColor
        ElseIf (mnuInfo.mnuStyle = Globals.MenuStyles.Office2003_XPSilver) Then
            TheChkNormColor = Globals.XPS_ChkNormalColor
            TheChkHiColor = Globals.XPS_ChkHiLiteColor
            TheBorderColor = Globals.XPS_BorderColor
        ElseIf (mnuInfo.mnuStyle = Globals.MenuStyles.Office2003_XPClassic) Then
            TheChkNormColor = Globals.XPCL_ChkNormalColor
            TheChkHiColor = Globals.XPCL_ChkHiLiteColor
            TheBorderColor = Globals.XPCL_BorderColor
        ElseIf (mnuInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPBlue) Then
            TheChkNormColor = Globals.VSDNxpb_ChkNormalColor
            TheChkHiColor = Globals.VSDNxpb_ChkHiLiteColor
            TheBorderColor = Globals.VSDNxpb_BorderColor
        ElseIf (mnuInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPOliveGreen) Then
            TheChkNormColor = Globals.VSDNxpog_ChkNormalColor
            TheChkHiColor = Globals.VSDNxpog_ChkHiLiteColor
            TheBorderColor = Globals.VSDNxpog_BorderColor
        ElseIf (mnuInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPSilver) Then
            TheChkNormColor = Globals.VSDNxps_ChkNormalColor
            TheChkHiColor = Globals.VSDNxps_ChkHiLiteColor
            TheBorderColor = Globals.VSDNxps_BorderColor
        ElseIf (mnuInfo.mnuStyle = Globals.MenuStyles.VSDotNetIDE_XPClassic) Then
            TheChkNormColor = Globals.VSDNxpcl_ChkNormalColor
            TheChkHiColor = Globals.VSDNxpcl_ChkHiLiteColor
            TheBorderColor = Globals.VSDNxpcl_BorderColor
        End If

        ' A selected item fills the box with the highlight color, any other item with the normal
        ' color; both use the same border color.
        If ((e.State And DrawItemState.Selected) <> 0) Then
            Using chkBrush As New SolidBrush(TheChkHiColor), chkPen As New Pen(TheBorderColor)
                e.Graphics.FillRectangle(chkBrush, ChkBoxRect)
                e.Graphics.DrawRectangle(chkPen, ChkBoxRect)
            End Using
        Else
            Using chkBrush As New SolidBrush(TheChkNormColor), chkPen As New Pen(TheBorderColor)
                e.Graphics.FillRectangle(chkBrush, ChkBoxRect)
                e.Graphics.DrawRectangle(chkPen, ChkBoxRect)
            End Using
        End If

        ' When the menu info carries a SideBarImage, that image replaces the drawn tick.
        Dim TheMenuImg As Image = mnuInfo.SideBarImage
        If IsNothing(TheMenuImg) Then


            ' Six points drawn as one open polyline trace a tick. It spans x 7 to 13 from the
            ' Graphics origin, not offset by e.Bounds.X, and 8 to 13 pixels below the item's top,
            ' which falls inside ChkBoxRect when X is 0.
            Dim ChkPoints() As Point = New Point(5) {}
            ChkPoints(0) = New Point(7, e.Bounds.Top + 10)
            ChkPoints(1) = New Point(9, e.Bounds.Top + 12)
            ChkPoints(2) = New Point(13, e.Bounds.Top + 8)
            ChkPoints(3) = New Point(13, e.Bounds.Top + 9)
            ChkPoints(4) = New Point(9, e.Bounds.Top + 13)
            ChkPoints(5) = New Point(7, e.Bounds.Top + 11)

            ' The tick color follows the Disabled state bit, whereas the image branch below tests
            ' mi.Enabled instead.
            If ((e.State And DrawItemState.Disabled) = 0) Then
                Using tickPen As New Pen(Color.Black, 1.5F)
                    e.Graphics.DrawLines(tickPen, ChkPoints)
                End Using
            Else
                Using tickPen As New Pen(Color.Gray, 1.5F)
                    e.Graphics.DrawLines(tickPen, ChkPoints)
                End Using
            End If

        Else
            ' The image is scaled into a 16x16 square 3 pixels in from the corner; the disabled
            ' form is drawn at the image's own size from the same corner.
            Dim IconRect As Rectangle = New Rectangle(e.Bounds.X + 3, e.Bounds.Y + 3, 16, 16)
            Dim bmpChk As Bitmap = New Bitmap(TheMenuImg, 16, 16)

            If mi.Enabled = True Then
                e.Graphics.DrawImage(TheMenuImg, IconRect)
            Else
                ControlPaint.DrawImageDisabled(e.Graphics, TheMenuImg, IconRect.X, IconRect.Y, SystemColors.GrayText)

            End If
            bmpChk.Dispose()
        End If
        DarkPen.Dispose()

    End Sub 'DrawCheckBox

End Class
