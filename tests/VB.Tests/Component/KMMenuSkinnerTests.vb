Imports System.Drawing
Imports System.Windows.Forms
Imports Esri.Dorvito.Windows.Component

''' <summary>
''' The shared "WinForms" collection makes xUnit run these tests one after another with the other
''' classes in that collection, never in parallel with them.
''' </summary>
<Collection("WinForms")>
Public Class KMMenuSkinnerTests
    ' Raises the paint events that Windows raises for an owner-drawn menu item.
    Private Class PaintedMenuItem
        Inherits MenuItem
        Public Sub New(ByVal sText As String)
            MyBase.New(sText)
        End Sub
        ''' <summary>
        ''' OnDrawItem raises the item's DrawItem event, so whatever handler the skinner attached
        ''' draws into g within rc, using the system menu font and item index 0.
        ''' </summary>
        Public Sub Paint(ByVal g As Graphics, ByVal rc As Rectangle, Optional ByVal state As DrawItemState = DrawItemState.None)
            OnDrawItem(New DrawItemEventArgs(g, SystemInformation.MenuFont, rc, 0, state))
        End Sub
        ''' <summary>
        ''' MeasureItemEventArgs starts with zero height and width, so the values the caller reads
        ''' back are those the item's MeasureItem handlers set.
        ''' </summary>
        Public Function Measure(ByVal g As Graphics) As MeasureItemEventArgs
            Dim e As New MeasureItemEventArgs(g, 0)
            OnMeasureItem(e)
            Return e
        End Function
    End Class

    <Fact>
    Public Sub ItemGivenSettingsIsOwnerDrawnInThem()
        Dim skinner As New KMMenuSkinner
        Dim item As New PaintedMenuItem("&Open job")
        Dim other As New MenuItem("Close")
        ' Only item gets a font colour, so the untouched sibling in the same menu shows that the
        ' setting turns owner drawing on for that one item alone.
        Dim mnu As New ContextMenu({item, other})
        skinner.SetMenuFontColor(item, Color.Red)
        Assert.True(item.OwnerDraw)
        Assert.False(other.OwnerDraw)

        Using bmp As New Bitmap(200, 30), g As Graphics = Graphics.FromImage(bmp)
            Dim e As MeasureItemEventArgs = item.Measure(g)
            ' The measured row must be at least MIN_MENU_HEIGHT high and wider than two picture
            ' areas, so there is room for the caption beside the picture.
            Assert.True(e.ItemHeight >= Globals.MIN_MENU_HEIGHT)
            Assert.True(e.ItemWidth > Globals.PIC_AREA_SIZE * 2)
            item.Paint(g, New Rectangle(0, 0, 200, 30))
            Dim iRed As Integer = 0
            ' Columns start at PIC_AREA_SIZE, so pixels in the picture area are not counted; a
            ' pixel counts as red when R > 200 while G and B stay below 100.
            For x As Integer = Globals.PIC_AREA_SIZE To 199
                For y As Integer = 0 To 29
                    Dim c As Color = bmp.GetPixel(x, y)
                    If c.R > 200 AndAlso c.G < 100 AndAlso c.B < 100 Then iRed += 1
                Next
            Next
            Assert.True(iRed > 10, "the caption is drawn in the item's font colour")
            ' A new Bitmap starts fully transparent, so a white pixel near the top edge at x = 150
            ' shows the paint filled the item's background there.
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(150, 2).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ItemPictureComesFromItsOwnImageListWhenTheSkinnerHasNone()
        Dim skinner As New KMMenuSkinner
        Dim item As New PaintedMenuItem("Open")
        Dim mnu As New ContextMenu({item})
        ' The icon is filled blue, and its top-left pixel is set to white to give the picture a
        ' transparent colour.
        Using images As New ImageList, icon As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(icon)
                g.Clear(Color.Blue)
            End Using
            ' The top-left pixel is the picture's transparent colour.
            icon.SetPixel(0, 0, Color.White)
            images.Images.Add(icon)
            ' The image list is attached to the item itself and the skinner is given none, so the
            ' picture can only come from the item's own list.
            skinner.SetMenuItemImageList(item, images)
            skinner.SetImageIndex(item, 0)

            Using bmp As New Bitmap(200, 30), g As Graphics = Graphics.FromImage(bmp)
                item.Paint(g, New Rectangle(0, 0, 200, 30))
                ' The pixel at x = 10 sits halfway down the 30-pixel row; blue there shows that
                ' the item's picture was drawn.
                Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(10, 15).ToArgb())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DisabledMenuBarItemShowsItsCaptionGreyed()
        Dim skinner As New KMMenuSkinner
        Dim item As New PaintedMenuItem("File")
        ' A MainMenu makes the item a top-level menu bar entry rather than a drop-down entry.
        Dim mnu As New MainMenu({item})
        skinner.SetMenuFontColor(item, Color.Red)
        Using bmp As New Bitmap(100, 30), g As Graphics = Graphics.FromImage(bmp)
            ' The background is cleared to white so that only pixels the item paints can lie near
            ' the grey.
            g.Clear(Color.White)
            item.Paint(g, New Rectangle(0, 0, 100, 30), DrawItemState.Disabled)
            ' A pixel counts as grey when the absolute differences of its R, G and B from GrayText
            ' add up to less than 40, for example 10 in each channel gives 30; the red font colour
            ' must not win over the disabled state.
            Dim grey As Color = SystemColors.GrayText
            Dim iGrey As Integer = 0
            For x As Integer = 0 To 99
                For y As Integer = 0 To 29
                    Dim c As Color = bmp.GetPixel(x, y)
                    If Math.Abs(CInt(c.R) - grey.R) + Math.Abs(CInt(c.G) - grey.G) + Math.Abs(CInt(c.B) - grey.B) < 40 Then iGrey += 1
                Next
            Next
            Assert.True(iGrey > 5, "the disabled caption is drawn in grey")
        End Using
    End Sub

    <Fact>
    Public Sub ItemsLeaveTheSharedTableWhenTheirFormsSkinnerIsDisposed()
        ' The skinner is built with a container, so disposing that container disposes the skinner
        ' as well.
        Dim components As New System.ComponentModel.Container
        Dim skinner As New KMMenuSkinner(components)
        Dim item As New MenuItem("Help")
        Dim mnu As New ContextMenu({item})
        skinner.SetMenuFontColor(item, Color.Red)
        ' m_MenuInfo is read through the class name, so it is one table shared by every skinner.
        Assert.True(KMMenuSkinner.m_MenuInfo.Contains(item))

        ' After the container disposes the skinner, the item must be gone from the shared table
        ' and no longer owner-drawn.
        components.Dispose()
        Assert.False(KMMenuSkinner.m_MenuInfo.Contains(item))
        Assert.False(item.OwnerDraw)
    End Sub
End Class
