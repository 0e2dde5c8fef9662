Imports System.Drawing
Imports System.Windows.Forms
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Windows.Controls

<Collection("WinForms")>
Public Class ControlTests
    ''' <summary>
    ''' PopupControl exposes BaseControl's ShowPopup with the caption fixed to "Details".
    ''' </summary>
    Private Class PopupControl
        Inherits BaseControl
        Public Sub Popup(ByVal obj As Object, ByVal pt As Point)
            ShowPopup(obj, pt, "Details")
        End Sub
    End Class

    <Fact>
    Public Sub MiniButtonWithoutAMenuRaisesClick()
        Using frm As New Form, ctl As New MiniButtonControl
            frm.Controls.Add(ctl)
            frm.Show()
            ' Find with searchAllChildren set to True also finds the nested button; indexing with
            ' (0) throws if there is none.
            Dim btn As Button = CType(ctl.Controls.Find("btnDropDown", True)(0), Button)
            Dim oSender As Object = Nothing
            ' The handler records the sender, and the test expects the inner button rather than
            ' the control to be passed on.
            AddHandler ctl.Click, Sub(s, e) oSender = s
            btn.PerformClick()
            Assert.Same(btn, oSender)
        End Using
    End Sub

    <Fact>
    Public Sub ShowPopupOpensAnInfoFormWithTheTextAtTheControlsPoint()
        Using frm As New Form, ctl As New PopupControl
            frm.Controls.Add(ctl)
            frm.Show()
            Dim popup As InfoForm = Nothing
            Dim sText As String = Nothing
            ' The assertion right after Popup expects sText to be set already, so this 50 ms timer
            ' has to find the visible InfoForm, record its caption, message and screen location,
            ' and dispose it while ShowPopup is still running.
            Dim tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     popup = Application.OpenForms.OfType(Of InfoForm)().FirstOrDefault()
                                     If popup Is Nothing OrElse Not popup.Visible Then Return
                                     tmr.Stop()
                                     sText = popup.Caption & "|" & popup.Message & "|" & popup.Location.ToString()
                                     popup.Dispose()
                                 End Sub
            tmr.Start()
            ctl.Popup(42, New Point(5, 7))
            ' The message is expected as "42 " with a trailing space, and the location is point
            ' (5, 7) turned into screen coordinates.
            Assert.Equal("Details|42 |" & ctl.PointToScreen(New Point(5, 7)).ToString(), sText)
            ' This second call comes after the timer has stopped, so the test passes only if
            ' ShowPopup given Nothing returns by itself.
            ctl.Popup(Nothing, Point.Empty)
        End Using
    End Sub
End Class
