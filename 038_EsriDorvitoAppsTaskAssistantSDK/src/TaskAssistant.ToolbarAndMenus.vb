' Handles the toolbar buttons, context-menu items and recent-file list of the TaskAssistant
' control, which edit and run a workflow shown as a tree of steps, and keeps those commands
' enabled and visible to match the selection and the mode. Toolbar clicks either act directly or
' call PerformClick on the matching context-menu item, so both routes share one handler. The four
' move buttons cut the selected node from its collection and reinsert it elsewhere, recompute
' default images where no NodeStyle override exists, then mark the workflow dirty and reset step
' order if EnforceStepOrder is set. When mbRunningInArcmap is True, many menu actions only record
' a enumWorkForTimer value and start Timer1, leaving the work to the timer. The Enable and Toggle
' routines set Enabled and Visible from the selected step's ReadOnly flag, Mode, mbShowToolbar and
' mbRestrictGUIOpenClose.
Imports System.Text
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Common.XML.XMLSupport
Imports Esri.Dorvito.Common.IO.IOSupport
Imports Esri.Dorvito.Apps.TaskAssistantSDK.StepInfo

Partial Public Class TaskAssistant
    Inherits Esri.Dorvito.Windows.Controls.BaseControl

#Region "Event Handling"
#Region "tvwsteps Event Handlers and Support Functions"

    ''' <summary>
    ''' Cancels a check change only when it comes from the user by mouse or keyboard while
    ''' ShowAutoCheckOnSelectMenu is False; code that sets Checked raises the event with
    ''' TreeViewAction.Unknown, so the program can still check nodes.
    ''' </summary>
    Private Sub tvwsteps_BeforeCheck(
        ByVal sender As Object,
        ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) _
        Handles tvwsteps.BeforeCheck

        'hide/cancel any check action when the shift+click or keypress (spacebar) are pressed
        'when AutoCheckOnSelectMenu is false.  
        If ShowAutoCheckOnSelectMenu = False Then
            If e.Action = TreeViewAction.ByMouse Or
                        e.Action = TreeViewAction.ByKeyboard Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unchecks after the fact when a user check gets past BeforeCheck while
    ''' ShowAutoCheckOnSelectMenu is False. It clears the selected node, not e.Node. The nested
    ''' AfterCheck raised by that assignment carries TreeViewAction.Unknown, so it does not enter
    ''' this branch again.
    ''' </summary>
    Private Sub tvwsteps_AfterCheck(
        ByVal sender As Object,
        ByVal e As System.Windows.Forms.TreeViewEventArgs) _
        Handles tvwsteps.AfterCheck

        'hide/cancel any check action when the shift+click or keypress (spacebar) are pressed
        'when AutoCheckOnSelectMenu is false.  
        If ShowAutoCheckOnSelectMenu = False Then
            If e.Action = TreeViewAction.ByMouse Or
                        e.Action = TreeViewAction.ByKeyboard Then
                'uncheck the node (note: this generates a another AfterCheck for this node)
                If tvwsteps.SelectedNode Is Nothing = False Then
                    tvwsteps.SelectedNode.Checked = False
                End If
            End If
        End If

    End Sub

#End Region

#Region "tbarTaskAssistant Event Handlers - Rewire in the designer to add new button click routines to tbarTaskAssistant"

    ''' <summary>
    ''' Finds the clicked button by reference comparison. Open, Copy Step and Paste Step call
    ''' PerformClick on the menu items, so they run through ContextMenuWorkflowItem_Click exactly as
    ''' the menu does. The other buttons call their routines directly.
    ''' </summary>
    Private Sub tbarTaskAssistant_ItemClicked(
        ByVal sender As Object,
        ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
        Handles tbarTaskAssistant.ItemClicked

        If e.ClickedItem Is tbtnNew Then
            AddNewWorkflowNode()

        ElseIf e.ClickedItem Is tbtnOpen Then
            mnuOpenWorkflow.PerformClick()

        ElseIf e.ClickedItem Is tbtnPrint Then
            PrintWorkflowSummary()

        ElseIf e.ClickedItem Is tbtnNewStep Then
            AddNewStepNode(True)

        ElseIf e.ClickedItem Is tbtnSave Then
            ' The first argument is False, as with mnuSaveWorkflow; mnuSaveAsWorkflow passes True.
            SaveWorkflow(False, True)

        ElseIf e.ClickedItem Is tbtnCopyStep Then
            mnuCopyStep.PerformClick()

        ElseIf e.ClickedItem Is tbtnPasteStep Then
            mnuPasteStep.PerformClick()

        ElseIf e.ClickedItem Is tbtnMoveStepLeft Then
            ' Move left (outdent). The selected step becomes the next sibling of its current
            ' parent. A top-level step has no parent to leave, so it gets an error and nothing
            ' changes.
            If tvwsteps.SelectedNode Is Nothing = False Then
                If tvwsteps.SelectedNode.Parent Is Nothing Then
                    MsgBox(My.Resources.sNodeMoveLeftError,
                           MsgBoxStyle.Exclamation,
                           tbtnMoveStepLeft.ToolTipText)
                    Exit Sub
                Else
                    ClearCutNode()  'Make sure there are tags being moved by a failed drag

                    Dim tnCutNode As TreeNode = tvwsteps.SelectedNode 'The node to demote
                    Dim tnParent As TreeNode = tnCutNode.Parent
                    ' The index is captured before removal so that RemoveAt takes the node from
                    ' its exact position in the parent's Nodes.
                    Dim lnOldIndex As Integer = tnCutNode.Parent.Nodes.IndexOf(tnCutNode)
                    ' Each node's Tag is expected to hold a StepInfo; the images and the ArcGIS
                    ' cleanup below read it.
                    Dim uCuti As StepInfo = tnCutNode.Tag
                    Dim uPari As StepInfo = tnParent.Tag

                    'Make sure the changes is OK
                    If tnParent.Parent Is Nothing Then
                        ' The parent is top-level, so this move would make the step itself
                        ' top-level. The user must confirm. No leaves the tree untouched, and Yes
                        ' clears the step's ArcGIS properties before it is moved.
                        If MsgBox(My.Resources.sNodeMoveLeftError2,
                                  MsgBoxStyle.Question Or MsgBoxStyle.YesNo,
                                  tbtnMoveStepLeft.ToolTipText) = MsgBoxResult.No Then
                            Exit Sub
                        Else
                            'Clear ESRI tags
                            uCuti.ClearArcGISProperties()
                        End If
                    End If

                    tvwsteps.BeginUpdate()    'Don't let the tree redraw itself until EndUpdate is called
                    Try
                        ' mbIgnoreSelect is raised while nodes are removed and reinserted. It is
                        ' lowered after the Try on both the success and the failure path.
                        mbIgnoreSelect = True
                        ' The node must leave its old collection before it is inserted elsewhere,
                        ' because a TreeNode can belong to only one Nodes collection.
                        tnParent.Nodes.RemoveAt(lnOldIndex)
                        ' The node is inserted just after its old parent, in the parent's own
                        ' collection. Example: a parent at index 2 among the top-level nodes puts
                        ' the step at index 3, and later top-level steps shift down by one.
                        If tnParent.Parent Is Nothing Then
                            'If they're coming out of the abyss, they need to be added to tvwsteps
                            tvwsteps.Nodes.Insert(tnParent.Index + 1, tnCutNode)

                            ' GetDefaultStyleImage takes the StepInfo, so a step that has become
                            ' top-level has its images recomputed: the open image if expanded, the
                            ' default image otherwise, plus the selected image. A NodeStyle
                            ' override keeps its own images. A step moved between nested levels
                            ' keeps its current images.
                            If uCuti.NodeStyle Is Nothing Then	 'Only change the image if there's no override
                                If tnCutNode.IsExpanded Then
                                    tnCutNode.ImageIndex = GetDefaultStyleImage(uCuti, enumStyleImageType.OpenImage, ShowStepState)
                                Else
                                    tnCutNode.ImageIndex = GetDefaultStyleImage(uCuti, enumStyleImageType.DefaultImage, ShowStepState)
                                End If
                                tnCutNode.SelectedImageIndex = GetDefaultStyleImage(uCuti, enumStyleImageType.SelectedImage, ShowStepState)
                            End If
                        Else
                            tnParent.Parent.Nodes.Insert(tnParent.Index + 1, tnCutNode)
                        End If

                        ' A non-top-level parent that has just lost its last child has its default
                        ' images recomputed by the same rule.
                        If tnParent.Nodes.Count = 0 AndAlso tnParent.Parent IsNot Nothing Then
                            If uPari.NodeStyle Is Nothing Then 'Only change the image if there's no override
                                If tnParent.IsExpanded Then
                                    tnParent.ImageIndex = GetDefaultStyleImage(uPari, enumStyleImageType.OpenImage, ShowStepState)
                                Else
                                    tnParent.ImageIndex = GetDefaultStyleImage(uPari, enumStyleImageType.DefaultImage, ShowStepState)
                                End If
                                tnParent.SelectedImageIndex = GetDefaultStyleImage(uPari, enumStyleImageType.SelectedImage, ShowStepState)
                            End If
                        End If
                        ' EnsureVisible expands the ancestors and scrolls so that the moved step
                        ' is on screen before it is selected again.
                        tnCutNode.EnsureVisible()
                        tvwsteps.SelectedNode = tnCutNode
                    Catch ex As Exception
                        LogException("Exception on tbtnMoveStepLeft:", ex)
                        MsgBox(My.Resources.sNodeMoveError,
                               MsgBoxStyle.Exclamation,
                               tbtnMoveStepLeft.ToolTipText)
                        tvwsteps.SelectedNode = Nothing
                    End Try
                    ' This cleanup runs after both success and failure: the flag is lowered,
                    ' EndUpdate balances the BeginUpdate above, Invalidate(True) repaints the tree
                    ' and its children, the workflow is marked dirty, and ResetNodes runs when
                    ' EnforceStepOrder is set.
                    mbIgnoreSelect = False
                    tvwsteps.EndUpdate()      'Tree can refresh itself again
                    tvwsteps.Invalidate(True)
                    mbIsDirty = True
                    If EnforceStepOrder Then ResetNodes()
                End If
            End If
        ElseIf e.ClickedItem Is tbtnMoveStepRight Then
            ' Move right (indent). The selected step becomes the last child of a neighbouring
            ' sibling. The code first scans forward, then backward, over ReadOnly siblings for a
            ' step that is not read-only; if neither direction finds one, it reports an error.
            If tvwsteps.SelectedNode Is Nothing = False Then
                Dim bIsFound As Boolean = False
                Dim uNextStep As StepInfo = Nothing
                Dim tnNextStep As TreeNode = tvwsteps.SelectedNode
                'If the next visible step is hidden do not indent
                'First find the next visible step
                Do Until bIsFound Or tnNextStep.NextNode Is Nothing
                    ' Example: siblings A (selected), B (ReadOnly), C. The loop skips B, finds C
                    ' and stops with uNextStep = C.
                    uNextStep = tnNextStep.NextNode.Tag()
                    If uNextStep.ReadOnly = True Then
                        tnNextStep = tnNextStep.NextNode
                    Else
                        bIsFound = True
                    End If
                Loop
                ' The reset is needed because a scan that finds nothing leaves uNextStep pointing
                ' at the last read-only sibling it looked at.
                If bIsFound = False Then
                    'Not found fix to a known state
                    uNextStep = Nothing
                End If

                'Also check the previous step
                bIsFound = False
                Dim uPrevStep As StepInfo = Nothing
                tnNextStep = tvwsteps.SelectedNode
                'If the next visible step is hidden do not indent
                'First find the next visible step
                Do Until bIsFound Or tnNextStep.PrevNode Is Nothing
                    uPrevStep = tnNextStep.PrevNode.Tag()
                    If uPrevStep.ReadOnly = True Then
                        tnNextStep = tnNextStep.PrevNode
                    Else
                        bIsFound = True
                    End If
                Loop
                ' As in the forward scan, a failed backward search would otherwise leave the last
                ' read-only sibling in uPrevStep.
                If bIsFound = False Then
                    'Not found fix to a known state
                    uPrevStep = Nothing
                End If
                'And if the next and prev nodes are hidden, don't do anything, but issue an error and exit.
                If (uNextStep Is Nothing) And (uPrevStep Is Nothing) Then
                    ' The message depends on whether the step is top-level or nested.
                    If tvwsteps.SelectedNode.Parent Is Nothing Then
                        MsgBox(My.Resources.sNodeMoveRightError,
                        MsgBoxStyle.Exclamation,
                        tbtnMoveStepRight.ToolTipText)
                    Else
                        MsgBox(My.Resources.sNodeMoveRightError2,
                        MsgBoxStyle.Exclamation,
                        tbtnMoveStepRight.ToolTipText)
                    End If
                    Exit Sub
                End If

                ClearCutNode()  'Make sure there are tags being moved by a failed drag
                Dim tnCutNode As TreeNode = tvwsteps.SelectedNode  'The node to indent

                ' The new parent is the previous sibling, or the next sibling if there is none.
                ' Example: the first of two children moves under the child that was at index 1.
                Dim tnCutNodeParent As TreeNode = tnCutNode.PrevNode 'But who's the daddy?
                If tnCutNodeParent Is Nothing Then tnCutNodeParent = tnCutNode.NextNode  'Hmmmm, there is no daddy.  Grandpa?

                tvwsteps.BeginUpdate()    'Don't let the tree redraw itself until EndUpdate is called
                Dim uCutNode As StepInfo  'Struct I'll use
                Dim uCutParentNode As StepInfo  'Struct I'll use
                Try
                    mbIgnoreSelect = True
                    'Remove cutNode from tree here

                    If tnCutNode.Parent Is Nothing Then
                        ' Top-level nodes live in tvwsteps.Nodes and nested ones in their parent's
                        ' Nodes, so removal must use the right collection.
                        tvwsteps.Nodes.Remove(tnCutNode)
                    Else
                        tnCutNode.Parent.Nodes.Remove(tnCutNode) 'Remove the old node
                    End If
                    ' Inserting at Nodes.Count appends the step as the last child of its new
                    ' parent.
                    tnCutNodeParent.Nodes.Insert(tnCutNodeParent.Nodes.Count, tnCutNode)
                    uCutParentNode = tnCutNodeParent.Tag
                    ' A non-top-level parent that has just gained its first child has its default
                    ' images recomputed, unless a NodeStyle override exists.
                    If (tnCutNodeParent.Nodes.Count = 1) AndAlso (tnCutNodeParent.Parent Is Nothing = False) Then
                        'Coming out the abyss
                        If uCutParentNode.NodeStyle Is Nothing Then	 'Only change the image if there's no override
                            If tnCutNodeParent.IsExpanded Then
                                tnCutNodeParent.ImageIndex = GetDefaultStyleImage(uCutParentNode, enumStyleImageType.OpenImage, ShowStepState)
                            Else
                                tnCutNodeParent.ImageIndex = GetDefaultStyleImage(uCutParentNode, enumStyleImageType.DefaultImage, ShowStepState)
                            End If
                            tnCutNodeParent.SelectedImageIndex = GetDefaultStyleImage(uCutParentNode, enumStyleImageType.SelectedImage, ShowStepState)
                        End If
                    End If

                    ' The moved step's own images are recomputed for its new position, following
                    ' the same expanded/collapsed rule.
                    uCutNode = tnCutNode.Tag
                    If uCutNode.NodeStyle Is Nothing Then	 'Only change the image if there's no override
                        'Tree Node is Expanded?
                        If tnCutNode.IsExpanded Then
                            tnCutNode.ImageIndex = GetDefaultStyleImage(uCutNode, enumStyleImageType.OpenImage, ShowStepState)
                        Else
                            tnCutNode.ImageIndex = GetDefaultStyleImage(uCutNode, enumStyleImageType.DefaultImage, ShowStepState)
                        End If
                        tnCutNode.SelectedImageIndex = GetDefaultStyleImage(uCutNode, enumStyleImageType.SelectedImage, ShowStepState)
                    End If

                    tnCutNode.EnsureVisible()
                    tvwsteps.SelectedNode = tnCutNode

                    'update workflow title and description if first step of workflow indented.
                    uCutNode = FindFirstWorkflowStep()
                    ' The first workflow step is looked up after every indent, not only when the
                    ' first step moved, so Title and Description are rewritten each time from that
                    ' step's Name and Description.
                    mCurrentWorkflow.Title = uCutNode.Name
                    mCurrentWorkflow.Description = uCutNode.Description

                Catch ex As Exception
                    LogException("Exception on tbtnMoveStepRight:", ex)
                    MsgBox(My.Resources.sNodeMoveError,
                           MsgBoxStyle.Exclamation,
                           tbtnMoveStepRight.ToolTipText)
                    tvwsteps.SelectedNode = Nothing
                End Try
                mbIgnoreSelect = False
                tvwsteps.EndUpdate()      'Tree can refresh itself again
                tvwsteps.Invalidate(True)
                mbIsDirty = True
                If EnforceStepOrder Then ResetNodes()
            End If

        ElseIf e.ClickedItem Is tbtnMoveStepUp Then
            ' Move up. The step swaps with the sibling just before it. The backward scan skips
            ' ReadOnly siblings only to decide whether any editable step lies above; if none does,
            ' the user gets an error.
            If tvwsteps.SelectedNode Is Nothing = False Then
                Dim uPrevStep As StepInfo = Nothing
                Dim tnPrevStep As TreeNode
                Dim bIsFound As Boolean = False
                'If the previous visible step is hidden skip over it and reorder with the first visible step
                tnPrevStep = tvwsteps.SelectedNode
                'First find the previous visible step
                Do Until bIsFound Or tnPrevStep.PrevNode Is Nothing
                    uPrevStep = tnPrevStep.PrevNode.Tag()
                    If uPrevStep.ReadOnly = True Then
                        tnPrevStep = tnPrevStep.PrevNode
                    Else
                        bIsFound = True
                    End If
                Loop
                ' A scan that finds nothing would otherwise leave uPrevStep holding the last
                ' read-only sibling it examined.
                If bIsFound = False Then
                    'Not found fix to a known state
                    uPrevStep = Nothing
                End If

                If uPrevStep Is Nothing Then
                    MsgBox(My.Resources.sNodeMoveUpError,
                           MsgBoxStyle.Exclamation,
                           tbtnMoveStepUp.ToolTipText)
                    Exit Sub
                Else
                    ClearCutNode()  'Make sure there are tags being moved by a failed drag
                    tvwsteps.BeginUpdate()    'Don't let the tree redraw itself until EndUpdate is called
                    Dim tnCutNode As TreeNode = tvwsteps.SelectedNode
                    Dim uCutNode As StepInfo
                    Dim uParent As TreeNode
                    Try
                        mbIgnoreSelect = True
                        If (tnCutNode.Parent Is Nothing) Then
                            ' Example: a top-level step at index 3 is removed and reinserted at
                            ' index 2. A step that was at index 1 lands at 0 and becomes the first
                            ' step.
                            Dim lnOldIndex As Integer = tvwsteps.Nodes.IndexOf(tnCutNode)
                            tvwsteps.Nodes.RemoveAt(lnOldIndex)
                            tvwsteps.Nodes.Insert(lnOldIndex - 1, tnCutNode)
                            If (lnOldIndex = 1) Then
                                ' update workflow title and description if the step is moved up and becomes the first step.
                                uCutNode = tnCutNode.Tag
                                mCurrentWorkflow.Title = uCutNode.Name
                                mCurrentWorkflow.Description = uCutNode.Description
                            End If
                        Else
                            ' uParent holds the TreeNode parent; nested steps are reordered the
                            ' same way inside its Nodes.
                            uParent = tnCutNode.Parent
                            Dim lnOldIndex As Integer = uParent.Nodes.IndexOf(tvwsteps.SelectedNode)
                            uParent.Nodes.RemoveAt(lnOldIndex)
                            uParent.Nodes.Insert(lnOldIndex - 1, tnCutNode)
                        End If
                        ' Removing the selected node from the tree can move the selection
                        ' elsewhere, so the moved node is selected again and scrolled into view.
                        tvwsteps.SelectedNode = tnCutNode
                        tnCutNode.EnsureVisible()
                    Catch ex As Exception
                        LogException("Exception on tbtnMoveStepUp:", ex)
                        MsgBox(My.Resources.sNodeMoveError,
                               MsgBoxStyle.Exclamation,
                               tbtnMoveStepUp.ToolTipText)
                        tvwsteps.SelectedNode = Nothing
                    End Try
                    mbIgnoreSelect = False
                    tvwsteps.EndUpdate()      'Tree can refresh itself again
                    tvwsteps.Invalidate(True)
                    mbIsDirty = True
                    If EnforceStepOrder Then ResetNodes()
                End If
            End If

        ElseIf e.ClickedItem Is tbtnMoveStepDown Then
            ' Move down mirrors move up. The forward scan over ReadOnly siblings only decides
            ' whether any editable step lies below; if none does, the user gets an error.
            If tvwsteps.SelectedNode Is Nothing = False Then
                Dim uNextStep As StepInfo = Nothing
                Dim tnNextStep As TreeNode
                Dim bIsFound As Boolean = False
                'If the next visible step is hidden skip over it and reorder with the second visible step
                tnNextStep = tvwsteps.SelectedNode
                'First find the next visible step
                Do Until bIsFound Or tnNextStep.NextNode Is Nothing
                    uNextStep = tnNextStep.NextNode.Tag()
                    If uNextStep.ReadOnly = True Then
                        tnNextStep = tnNextStep.NextNode
                    Else
                        bIsFound = True
                    End If
                Loop
                ' This reset keeps a failed search from leaving the last read-only sibling in
                ' uNextStep.
                If bIsFound = False Then
                    'Not found fix to a known state
                    uNextStep = Nothing
                End If

                If uNextStep Is Nothing Then
                    MsgBox(My.Resources.sNodeMoveDownError,
                           MsgBoxStyle.Exclamation,
                           tbtnMoveStepDown.ToolTipText)
                    Exit Sub
                Else
                    ClearCutNode()  'Make sure there are tags being moved by a failed drag
                    tvwsteps.BeginUpdate()    'Don't let the tree redraw itself until EndUpdate is called
                    Dim lnOldIndex As Integer
                    Dim tnCutNode = tvwsteps.SelectedNode
                    Try
                        mbIgnoreSelect = True
                        If (tnCutNode.Parent Is Nothing) Then
                            ' Example: a top-level step at index 0 moves to index 1, and the step
                            ' that was at 1 is now Nodes(0).
                            lnOldIndex = tvwsteps.Nodes.IndexOf(tvwsteps.SelectedNode)
                            tvwsteps.Nodes.RemoveAt(lnOldIndex)
                            tvwsteps.Nodes.Insert(lnOldIndex + 1, tnCutNode)
                            If (lnOldIndex = 0) Then
                                ' update workflow title and description if first step is moved down and is no longer first step.
                                Dim uTopNode As StepInfo = tvwsteps.Nodes(0).Tag
                                mCurrentWorkflow.Title = uTopNode.Name
                                mCurrentWorkflow.Description = uTopNode.Description
                            End If
                        Else
                            Dim tnParent As TreeNode = tnCutNode.Parent
                            ' Nested steps move one place down inside their parent's Nodes
                            ' collection in the same way.
                            lnOldIndex = tnParent.Nodes.IndexOf(tvwsteps.SelectedNode)
                            tnParent.Nodes.RemoveAt(lnOldIndex)
                            tnParent.Nodes.Insert(lnOldIndex + 1, tnCutNode)
                        End If
                        tvwsteps.SelectedNode = tnCutNode
                        tnCutNode.EnsureVisible()
                    Catch ex As Exception
                        LogException("Exception on tbtnMoveStepDown:", ex)
                        MsgBox(My.Resources.sNodeMoveError,
                               MsgBoxStyle.Exclamation,
                               tbtnMoveStepDown.ToolTipText)
                        tvwsteps.SelectedNode = Nothing
                    End Try
                    mbIgnoreSelect = False
                    tvwsteps.EndUpdate()      'Tree can refresh itself again
                    tvwsteps.Invalidate(True)
                    mbIsDirty = True
                    If EnforceStepOrder Then ResetNodes()
                End If
            End If
        ElseIf e.ClickedItem Is tbtnPalette Then
            ' Clicking the main part of the split button, not its arrow, repeats a palette item
            ' without opening the drop-down. Nothing happens when the drop-down is empty.
            If tbtnPalette.DropDownButtonPressed = False AndAlso tbtnPalette.DropDownItems.Count > 0 Then
                'Default to the current item being on top.
                'Get tag, use as index, if fails, assume '0' (currently worth a knock on the head)
                'because item 0 will be on top currently
                Dim mnItem As Integer
                Try
                    ' Tag holds the index of the item to repeat. Convert.ToInt32 turns Nothing
                    ' into 0 and throws on non-numeric text, which the Catch also maps to 0. The
                    ' index is then checked against the item count, so a Tag of 7 with 5 items
                    ' falls back to 0, and that item's PerformClick runs its own Click handler.
                    mnItem = System.Convert.ToInt32(tbtnPalette.Tag)
                Catch ex As Exception
                    mnItem = 0
                End Try
                'Make sure there's nothing dumb in it (8 isn't going to be valid if there are only 5 items,
                'for example and you've deleted an icon).
                If mnItem >= tbtnPalette.DropDown.Items.Count Then mnItem = 0

                'Same as though you opened the button and selected the item, according to MSDN, this is OK.
                tbtnPalette.DropDown.Items(mnItem).PerformClick()
            End If
        End If
    End Sub

#End Region

#Region "ctxmenuWorkflow ToolStrip Event Handlers - Rewire in the designer to add new menu click routines to ctxmenuWorkflow"

    ''' <summary>
    ''' One handler serves every context-menu item, and the toolbar buttons that forward to them, by
    ''' comparing sender with each item. When mbRunningInArcmap is True, the new-workflow, save,
    ''' associate, style-manager, close, close-all, new-step, delete, rename, checkbox and
    ''' auto-check commands only set mWorkForTimer and start Timer1. Open, save as, copy, paste,
    ''' about, toolbar and reset run at once either way.
    ''' </summary>
    Private Sub ContextMenuWorkflowItem_Click(
        ByVal sender As System.Object,
        ByVal e As System.EventArgs) _
        Handles mnuNewWorkflow.Click,
                mnuOpenWorkflow.Click,
                mnuSaveAsWorkflow.Click,
                mnuSaveWorkflow.Click,
                mnuCopyWorkflow.Click,
                mnuPasteWorkflow.Click,
                mnuRecentWorkflow.Click,
                mnuAboutTA.Click,
                mnuCloseWorkflow.Click,
                mnuNewStep.Click,
                mnuCopyStep.Click,
                mnuPasteStep.Click,
                mnuPasteStepChildren.Click,
                mnuDeleteStep.Click,
                mnuRenameStep.Click,
                mnuShowToolbar.Click,
                mnuCloseAllWorkflows.Click,
                mnuStyleManager.Click,
                mnuShowCheckboxes.Click,
                mnuAutoCheck.Click,
                mnuAssociateWorkflow.Click,
                mnuResetWorkflow.Click,
                mnuResetStep.Click

        ' The cast lets each branch compare sender by reference with a named MenuItem; the item
        ' text is also used for the optional log line.
        Dim mnuSender As MenuItem = CType(sender, MenuItem)
        If LogEvents Then Log("T.A. ContextMenuWorkflowItem_Click menuitem: '" & mnuSender.Text & "'")

        If mnuSender Is mnuNewWorkflow Then
            If mbRunningInArcmap = True Then
                mWorkForTimer = enumWorkForTimer.enumWorkMakeWorkflow
                Timer1.Start()
            Else
                Call AddNewWorkflowNode()
            End If

        ElseIf mnuSender Is mnuOpenWorkflow Then
            ' Reset runs before OpenWorkflow, the same pair the recent-file handler uses.
            Reset()
            OpenWorkflow("")

        ElseIf mnuSender Is mnuSaveAsWorkflow Then
            SaveWorkflow(True, True)

        ElseIf mnuSender Is mnuSaveWorkflow Then
            If mbRunningInArcmap = True Then
                mWorkForTimer = enumWorkForTimer.enumWorkSaveWorkflow
                Timer1.Start()
            Else
                SaveWorkflow(False, True)
            End If

        ElseIf mnuSender Is mnuCopyWorkflow Then
            CopyWorkflow(True)

        ElseIf mnuSender Is mnuPasteWorkflow Then
            Call PasteWorkflow(False, enumPasteSteps.enumPasteWorkflow, False)

        ElseIf mnuSender Is mnuRecentWorkflow Then
            'Delegated work

        ElseIf mnuSender Is mnuAssociateWorkflow Then
            If mbRunningInArcmap = True Then
                mWorkForTimer = enumWorkForTimer.enumWorkAssociateWorkflow
                Timer1.Start()
            Else
                ' The associate dialog gets the current user profile and the workflow's file name.
                ' After the dialog closes, the profile is written back whatever the dialog result
                ' was.
                With New frmAssociate(mpCurrentUserProfile, mCurrentWorkflow.FileName)
                    .ShowDialog(Me.ParentForm)
                    .Dispose()
                End With
                Call WriteUserProfileParameters(mpCurrentUserProfile)
            End If

        ElseIf mnuSender Is mnuStyleManager Then
            If mbRunningInArcmap = True Then
                mWorkForTimer = enumWorkForTimer.enumStyleManager
                Timer1.Start()
            Else
                ' show the style manager
                StepConfiguration.Instance.StyleManager.ResetSessionStyleLists()
                ' The session style lists are reset before and after the modal Style Manager.
                ' After it closes, the image indices of all styles are updated and the style
                ' folder is remembered as the last used path.
                Dim frm As New Esri.Dorvito.Apps.TaskAssistantSDK.frmStyleManager(StepConfiguration.Instance.StyleManager)
                frm.ShowDialog(Me.ParentForm)
                frm.Dispose()
                StepConfiguration.Instance.StyleManager.UpdateAllStyleImageIndeces()
                StepConfiguration.Instance.StyleManager.ResetSessionStyleLists()
                TaskAssistantControlGlobal.LastUsedStylePath = StyleManager.StepInfoStyleFolder
            End If

        ElseIf mnuSender Is mnuCloseAllWorkflows Then
            If mbRunningInArcmap = True Then
                mWorkForTimer = enumWorkForTimer.enumWorkCloseAllWorkflows
                Timer1.Start()
            Else
                CloseWorkflow(True)
            End If

        ElseIf mnuSender Is mnuAboutTA Then
            ' The version and build number shown come from TAMRegistryHelper.
            Dim dlg As New BaseAboutDialog(System.Reflection.Assembly.GetExecutingAssembly())
            Dim reg As TAMRegistryHelper = New Esri.Dorvito.Apps.TaskAssistantSDK.TAMRegistryHelper
            Dim productVersion As String = reg.GetMajorMinorProductVersion()
            Dim oldbuildnumber = reg.GetBuildNumber()
            dlg.AboutTitle = String.Format(My.Resources.sTaskAssistantVersion, productVersion)
            dlg.AboutApplicationName = My.Resources.sAboutTAM1 & "       " & String.Format(My.Resources.sAboutBuild, oldbuildnumber)

            dlg.AboutText = vbCrLf & My.Resources.sAboutTAM2 & vbCrLf & vbCrLf & My.Resources.sAboutTAM3 & vbCrLf
            dlg.StartPosition = FormStartPosition.CenterParent
            Dim prichat As Bitmap = GetBitmap("AboutTaskAssistant32.png")
            ' The colour of pixel (1,1) is treated as background and made transparent. The bitmap
            ' is disposed only after the dialog, which shows it, has closed.
            Dim clr As Color = prichat.GetPixel(1, 1)
            prichat.MakeTransparent(clr)
            dlg.AboutHeaderImage = prichat
            dlg.ShowDialog(Me.ParentForm)
            dlg.Dispose()
            prichat.Dispose()

        ElseIf mnuSender Is mnuCloseWorkflow Then
            If mbRunningInArcmap = True Then
                mWorkForTimer = enumWorkForTimer.enumWorkCloseWorkflow
                Timer1.Start()
            Else
                BeginCloseWorkflow(False)
            End If

        ElseIf mnuSender Is mnuShowToolbar Then
            ' Assigns the ShowToolbar property, not the field, to the inverse of the current
            ' mbShowToolbar value.
            ShowToolbar = Not mbShowToolbar

        ElseIf mnuSender Is mnuNewStep Then
            If mbRunningInArcmap = True Then
                mWorkForTimer = enumWorkForTimer.enumWorkMakeNewStep
                Timer1.Start()
            Else
                Call AddNewStepNode(False)
            End If

        ElseIf mnuSender Is mnuDeleteStep Then
            If mbRunningInArcmap = True Then
                mWorkForTimer = enumWorkForTimer.enumWorkDeleteStep
                Timer1.Start()
            Else
                ' Delete acts on the node under mptMouse, the last recorded mouse point, which
                ' need not be the selected node.
                DoDeleteStep(tvwsteps.GetNodeAt(mptMouse))
            End If

        ElseIf mnuSender Is mnuRenameStep Then
            If mbRunningInArcmap = True Then
                mWorkForTimer = enumWorkForTimer.enumWorkRenameStep
                Timer1.Start()
            Else
                Call RenameStepNode(True)
            End If

        ElseIf mnuSender Is mnuCopyStep Then
            CopyWorkflow(False)

        ElseIf mnuSender Is mnuPasteStep Then
            PasteWorkflow(False, enumPasteSteps.enumPasteSingleStep, False)

        ElseIf mnuSender Is mnuPasteStepChildren Then
            PasteWorkflow(False, enumPasteSteps.enumPasteStepAndChildren, False)

        ElseIf mnuSender Is mnuShowCheckboxes Then
            If mbRunningInArcmap = True Then
                mWorkForTimer = enumWorkForTimer.enumWorkShowCheckBoxes
                Timer1.Start()
            Else
                ' After the flag is toggled, the item text switches between show and hide wording,
                ' and RefreshAllSteps redraws the steps.
                ShowCheckBoxes = Not ShowCheckBoxes
                If ShowCheckBoxes = True Then
                    mnuSender.Text = My.Resources.sHideCheckboxes
                Else
                    mnuSender.Text = My.Resources.sShowCheckboxes
                End If
                RefreshAllSteps()
            End If

        ElseIf mnuSender Is mnuResetWorkflow Then
            ' Reset Workflow runs at once even when mbRunningInArcmap is True.
            ResetNodes()
        ElseIf mnuSender Is mnuResetStep Then
            If tvwsteps.SelectedNode Is Nothing = False Then
                ' The guard checks for a selection, but the node reset is the one under mptMouse.
                ResetNode(tvwsteps.GetNodeAt(mptMouse), True)
            End If
        ElseIf (mnuSender Is mnuAutoCheck) Then
            If mbRunningInArcmap = True Then
                mWorkForTimer = enumWorkForTimer.enumWorkAutoCheckOnSelect
                Timer1.Start()
            Else
                ' The menu check mark mirrors the new AutoCheckOnSelect value.
                AutoCheckOnSelect = Not AutoCheckOnSelect
                mnuSender.Checked = AutoCheckOnSelect
            End If
        End If
    End Sub

#End Region

#Region "mruWorkflows Event Handlers - Rewire in the designer to add new menu click routines to mruWorkflows"

    ''' <summary>
    ''' When mbRunningInArcmap is True, the chosen file text is stored in msWorkflowNameForTimer for
    ''' the timer to open. Otherwise the control is Reset and the workflow opens at once.
    ''' </summary>
    Private Sub mruWorkflows_MRUMenuItemClicked(
        ByVal sender As Object, ByVal e As Esri.Dorvito.Windows.MRUMenuItemEvent) _
        Handles mruWorkflows.MRUMenuItemClicked

        If mbRunningInArcmap = True Then
            msWorkflowNameForTimer = e.MRUItemText
            mWorkForTimer = enumWorkForTimer.enumWorkMRUListClick
            Timer1.Start()
        Else
            Reset()
            OpenWorkflow(e.MRUItemText)
        End If
    End Sub

#End Region

#Region "Context Menu Workflow Popup Event Handlers"

    Private Sub ctxmenuWorkflow_Popup(
        ByVal sender As Object,
        ByVal e As System.EventArgs) _
        Handles ctxmenuWorkflow.Popup

        'allow the reset step context menu item only when 
        'the step at the clicked tree node location is completed
        Dim s As StepInfo = GetStepAt(mptMouse)
        ' The enabled state is recomputed every time the menu opens. GetStepAt returns Nothing
        ' when no step lies under mptMouse, which disables Reset Step.
        If s Is Nothing = False Then
            mnuResetStep.Enabled = (s.Status = enumStepStatus.Executed)
        Else
            mnuResetStep.Enabled = False
        End If

    End Sub

#End Region

#End Region
#Region "Support Routines"
#Region "Enable/Disable Handlers"
    ''' <summary>
    ''' Only the items that need an open workflow follow bEnable; the rest are forced on. Paste and
    ''' the step items are not set here.
    ''' </summary>
    Private Sub EnableWorkflowMenuItems(ByVal bEnable As Boolean)
        'These are always enabled.
        mnuNewWorkflow.Enabled = True
        mnuOpenWorkflow.Enabled = True
        mnuRecentWorkflow.Enabled = True
        mnuStyleManager.Enabled = True
        mnuShowToolbar.Enabled = True
        mnuAboutTA.Enabled = True
        mnuShowCheckboxes.Enabled = True

        'These require an open workflow.
        mnuSaveWorkflow.Enabled = bEnable
        mnuSaveAsWorkflow.Enabled = bEnable
        mnuCloseWorkflow.Enabled = bEnable
        mnuCopyWorkflow.Enabled = bEnable
        mnuResetWorkflow.Enabled = bEnable
    End Sub
    ''' <summary>
    ''' New Step needs only a selection, so it also works under a read-only step. Delete, Rename and
    ''' Copy also require the step to be editable. The paste items are not set here.
    ''' </summary>
    Private Sub EnableStepMenuItems(ByVal selNode As TreeNode)
        Dim bHasSelection As Boolean
        Dim bNotReadOnly As Boolean

        If selNode Is Nothing Then
            bHasSelection = False
            bNotReadOnly = False
        Else
            bHasSelection = True
            bNotReadOnly = Not CType(selNode.Tag, StepInfo).ReadOnly
        End If

        mnuNewStep.Enabled = bHasSelection
        mnuDeleteStep.Enabled = bHasSelection And bNotReadOnly
        mnuRenameStep.Enabled = bHasSelection And bNotReadOnly
        mnuCopyStep.Enabled = bHasSelection And bNotReadOnly
    End Sub
    ''' <summary>
    ''' New and Open are always enabled. Save and Print need at least one top-level node. Example:
    ''' with a ReadOnly step selected, only New, Open, Save, Print, New Step and, if it has items,
    ''' the palette stay enabled.
    ''' </summary>
    Private Sub EnableToolbarButtons(selNode As TreeNode)
        Dim bHasSelection As Boolean
        Dim bNotReadOnly As Boolean

        If selNode Is Nothing Then
            bHasSelection = False
            bNotReadOnly = False
        Else
            bHasSelection = True
            bNotReadOnly = Not CType(selNode.Tag, StepInfo).ReadOnly
        End If

        tbtnNew.Enabled = True
        tbtnOpen.Enabled = True
        If tbtnPalette.DropDownItems.Count > 0 And bHasSelection Then
            tbtnPalette.Enabled = bHasSelection
        Else
            tbtnPalette.Enabled = False
        End If
        tbtnSave.Enabled = tvwsteps.Nodes.Count > 0
        tbtnPrint.Enabled = tvwsteps.Nodes.Count > 0
        tbtnNewStep.Enabled = bHasSelection
        tbtnCopyStep.Enabled = (bHasSelection And bNotReadOnly)
        ' Paste follows mnuPasteStep.Enabled as it stands when this runs, so that menu item must
        ' be updated first.
        tbtnPasteStep.Enabled = (mnuPasteStep.Enabled And bNotReadOnly)
        tbtnMoveStepLeft.Enabled = (bHasSelection And bNotReadOnly)
        tbtnMoveStepRight.Enabled = (bHasSelection And bNotReadOnly)
        tbtnMoveStepUp.Enabled = (bHasSelection And bNotReadOnly)
        tbtnMoveStepDown.Enabled = (bHasSelection And bNotReadOnly)
    End Sub

    ''' <summary>
    ''' Reset Step is enabled only when bEnable is True and the selected step has child steps.
    ''' ctxmenuWorkflow_Popup sets the same item again from the step's status whenever the menu
    ''' opens.
    ''' </summary>
    Private Sub EnableChildCheckboxMenuitem(ByVal bEnable As Boolean)

        'default to disabled
        mnuResetStep.Enabled = False
        If bEnable AndAlso tvwsteps.SelectedNode IsNot Nothing AndAlso tvwsteps.SelectedNode.Nodes.Count > 0 Then
            'enable - when child steps exist for the selected step
            mnuResetStep.Enabled = True
        End If

    End Sub
#End Region
#Region "UI Visibility Changers"
    ''' <summary>
    ''' The caller passes Mode = modeCustomize, so the editing buttons, menu items and their
    ''' separators appear only in customize mode.
    ''' </summary>
    Private Sub ToggleUIVisibilityForExecuteMode(ByVal bVisible As Boolean)

        tbtnNew.Visible = bVisible
        tbtnSave.Visible = bVisible
        tbtnNewStep.Visible = bVisible
        tbtnCopyStep.Visible = bVisible
        tbtnPasteStep.Visible = bVisible
        tbtnSep3.Visible = bVisible
        tbtnMoveStepLeft.Visible = bVisible
        tbtnMoveStepRight.Visible = bVisible
        tbtnMoveStepUp.Visible = bVisible
        tbtnMoveStepDown.Visible = bVisible
        tbtnSep4.Visible = bVisible

        mnuNewWorkflow.Visible = bVisible
        mnuSaveAsWorkflow.Visible = bVisible
        mnuSaveWorkflow.Visible = bVisible
        mnuSpacer2.Visible = bVisible
        mnuCopyWorkflow.Visible = bVisible
        mnuPasteWorkflow.Visible = bVisible
        mnuSpacer3.Visible = bVisible
        mnuStyleManager.Visible = bVisible
        mnuSpacer5.Visible = bVisible

        mnuNewStep.Visible = bVisible
        mnuDeleteStep.Visible = bVisible
        mnuRenameStep.Visible = bVisible
        mnuSpacer8.Visible = bVisible
        mnuCopyStep.Visible = bVisible
        mnuPasteStep.Visible = bVisible
        mnuPasteStepChildren.Visible = bVisible
        mnuSpacer9.Visible = bVisible

    End Sub

    ''' <summary>
    ''' Sets which toolbar and menu items are shown, based on Mode, mbShowToolbar and
    ''' mbRestrictGUIOpenClose. View-only mode hides the toolbar, detaches the context menu and
    ''' returns early, so none of the later visibility settings apply.
    ''' </summary>
    Private Sub ToggleUIVisibility()
        'The context menu isn't in ToDesignTool, it's popup-created, so set its contextmenu to nothing.
        'Whether the menu is available depends on popup, so it doesn't matter.

        'Shortcut the big function for view only and send it home.
        If Mode = enumTAMode.modeViewOnly Then
            tbarTaskAssistant.Visible = False
            tvwsteps.ContextMenu = Nothing
            Exit Sub
        End If

        'Set the toolbar visible 
        If mbShowToolbar Then
            If tbarTaskAssistant.Visible = False Then tbarTaskAssistant.Visible = True
        Else
            tbarTaskAssistant.Visible = False
        End If

        'This sets the menu's availability.
        If tvwsteps.ContextMenu Is Nothing Then tvwsteps.ContextMenu = ctxmenuWorkflow

        'Toggles the visibility of the menu items and buttons relative to run/design mode.
        'Don't remove this.  Popup handles the enable, this does the visibility.
        ToggleUIVisibilityForExecuteMode(Mode = enumTAMode.modeCustomize)

        'Set the visibility of the open/close buttons
        Dim bVisible As Boolean
        ' Restricting open/close hides the open, print, close, close-all and recent-file commands
        ' together with their separators.
        If mbRestrictGUIOpenClose Then
            bVisible = False
        Else
            bVisible = True
        End If
        tbtnOpen.Visible = bVisible
        tbtnPrint.Visible = bVisible
        tbtnSep1.Visible = bVisible
        mnuOpenWorkflow.Visible = bVisible
        mnuCloseWorkflow.Visible = bVisible
        mnuCloseAllWorkflows.Visible = bVisible
        mnuSpacer1.Visible = bVisible
        mnuRecentWorkflow.Visible = bVisible
        mnuSpacer10.Visible = bVisible

        'A weird one, but this test fixes it.
        If mbRestrictGUIOpenClose And Mode = enumTAMode.modeExecuteOnly Then
            'Only in this case do these buttons go away.
            mnuAssociateWorkflow.Visible = False
            mnuSpacer4.Visible = False
        Else
            ' The Else branch shows the associate item again, so a later call in another mode
            ' reverses the hiding above.
            mnuAssociateWorkflow.Visible = True
            mnuSpacer4.Visible = True
        End If
    End Sub
#End Region

#End Region

End Class
