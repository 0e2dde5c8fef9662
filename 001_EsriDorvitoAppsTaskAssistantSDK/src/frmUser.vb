''' <summary>
''' Asks for the name of a user to add to the designers: the name typed, with OK and Cancel.
''' </summary>
Public Class frmUser
    Inherits Esri.Dorvito.Windows.BaseForm

    Private WithEvents txtUser As New TextBox With {.Location = New Point(12, 12), .Width = 260}
    Private WithEvents btnOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(116, 44), .Enabled = False}
    Private WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(197, 44)}

    Public Sub New()
        Text = My.Resources.sUser
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(284, 79)
        Controls.AddRange(New Control() {txtUser, btnOk, btnCancel})
        AcceptButton = btnOk
        CancelButton = btnCancel
    End Sub

    ''' <summary>The user's name, as DOMAIN\name or name.</summary>
    Public ReadOnly Property User() As String
        Get
            Return txtUser.Text.Trim()
        End Get
    End Property

    Private Sub txtUser_TextChanged(sender As Object, e As EventArgs) Handles txtUser.TextChanged
        btnOk.Enabled = User.Length > 0
    End Sub
End Class
