''' <summary>
''' Modal dialog that shows an error message and lets the user choose a data frame name from the
''' supplied list, returning the chosen name or an empty string when the dialog isn't confirmed with
''' OK.
''' </summary>
Public Class frmFixDataframe
    Public Sub New()
        InitializeComponent()

    End Sub
    Public Function GetNewDataFrame(ByVal sErr As String, ByVal lstDataFrames As System.Collections.IList) As String
        lblError.Text = sErr
        cmbDataFrames.Items.Clear()
        For Each sItem As String In lstDataFrames
            cmbDataFrames.Items.Add(sItem)
        Next
        Dim sDF As String
        ' ShowDialog blocks until btnOk_Click sets OK, which it does only once a list item is
        ' selected.
        If Me.ShowDialog = DialogResult.OK Then
            sDF = cmbDataFrames.Text
        Else
            sDF = ""
        End If
        Return sDF
    End Function
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If cmbDataFrames.SelectedIndex >= 0 Then
            btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Hide()
        End If
    End Sub
End Class
