''' <summary>
''' Paints Windows Forms tool strips, menus and their items with a fixed palette of gradient
''' backgrounds, blue selection frames and light check boxes, and keeps item text black. ToolStrip
''' calls the Initialize hooks when the renderer is attached and the OnRender hooks on each paint.
''' Every override lets the base renderer draw first and then paints over that result, so the custom
''' look is what shows. Button-type backgrounds are built from two filled rectangles: an outer one
''' in a border color and an inner one inset by one pixel, which leaves a 1-pixel frame. The colors
''' are instance fields that all the hooks share.
''' </summary>
Public Class ArcGISToolstripRenderer
    Inherits ToolStripRenderer

    ''' <summary>
    ''' Gradient end color, used for the bottom of the strip background and the right side of the
    ''' image margin; colorImageMarginWhite is the start color of both gradients.
    ''' </summary>
    Private colorImageMarginGray As Color = Color.FromArgb(255, 195, 195, 172)
    Private colorImageMarginWhite As Color = Color.FromArgb(255, 252, 252, 249)
    Private colorChecked As Color = Color.FromArgb(255, 225, 230, 232)
    Private colorCheckedSelect As Color = Color.FromArgb(255, 152, 181, 226)
    Private colorCheckedBorder As Color = Color.FromArgb(255, 49, 106, 197)
    Private colorSeperator As Color = Color.FromArgb(255, 197, 194, 184)
    ''' <summary>
    ''' Fill for menu item rows, for horizontal separator rows and for the pressed state of split
    ''' and drop-down buttons.
    ''' </summary>
    Private colorToolStripBackground As Color = Color.FromArgb(255, 252, 252, 249)
    Private colorToolStripBorder As Color = Color.FromArgb(255, 138, 134, 122)
    ''' <summary>
    ''' Inner fill of hovered menu items and buttons; colorSelectItemBorder frames it and also draws
    ''' the split-button divider line.
    ''' </summary>
    Private colorSelectItemBackground As Color = Color.FromArgb(255, 193, 210, 238)
    Private colorSelectItemBorder As Color = Color.FromArgb(255, 49, 106, 197)

    '处理item颜色
    Protected Overrides Sub InitializeItem(ByVal item As ToolStripItem)
        MyBase.InitializeItem(item)
        ' Runs once for each item as it is set up, so its text starts black before any paint hook
        ' sets the color again.
        item.ForeColor = Color.Black
    End Sub

    '处理toolstrip颜色
    Protected Overrides Sub Initialize(ByVal toolStrip As ToolStrip)
        MyBase.Initialize(toolStrip)
        toolStrip.ForeColor = Color.Black
    End Sub

    '背景色
    Protected Overrides Sub OnRenderToolStripBackground(ByVal e As ToolStripRenderEventArgs)
        MyBase.OnRenderToolStripBackground(e)
        ' Vertical mode runs the gradient from white at the top edge to gray at the bottom of the
        ' affected bounds.
        Using Brush As New System.Drawing.Drawing2D.LinearGradientBrush(e.AffectedBounds, colorImageMarginWhite, colorImageMarginGray, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(Brush, e.AffectedBounds)
        End Using
    End Sub

    '边界颜色
    Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)
        MyBase.OnRenderToolStripBorder(e)
        Dim rect As Rectangle = e.AffectedBounds
        Using borderPen As New Pen(colorToolStripBorder)
            ' Only the bottom edge gets a border. Bottom is one past the last row, so Bottom - 1
            ' is the last visible pixel row.
            e.Graphics.DrawLine(borderPen, rect.Left, rect.Bottom - 1, rect.Right, rect.Bottom - 1)
        End Using
    End Sub

    Protected Overrides Sub OnRenderImageMargin(ByVal e As ToolStripRenderEventArgs)
        MyBase.OnRenderImageMargin(e)
        ' Horizontal mode shades the margin from white on the left to gray on the right.
        Using Brush As New System.Drawing.Drawing2D.LinearGradientBrush(e.AffectedBounds, colorImageMarginWhite, colorImageMarginGray, Drawing2D.LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(Brush, e.AffectedBounds)
        End Using
    End Sub

    Protected Overrides Sub OnRenderItemCheck(ByVal e As ToolStripItemImageRenderEventArgs)
        MyBase.OnRenderItemCheck(e)
        ' Draw the check outer box
        Dim outerBox As New Rectangle(4, 1, 19, 19)
        ' The outer 19x19 box at (4,1) and the inner 17x17 box at (5,2) share a centre, so after
        ' both fills a 1-pixel border in colorCheckedBorder remains on every side.
        Dim MargeInterior As New Rectangle(5, 2, 17, 17)
        Dim brushOuter As New SolidBrush(colorCheckedBorder)
        e.Graphics.FillRectangle(brushOuter, outerBox)
        ' Draw the inner box
        Dim brushInner As SolidBrush = Nothing
        ' A checked item that is also hovered gets the darker fill; otherwise it gets the plain
        ' check fill.
        If e.Item.Selected Then
            brushInner = New SolidBrush(colorCheckedSelect)
        Else
            brushInner = New SolidBrush(colorChecked)
        End If
        e.Graphics.FillRectangle(brushInner, MargeInterior)
        brushOuter.Dispose()
        brushInner.Dispose()
        ' Draw the icon at position offset horizontally by -1. So in the +2/-2 area.
        e.Graphics.DrawImage(e.Image, New Point(5, 3))
    End Sub

    Protected Overrides Sub OnRenderSeparator(ByVal e As ToolStripSeparatorRenderEventArgs)
        MyBase.OnRenderSeparator(e)
        If e.Vertical Then
            ' Draw separator bar for vertical oriented items
            Dim brush As New SolidBrush(colorSeperator)
            ' The vertical bar is 1 pixel wide at x = 2 and inset 5 pixels at the top and bottom;
            ' for an item 25 high it spans y = 5 to 19.
            Dim rect As New Rectangle(2, 5, 1, e.Item.Height - 10)
            e.Graphics.FillRectangle(brush, rect)
            brush.Dispose()
        Else
            ' Draw extened backcolor for horizontal oriented items
            Dim backRect As New Rectangle(32 - 9, 0, e.Item.Width - 4, e.Item.Height)
            ' The row is refilled from x = 23 (32 - 9) onward, covering what the base drew there;
            ' the first 23 pixels are not touched here.
            Dim backBrush As New SolidBrush(colorToolStripBackground)
            e.Graphics.FillRectangle(backBrush, backRect)
            backBrush.Dispose()
            e.Item.ForeColor = Color.Black

            ' Draw separator bar for horizontal oriented items
            Dim brush As New SolidBrush(colorSeperator)
            ' The line starts at x = 32, runs to the item's right edge and is 1 pixel high at y =
            ' 3.
            Dim rect As New Rectangle(32, 3, e.Item.Width - 32, 1)
            e.Graphics.FillRectangle(brush, rect)
            brush.Dispose()
        End If
    End Sub

    Protected Overrides Sub OnRenderArrow(ByVal e As ToolStripArrowRenderEventArgs)
        ' The color is set before calling the base, so the base draws the arrow in it.
        e.ArrowColor = Color.Black
        MyBase.OnRenderArrow(e)
    End Sub

    Protected Overrides Sub OnRenderMenuItemBackground(ByVal e As ToolStripItemRenderEventArgs)
        MyBase.OnRenderMenuItemBackground(e)
        ' The row background starts at x = 25; the first 25 pixels keep what was already drawn
        ' there.
        Dim backRect As New Rectangle(32 - 7, 0, e.Item.Width - 4, e.Item.Height)
        Dim backBrush As New SolidBrush(colorToolStripBackground)
        e.Graphics.FillRectangle(backBrush, backRect)
        backBrush.Dispose()
        e.Item.ForeColor = Color.Black


        ' Only enabled items that are selected get the highlight; disabled items stay flat.
        If e.Item.Enabled AndAlso e.Item.Selected Then
            ' Draw the border
            Dim outerRect As New Rectangle(4 - 1, 0, e.Item.Width - 4, 22 - 1)
            ' The outer frame starts at x = 3 with a fixed height of 21. The inner fill at x = 4,
            ' y = 1 is 2 pixels narrower and 2 pixels lower. For a width of 100, the outer
            ' rectangle covers x 3..98 and the inner x 4..97, which leaves a 1-pixel blue frame.
            Dim outerBrush As New SolidBrush(colorSelectItemBorder)
            e.Graphics.FillRectangle(outerBrush, outerRect)
            outerBrush.Dispose()
            ' Draw the inner area
            Dim innerRect As New Rectangle(5 - 1, 1, e.Item.Width - 4 - 2, 22 - 3)
            Dim innerBrush As New SolidBrush(colorSelectItemBackground)
            e.Graphics.FillRectangle(innerBrush, innerRect)
            innerBrush.Dispose()
            e.Item.ForeColor = Color.Black
        End If
    End Sub


    Protected Overrides Sub OnRenderButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
        MyBase.OnRenderButtonBackground(e)
        Dim ToolButton As ToolStripButton = e.Item
        ' The three states are painted in the order checked, selected, pressed, and each one fills
        ' the whole item. When several hold, the last one painted shows: pressed over hover, and
        ' hover over checked.
        If ToolButton.Checked Then
            Dim outerRect As New Rectangle(0, 0, e.Item.Width, e.Item.Height)
            Dim innerRect As New Rectangle(0 + 1, 0 + 1, e.Item.Width - 2, e.Item.Height - 2)
            Dim outerBrush As New SolidBrush(colorSelectItemBorder)
            Dim InnerBrush As New SolidBrush(colorChecked)
            e.Graphics.FillRectangle(outerBrush, outerRect)
            e.Graphics.FillRectangle(InnerBrush, innerRect)
            outerBrush.Dispose()
            InnerBrush.Dispose()
            e.Item.ForeColor = Color.Black
        End If
        If e.Item.Selected Then
            Dim outerRect As New Rectangle(0, 0, e.Item.Width, e.Item.Height)
            Dim innerRect As New Rectangle(0 + 1, 0 + 1, e.Item.Width - 2, e.Item.Height - 2)
            Dim outerBrush As New SolidBrush(colorSelectItemBorder)
            Dim InnerBrush As New SolidBrush(colorSelectItemBackground)
            e.Graphics.FillRectangle(outerBrush, outerRect)
            e.Graphics.FillRectangle(InnerBrush, innerRect)
            outerBrush.Dispose()
            InnerBrush.Dispose()
            e.Item.ForeColor = Color.Black
        End If
        If e.Item.Pressed Then
            Dim outerRect As New Rectangle(0, 0, e.Item.Width, e.Item.Height)
            Dim innerRect As New Rectangle(0 + 1, 0 + 1, e.Item.Width - 2, e.Item.Height - 2)
            Dim outerBrush As New SolidBrush(colorSelectItemBorder)
            Dim InnerBrush As New SolidBrush(colorCheckedSelect)
            e.Graphics.FillRectangle(outerBrush, outerRect)
            e.Graphics.FillRectangle(InnerBrush, innerRect)
            outerBrush.Dispose()
            InnerBrush.Dispose()
            e.Item.ForeColor = Color.Black
        End If

    End Sub

    Protected Overrides Sub OnRenderSplitButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
        MyBase.OnRenderSplitButtonBackground(e)
        Dim ToolButton As ToolStripSplitButton = e.Item
        ' Hover frames the whole split button, both halves together.
        If e.Item.Selected Then
            Dim outerRect As New Rectangle(0, 0, e.Item.Width, e.Item.Height)
            Dim innerRect As New Rectangle(0 + 1, 0 + 1, e.Item.Width - 2, e.Item.Height - 2)
            Dim outerBrush As New SolidBrush(colorSelectItemBorder)
            Dim InnerBrush As New SolidBrush(colorSelectItemBackground)
            e.Graphics.FillRectangle(outerBrush, outerRect)
            e.Graphics.FillRectangle(InnerBrush, innerRect)
            outerBrush.Dispose()
            InnerBrush.Dispose()
            e.Item.ForeColor = Color.Black
            Dim borderPen As New Pen(colorSelectItemBorder)
            ' The divider sits one pixel right of the main button part and runs from y = 1 to the
            ' button height, separating it from the drop-down part; for a ButtonBounds width of 23
            ' it lies at x = 24.
            e.Graphics.DrawLine(borderPen, ToolButton.ButtonBounds.Width + 1, 1, ToolButton.ButtonBounds.Width + 1, ToolButton.ButtonBounds.Height)
            borderPen.Dispose()

        End If
        ' A pressed split button uses the strip's own border and background colors, which gives a
        ' flat frame instead of the blue hover look.
        If e.Item.Pressed Then
            Dim outerRect As New Rectangle(0, 0, e.Item.Width, e.Item.Height)
            Dim innerRect As New Rectangle(0 + 1, 0 + 1, e.Item.Width - 2, e.Item.Height - 2)
            Dim outerBrush As New SolidBrush(colorToolStripBorder)
            Dim InnerBrush As New SolidBrush(colorToolStripBackground)
            e.Graphics.FillRectangle(outerBrush, outerRect)
            e.Graphics.FillRectangle(InnerBrush, innerRect)
            outerBrush.Dispose()
            InnerBrush.Dispose()
            e.Item.ForeColor = Color.Black
        End If
        ' The down arrow is drawn in the drop-down part in every state, after the background, so
        ' it stays on top.
        DrawArrow(New ToolStripArrowRenderEventArgs(e.Graphics, ToolButton, ToolButton.DropDownButtonBounds, SystemColors.ControlText, ArrowDirection.Down))

    End Sub

    Protected Overrides Sub OnRenderOverflowButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
        MyBase.OnRenderOverflowButtonBackground(e)
        Dim UseCustomPaint As Boolean = False
        ' Only use the custom paint if the theme is installed
        If ToolStripManager.VisualStylesEnabled AndAlso VisualStyles.VisualStyleRenderer.IsSupported AndAlso VisualStyles.VisualStyleRenderer.IsElementDefined(VisualStyles.VisualStyleElement.Rebar.Chevron.Normal) Then
            UseCustomPaint = True
        End If
        ' Must check and see if the element is defined in the current VisualStyle 
        If UseCustomPaint Then
            Dim stateID As Integer = VisualStyles.VisualStyleElement.Rebar.Chevron.Normal.State
            ' Pressed is checked before hover, so a pressed item that is also selected gets the
            ' Pressed state.
            If e.Item.Pressed Then
                stateID = VisualStyles.VisualStyleElement.Rebar.Chevron.Pressed.State
            ElseIf e.Item.Selected Then
                stateID = VisualStyles.VisualStyleElement.Rebar.Chevron.Hot.State
            End If
            Dim rndr As New VisualStyles.VisualStyleRenderer(VisualStyles.VisualStyleElement.Button.PushButton.Normal)
            ' The renderer is created with a push-button element and then retargeted by
            ' SetParameters to the Rebar chevron part with the chosen state.
            rndr.SetParameters("Rebar", VisualStyles.VisualStyleElement.Rebar.Chevron.Normal.Part, stateID)
            ' Drawn in item-local coordinates, from (0,0) over the item's full size.
            rndr.DrawBackground(e.Graphics, New Rectangle(Point.Empty, e.Item.Size))
        Else
            ' Without the theme, the overflow button is just a down arrow spanning the whole item,
            ' passed ControlText when enabled and ControlDark when disabled.
            If e.Item.Enabled Then
                DrawArrow(New ToolStripArrowRenderEventArgs(e.Graphics, e.Item, New Rectangle(Point.Empty, e.Item.Size), SystemColors.ControlText, ArrowDirection.Down))
            Else
                DrawArrow(New ToolStripArrowRenderEventArgs(e.Graphics, e.Item, New Rectangle(Point.Empty, e.Item.Size), SystemColors.ControlDark, ArrowDirection.Down))
            End If
        End If

    End Sub

    Protected Overrides Sub OnRenderDropDownButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
        MyBase.OnRenderDropDownButtonBackground(e)
        ' Uses the same two-rectangle hover and pressed looks as the split button, without the
        ' divider and arrow; pressed is painted last, so it wins when both hold.
        If e.Item.Selected Then
            Dim outerRect As New Rectangle(0, 0, e.Item.Width, e.Item.Height)
            Dim innerRect As New Rectangle(0 + 1, 0 + 1, e.Item.Width - 2, e.Item.Height - 2)
            Dim outerBrush As New SolidBrush(colorSelectItemBorder)
            Dim InnerBrush As New SolidBrush(colorSelectItemBackground)
            e.Graphics.FillRectangle(outerBrush, outerRect)
            e.Graphics.FillRectangle(InnerBrush, innerRect)
            outerBrush.Dispose()
            InnerBrush.Dispose()
            e.Item.ForeColor = Color.Black
        End If
        If e.Item.Pressed Then
            Dim outerRect As New Rectangle(0, 0, e.Item.Width, e.Item.Height)
            Dim innerRect As New Rectangle(0 + 1, 0 + 1, e.Item.Width - 2, e.Item.Height - 2)
            Dim outerBrush As New SolidBrush(colorToolStripBorder)
            Dim InnerBrush As New SolidBrush(colorToolStripBackground)
            e.Graphics.FillRectangle(outerBrush, outerRect)
            e.Graphics.FillRectangle(InnerBrush, innerRect)
            outerBrush.Dispose()
            InnerBrush.Dispose()
            e.Item.ForeColor = Color.Black
        End If
    End Sub
End Class
