' Modal dialog that shows an error and lets the user pick a replacement step template, starting
' with the given template selected, returning the choice or Nothing if not confirmed.
Imports System.Windows.Forms
Public Class frmFixTemplate

    Public Sub New()
        InitializeComponent()

    End Sub

    Public Function GetNewTemplate(ByVal sErr As String, ByVal lstLayers As System.Collections.IList, ByVal lstComposites As System.Collections.IList, ByVal pTemplateInfo As StepTemplateInfo) As StepTemplateInfo
        lblError.Text = sErr
        ctrlTemplates.PopulateLayerListWithLayers(lstLayers, lstComposites, "")
        ctrlTemplates.SetCurrentTemplate(pTemplateInfo)
        Dim pStepTemp As StepTemplateInfo = Nothing
        If Me.ShowDialog = DialogResult.OK Then
            pStepTemp = ctrlTemplates.GetSelectedTemplate
        End If
        Return pStepTemp
    End Function
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The dialog closes with OK only after the template control reports a selection, so
        ' GetNewTemplate reads a chosen template.
        If ctrlTemplates.SelectionMade Then
            btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Hide()
        End If
    End Sub
End Class
