' A modal dialog that shows a workflow's file name, title, rich-text description, author,
' last-saved value and four on/off settings, where only the author can be edited.
' ShowWorkflowProperties fills the controls and keeps the read-only flag in a field that the OK
' handler also reads, then blocks on ShowDialog. When the dialog closes with OK and editing was
' allowed, it writes the author back onto the same workflow object and raises
' WorkflowPropertiesModified.
Imports Esri.Dorvito.Windows

Public Class WorkflowProperties
    Inherits BaseForm

    ''' <summary>
    ''' Workflow information updated.
    ''' </summary>
    Public Event WorkflowPropertiesModified(ByVal sender As Object, ByVal e As WorkflowInfoEventArgs)

    ' Readonly
    Private mbReadonly As Boolean = False

    ''' <summary>
    ''' Display workflow properties.
    ''' </summary>
    ''' <param name="workflowItem">Workflow</param>
    ''' <param name="bReadonly"></param>
    ''' <remarks></remarks>
    Public Sub ShowWorkflowProperties(ByVal workflowItem As WorkflowInfo, ByVal bReadonly As Boolean)
        ' Kept in a field because btnOK_Click runs while ShowDialog is blocking and needs it to
        ' decide whether an author is required.
        mbReadonly = bReadonly
        edtFile.Text = workflowItem.FileName
        edtTitle.Text = workflowItem.Title
        txtHelp.Rtf = workflowItem.Description.Description
        edtAuthor.Text = workflowItem.Author
        edtSave.Text = workflowItem.LastSaved

        ' Each of the four flags chooses between an on and an off resource string, shown in a
        ' label that cannot be edited.
        If (workflowItem.LogHistory) Then
            lblHistoryStatus.Text = My.Resources.sLogHistoryOn
        Else
            lblHistoryStatus.Text = My.Resources.sLogHistoryOff
        End If

        If (workflowItem.LockSteps) Then
            lblLockStatus.Text = My.Resources.sLockStepOn
        Else
            lblLockStatus.Text = My.Resources.sLockStepOff
        End If

        If (workflowItem.EnforceStepOrder) Then
            lblEnforceStatus.Text = My.Resources.sEnforceStepsOn
        Else
            lblEnforceStatus.Text = My.Resources.sEnfoceStepsOff
        End If

        If (workflowItem.EvaluateSteps) Then
            lblEvaluateStatus.Text = My.Resources.sEvaluateStepOn
        Else
            lblEvaluateStatus.Text = My.Resources.sEvaluateeStepOff
        End If
        edtAuthor.Enabled = Not bReadonly

        ' Closing any way other than OK leaves workflowItem unchanged and raises no event.
        If Me.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If bReadonly = False Then
                ' The author is set on the caller's own object, and the event carries that same
                ' instance.
                workflowItem.Author = edtAuthor.Text
                RaiseEvent WorkflowPropertiesModified(Me, New WorkflowInfoEventArgs(workflowItem))
            End If
        End If
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' required field
        If mbReadonly = False Then
            ' Text of only whitespace counts as empty, for example "   " trims to length 0.
            ' Returning here leaves DialogResult unset, so the dialog stays open for correction.
            If (edtAuthor.Text.Trim().Length = 0) Then
                MessageBox.Show(My.Resources.sWorkflowPropertiesAuthor, _
                    My.Resources.sWorkflowPropertiesCaption, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

                Return
            End If
        End If
        ' Setting DialogResult is what makes ShowDialog return OK to ShowWorkflowProperties.
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ' no editing
    Private Sub edtFile_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edtFile.KeyPress
        ' Marking the key as handled discards typed characters, so the box keeps the value it was
        ' given.
        e.Handled = True
    End Sub

    Private Sub txtHelp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHelp.KeyPress
        e.Handled = True
    End Sub

    ' 2nd chance for help links
    Private Sub txtHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles txtHelp.LinkClicked
        Dim linkUri As Uri = Nothing
        ' TryCreate rejects relative or malformed link text without throwing. Only absolute links
        ' whose scheme passes IsWebLink are opened, so a file link, for example, is ignored.
        If Uri.TryCreate(e.LinkText, UriKind.Absolute, linkUri) AndAlso IsWebLink(linkUri) Then
            Process.Start(linkUri.AbsoluteUri)
        End If
    End Sub

    Private Shared Function IsWebLink(ByVal linkUri As Uri) As Boolean
        ' Exactly four schemes are accepted: http, https, ftp and mailto.
        Return linkUri.Scheme = Uri.UriSchemeHttp OrElse _
            linkUri.Scheme = Uri.UriSchemeHttps OrElse _
            linkUri.Scheme = Uri.UriSchemeFtp OrElse _
            linkUri.Scheme = Uri.UriSchemeMailto
    End Function

End Class
