''' <summary>
''' A dialog for editing one note. The caller sets Notes, which fills the text box, and afterwards
''' reads Notes and TextEdited. Apply and OK copy the box into Notes, truncated to 1024 characters,
''' and set the edited flag. Cancel clears the flag but leaves any text already applied.
''' </summary>
Public Class frmNotes
    Private m_strNotes As String
    Private m_bTextChanged As Boolean

    Public Property Notes() As String

        Get

            Return m_strNotes

        End Get

        Set(ByVal Value As String)

            m_strNotes = Value
            TextBox1.Text = m_strNotes

        End Set

    End Property

    Public ReadOnly Property TextEdited() As Boolean

        Get

            Return m_bTextChanged

        End Get

    End Property

    Private Sub ChangeText()

        m_strNotes = TextBox1.Text

        ' A 1500-character entry keeps its first 1024 characters in Notes, but the text box still
        ' shows all 1500.
        If Len(m_strNotes) > 1024 Then
            m_strNotes = m_strNotes.Substring(0, 1024)
        End If

        m_bTextChanged = True

    End Sub

    Private Sub frmNotes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Load clears the stored value, so Notes reads empty until Apply or OK copies the box
        ' back.
        m_strNotes = ""
        m_bTextChanged = False
        Me.Text = My.Resources.sEditNotes

    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        ChangeText()

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ChangeText()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' After Apply, Notes still holds the applied text even though TextEdited now reports
        ' False.
        m_bTextChanged = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

End Class
