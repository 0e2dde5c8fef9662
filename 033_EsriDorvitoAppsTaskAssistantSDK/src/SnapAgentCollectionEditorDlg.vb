' Runs a dialog that edits a collection of snap-agent settings in a property grid. Setting
' Snapping keeps the caller's collection and binds the grid to a clone, so edits touch only the
' copy, which the caller reads back through Snapping. Snapping must be set before the form loads,
' because Load binds the grid to that copy. One click handler serves all five buttons and branches
' on which button raised the event.
Imports System.Windows.Forms

Public Class SnapAgentCollectionEditorDlg
    Private mSnapping As SnapAgentInfoCollection
    Private mOrigSnapping As SnapAgentInfoCollection
    Private mbCancelled As Boolean

    Property Snapping() As SnapAgentInfoCollection
        Get
            Return mSnapping
        End Get
        Set(ByVal value As SnapAgentInfoCollection)
            ' The original is kept so Reset can clone it again; value must not be Nothing, since
            ' Clone is called on it at once.
            mOrigSnapping = value
            mSnapping = Me.mOrigSnapping.Clone
        End Set
    End Property

    Private Sub SnapAgentCollectionEditorDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnReset.Enabled = False
        chkSetAll.Checked = False
        ' Setting Checked to the value it already has raises no CheckedChanged, so the handler is
        ' called directly to make sure cmbValue and btnSet start disabled.
        chkSetAll_CheckedChanged(Nothing, Nothing)
        ' Assumes the combo holds at least one item.
        cmbValue.SelectedIndex = 0
        PropertyGrid1.SelectedObject = mSnapping
        mbCancelled = False
    End Sub

    Private Sub btnForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click, btnCancel.Click, btnReset.Click, btnSet.Click, btnClearAll.Click
        Dim pBtn As Button
        pBtn = sender
        Dim pData As SnapAgentInfoCollection = Nothing

        ' Unchanged agents are skipped when the workflow XML is written, so clearing all removes
        ' every snap setting from the output.
        If pBtn Is btnClearAll Then
            pData = PropertyGrid1.SelectedObject
            If pData IsNot Nothing Then
                For Each pParam As SnapAgentInfo In pData
                    pParam.Snap = StepInfo.enumChangeState.Unchanged
                Next
            End If
            ' Reassigning the same object and refreshing makes the grid redraw the values changed
            ' in place.
            PropertyGrid1.SelectedObject = pData
            PropertyGrid1.Refresh()

        ElseIf pBtn Is btnReset Then
            ' Discards every edit made so far; the original is untouched because only the clone
            ' was ever edited.
            mSnapping = Nothing
            mSnapping = mOrigSnapping.Clone
            PropertyGrid1.SelectedObject = mSnapping
            PropertyGrid1.Refresh()

        ElseIf pBtn Is btnSet Then
            pData = PropertyGrid1.SelectedObject
            If pData IsNot Nothing Then
                For Each pParam As SnapAgentInfo In pData
                    ' The combo index is cast straight to the enum, so the combo items must be in
                    ' the same order as the enum's numeric values.
                    pParam.Snap = CType(cmbValue.SelectedIndex, Global.Esri.Dorvito.Apps.TaskAssistantSDK.StepInfo.enumChangeState)
                Next
            End If
            PropertyGrid1.SelectedObject = pData
            PropertyGrid1.Refresh()

        ElseIf pBtn Is btnOk Then
            DialogResult = DialogResult.OK
            mbCancelled = False
            Me.Close()
        ElseIf pBtn Is btnCancel Then
            DialogResult = DialogResult.Cancel
            mbCancelled = True
            Me.Close()
        End If
    End Sub


    Private Sub PropertyGrid1_SelectedObjectsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PropertyGrid1.SelectedObjectsChanged
        ' Reset is only enabled while the grid shows an object to rebuild.
        btnReset.Enabled = (PropertyGrid1.SelectedObject IsNot Nothing)
    End Sub

    Private Sub PropertyGrid1_SelectedGridItemChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.SelectedGridItemChangedEventArgs) Handles PropertyGrid1.SelectedGridItemChanged
        btnReset.Enabled = (PropertyGrid1.SelectedObject IsNot Nothing)
    End Sub

    Private Sub chkSetAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSetAll.CheckedChanged
        UpdateSetAllControls(chkSetAll.Checked)
    End Sub

    Private Sub UpdateSetAllControls(ByVal bValue As Boolean)
        cmbValue.Enabled = bValue
        btnSet.Enabled = bValue
    End Sub

    Private Sub SnapAgentCollectionEditorDlg_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        'Draw bottom separator
        Dim pen As New System.Drawing.Pen(Drawing.Color.Gray, 1)
        Dim nLeft As Integer
        ' Keeps the separator at least 5 pixels in from each side.
        If 5 > Me.DockPadding.Left Then
            nLeft = 5
        Else
            nLeft = Me.DockPadding.Left
        End If
        ' A gray line at Panel7's bottom edge with a white line one pixel below gives an etched
        ' look.
        Dim nY As Integer = Panel7.Top + Panel7.Height
        e.Graphics.DrawLine(pen, nLeft, nY, Me.ClientRectangle.Width - nLeft, nY)
        pen.Dispose()
        pen = Nothing

        pen = New System.Drawing.Pen(Drawing.Color.White, 1)
        e.Graphics.DrawLine(pen, nLeft, nY + 1, Me.ClientRectangle.Width - nLeft, nY + 1)

        pen.Dispose()
        pen = Nothing

    End Sub
End Class
