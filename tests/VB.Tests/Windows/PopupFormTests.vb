Imports System.Drawing
Imports System.Windows.Forms
Imports Esri.Dorvito.Windows

<Collection("WinForms")>
Public Class PopupFormTests
    <Fact>
    Public Sub InfoFormShowsItsCaptionAndMessageWhereItIsAsked()
        ' InitialLocation sets where the form appears, which is checked against Location below.
        Using frm As New InfoForm With {.Caption = "Step help", .Message = "Digitize the parcel", .InitialLocation = New Point(40, 60)}
            frm.Show()
            ' DoEvents pumps the message queue so the form is fully shown before its controls are
            ' read.
            Application.DoEvents()
            Assert.True(frm.Visible)
            ' The message box shows the text followed by a trailing space.
            Assert.Equal("Digitize the parcel ", frm.Controls.Find("rtbInfo", True)(0).Text)
            Assert.Equal("Step help", frm.Controls.Find("lblTitleBar", True)(0).Text)
            Assert.Equal(New Point(40, 60), frm.Location)
            CType(frm.Controls.Find("btnClose", True)(0), Button).PerformClick()
            ' The close button disposes the form rather than just hiding it.
            Assert.True(frm.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub TooltipFormHasNoTitleBar()
        Using frm As New TooltipForm With {.Message = "tip"}
            frm.Show()
            Application.DoEvents()
            ' TooltipForm has the same title bar and close button controls as the other popup
            ' forms but keeps them hidden.
            Assert.False(frm.Controls.Find("lblTitleBar", True)(0).Visible)
            Assert.False(frm.Controls.Find("btnClose", True)(0).Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TimerFormShowsItsMessageAndHidesWhenTheIntervalEnds()
        ' Interval is set to 100, which the loop below allows plenty of time for.
        Using frm As New TimerForm With {.Message = "Saved", .Interval = 100}
            frm.Show()
            Application.DoEvents()
            Assert.True(frm.Visible)
            Assert.Equal("Saved", frm.Controls.Find("rtbInfo", True)(0).Text)
            Dim swatch As Stopwatch = Stopwatch.StartNew()
            ' The loop keeps pumping messages so the form's timer can fire. The 5 second limit
            ' makes a timer that never fires fail the assert instead of hanging the test.
            While frm.Visible AndAlso swatch.ElapsedMilliseconds < 5000
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
            Assert.False(frm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ListViewColumnsSortAsNumbersAndTurnOnTheSecondClick()
        ' As text, "10" sorts before "9" and "100", so the expected order shows that the values
        ' are compared as numbers.
        Dim items() As ListViewItem = {"10", "9", "100"}.Select(Function(s) New ListViewItem({"row", s})).ToArray()
        Dim sName As String = Guid.NewGuid().ToString()
        ' The comparer is given a fresh name, so this first sort is ascending.
        Array.Sort(items, New BaseListViewItemComparer(sName, 2, 1))
        Assert.Equal({"9", "10", "100"}, items.Select(Function(i) i.SubItems(1).Text))
        ' A second comparer with the same name reverses the order, just as a second click on a
        ' column header would.
        Array.Sort(items, New BaseListViewItemComparer(sName, 2, 1))
        Assert.Equal({"100", "10", "9"}, items.Select(Function(i) i.SubItems(1).Text))

        items = {"-0.6", "-1.4"}.Select(Function(s) New ListViewItem({"row", s})).ToArray()
        Array.Sort(items, New BaseListViewItemComparer(Guid.NewGuid().ToString(), 2, 1))
        ' Ascending numeric order puts -1.4 before -0.6, the reverse of their text order.
        Assert.Equal({"-1.4", "-0.6"}, items.Select(Function(i) i.SubItems(1).Text))
    End Sub
End Class
