''' <summary>
''' Shows help text as a read-only popup. Its key handlers block typing, pasting, deleting and Enter
''' but still allow Ctrl+C copying and Ctrl+Home/End. Clicking a link opens it through the shell,
''' and a menu item raises ShowHelpTab for the owner. A close requested by the user is cancelled, so
''' the form stays open.
''' </summary>
Public Class frmHelpPopup

    Public Event ShowHelpTab()

    Private Sub txtHelp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHelp.KeyPress

        ' Marking every character as handled stops typed text from reaching the box.
        e.Handled = True

    End Sub

    Private Sub txtHelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHelp.KeyDown

        ' This blocks Ctrl shortcuts such as Ctrl+V, Ctrl+X and Ctrl+Z, while copy and jumping to
        ' the start or end still work.
        If e.Control = True And _
            e.KeyCode <> Keys.C And _
            e.KeyCode <> Keys.Home And _
            e.KeyCode <> Keys.End Then

            e.Handled = True

        End If

        ' Shift+Insert is the other paste shortcut, so it is blocked separately.
        If e.Shift = True And _
            e.KeyCode = Keys.Insert Then

            e.Handled = True

        End If

        If e.KeyCode = Keys.Delete Or _
            e.KeyCode = Keys.Back Or _
            e.KeyCode = Keys.Enter Then

            e.Handled = True

        End If

    End Sub

    Private Sub txtHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles txtHelp.LinkClicked

        Try

            ' Passes the link text to the shell's default handler. A failure is shown to the user
            ' instead of being raised.
            System.Diagnostics.Process.Start(e.LinkText)

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.sStepHelp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub ContextMenuHelpItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpTab.Click

        RaiseEvent ShowHelpTab()

    End Sub

    Private Sub frmHelpPopup_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Only a close started by the user is refused. Other reasons, such as the application
        ' exiting, still let the form close.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If

    End Sub
End Class
