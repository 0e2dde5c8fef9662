''' <summary>
''' Asks the user for a replacement target layer after an error: it shows the message, seeds the
''' embedded selection control with the layer list and opens modally. Closing that control copies
''' its selection into the text box as "layer" or "layer,subtype". OK is only accepted once that box
''' is non-empty. After OK, a clone of the control's selection is returned when it has a layer name;
''' otherwise Nothing.
''' </summary>
Public Class frmFixTargetLayer

    Public Function GetNewTargetLayer(ByVal sErr As String, _
                                   ByVal lstLayers As System.Collections.IList) As TargetLayerItem

        lblError.Text = sErr

        ctlTargetLayer.InitTargetLayerSelections(lstLayers, Nothing)

        Dim targetLayer As TargetLayerItem = Nothing
        ' Any result other than OK leaves targetLayer as Nothing.
        If Me.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
        Else
            If (Not ctlTargetLayer.SelectedTargetLayer Is Nothing) Then
                targetLayer = ctlTargetLayer.SelectedTargetLayer.Clone
            End If

        End If

        ' An accepted selection whose LayerName is empty is treated the same as a cancel.
        If (Not targetLayer Is Nothing AndAlso targetLayer.LayerName.Length > 0) Then
            Return targetLayer
        End If

        Return Nothing

    End Function

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If Me.edtTargetLayer.Text.Length > 0 Then
            btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Hide()
        End If
    End Sub

    Private Sub btnShowCtrl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowCtrl.Click
        ' Each click flips the selection control between shown and hidden.
        ctlTargetLayer.Visible = Not ctlTargetLayer.Visible
    End Sub

    Private Sub edtTargetLayer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edtTargetLayer.KeyPress
        ' Discarding every key press keeps the user from typing, so the box only gets text from
        ' the CloseCtrl handler.
        e.Handled = True
    End Sub

    Private Sub ctlTargetLayer_CloseCtrl() Handles ctlTargetLayer.CloseCtrl
        ctlTargetLayer.Visible = False

        If (Not Me.ctlTargetLayer.SelectedTargetLayer Is Nothing) Then
            Dim sText As String = Me.ctlTargetLayer.SelectedTargetLayer.TargetLayer
            ' For example, layer "Roads" with subtype "Paved" is shown as "Roads,Paved"; an empty
            ' subtype shows just "Roads".
            If Me.ctlTargetLayer.SelectedTargetLayer.TargetLayerSubtype.Length > 0 Then
                sText = sText & "," & Me.ctlTargetLayer.SelectedTargetLayer.TargetLayerSubtype
            End If
            Me.edtTargetLayer.Text = sText
        End If
    End Sub
End Class
