''' <summary>
''' Shows an error message, fills a combo box with the layer names from the given list and waits
''' modally for the user to pick one. It returns the combo text once the OK handler has accepted a
''' selection, and an empty string for any other dialog result.
''' </summary>
Public Class frmFixLayer

    Public Function GetNewLayer(ByVal sErr As String, _
                                   ByVal lstLayers As System.Collections.IList) As String
        lblError.Text = sErr
        Me.cmbLayers.Items.Clear()

        Dim layerItem As LayerItemConfig
        ' Each element is cast to LayerItemConfig, so any other element type raises a cast error
        ' here.
        For Each layerItem In lstLayers
            Me.cmbLayers.Items.Add(layerItem.LayerName)
        Next

        If Me.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
            Return ""
        End If

        Return Me.cmbLayers.Text

    End Function

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' With no selection, OK leaves the dialog open.
        If Me.cmbLayers.SelectedIndex >= 0 Then
            btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Hide()
        End If
    End Sub
End Class
