Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml
Imports System.IO

Imports System
Imports System.Runtime.InteropServices

Imports Esri.Dorvito
Imports Esri.Dorvito.Common.XML
Imports Esri.Dorvito.Apps
Imports Esri.Dorvito.Apps.TaskAssistantSDK.StepInfo
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports Esri.Dorvito.Windows.Controls
Imports Esri.Dorvito.Common.CommonUtils
Imports Esri.Dorvito.Common.IO
Imports Esri.Dorvito.Windows.WinForms
Imports Esri.Dorvito.Windows.Component
Imports Esri.Dorvito.Common.ConfigFile
Imports Esri.Dorvito.Common.Logging

Partial Public Class TaskAssistant
    Inherits BaseControl

#Region "Public Event Triggers"
    ''' <summary>
    ''' Triggers delegates when a workflow is closed
    ''' </summary>
    ''' <param name="e">Data contained in the event. See <see cref="WorkflowEventArgs">WorkflowEventArgs</see></param>
    ''' <remarks></remarks>
    Protected Sub OnCloseWorkflow(ByVal e As WorkflowEventArgs)
        ' Menus and buttons are set from what is left in the tree, which may still hold nodes
        ' after the workflow closes.
        EnableWorkflowMenuItems(tvwsteps.Nodes.Count > 0)
        EnableToolbarButtons(tvwsteps.SelectedNode)
        EnableStepMenuItems(tvwsteps.SelectedNode)

        'Reset the palette for validation items
        ResetPalette()

        ' Validation marks are recomputed for the new tree state.
        If (ValidatingSteps) Then
            ValidateNodes(False)
        End If

        'Raise the ClosedWorkflow event
        If (Not SupressEvents) Then RaiseEvent ClosedWorkflow(Me, e)
    End Sub

    ''' <summary>
    ''' Triggers delegates after <c>tvwsteps</c> is cleared.
    ''' </summary>
    ''' <param name="e">Data contained in the event. See <see cref="System.EventArgs">EventArgs</see></param>
    ''' <remarks></remarks>
    Protected Sub OnClearSteps(ByVal e As EventArgs)
        ' ClearSteps is raised before the nodes are reset.
        If (mbLogEvents) Then Log("T.A.: OnClearSteps. SuppressEvents: " & SupressEvents)

        'Raise the ClearSteps event
        If (Not SupressEvents) Then RaiseEvent ClearSteps(Me, e)

        ResetNodes()
        HideTooltips(True)      'Hide the tooltip

        ' With no steps, every workflow, toolbar and step command is disabled.
        EnableWorkflowMenuItems(False)
        EnableToolbarButtons(Nothing)
        EnableStepMenuItems(Nothing)

        'Reset the palette for validation items
        ResetPalette()
    End Sub

    ''' <summary>
    ''' Triggers delegates after a new step has been added.
    ''' </summary>
    ''' <param name="e">Data contained in the event. See <see cref="StepEventArgs">StepEventArgs</see></param>
    ''' <remarks></remarks>
    Protected Sub OnNewStep(ByVal e As StepEventArgs)
        'The workflow has been made dirty
        mbIsDirty = True

        ' The dirty flag is set even when events are suppressed.
        If (mbLogEvents) Then Log("T.A.: OnNewStep. SuppressEvents: " & SupressEvents)
        If (Not SupressEvents) Then RaiseEvent NewStep(Me, e)
    End Sub

    ''' <summary>
    ''' Triggers delegates after a step has been deleted.
    ''' </summary>
    ''' <param name="e">Data contained in the event. See <see cref="StepEventArgs">StepEventArgs</see></param>
    ''' <remarks></remarks>
    Protected Sub OnDeleteStep(ByVal e As StepEventArgs)
        'The workflow has been made dirty
        mbIsDirty = True

        If (mbLogEvents) Then Log("T.A.: OnDeleteStep. SuppressEvents: " & SupressEvents)
        If (Not SupressEvents) Then RaiseEvent DeleteStep(Me, e)
    End Sub

    ''' <summary>
    ''' Triggers delegates after a step is renamed.
    ''' </summary>
    ''' <param name="e">Data contained in the event. See <see cref="StepLabelEditEventArgs">StepLabelEditEventArgs</see></param>
    ''' <remarks></remarks>
    Protected Sub OnStepLabelEdited(ByVal e As StepLabelEditEventArgs)
        'The workflow has been made dirty and the selected node has been renamed
        mbIsDirty = True

        If (mbLogEvents) Then Log("T.A.: OnStepLabelEdited. SuppressEvents: " & SupressEvents)
        If (Not SupressEvents) Then RaiseEvent StepLabelEdited(Me, e)
    End Sub

    ''' <summary>
    ''' Triggers delegates if a step is modified.
    ''' </summary>
    ''' <param name="e">Data contained in the event. See <see cref="StepEventArgs">StepEventArgs</see></param>
    ''' <remarks></remarks>
    Protected Sub OnStepUpdated(ByVal e As StepEventArgs)
        'A step has been changed so the workflow has been made dirty
        mbIsDirty = True

        If (mbLogEvents) Then Log("T.A.: OnStepUpdated. SuppressEvents: " & SupressEvents)
        If (Not SupressEvents) Then RaiseEvent StepUpdated(Me, e)
    End Sub

    ''' <summary>
    ''' Triggers delegates before a step is selected.
    ''' </summary>
    ''' <param name="e">Data contained in the event. See <see cref="StepEventArgs">StepEventArgs</see></param>
    ''' <remarks></remarks>
    Protected Sub OnBeforeStepSelected(ByVal e As StepEventArgs)
        If (mbLogEvents) Then Log("T.A.: OnBeforeStepSelected. SuppressEvents: " & SupressEvents)
        If (Not SupressEvents) Then RaiseEvent BeforeStepSelected(Me, e)
    End Sub

    ''' <summary>
    ''' Triggers delegates after a step is selected.
    ''' </summary>
    ''' <param name="e">Data contained in the event. See <see cref="StepEventArgs">StepEventArgs</see></param>
    ''' <remarks></remarks>
    Protected Sub OnAfterStepSelected(ByVal e As StepEventArgs)
        If (mbLogEvents) Then Log("T.A.: OnAfterStepSelected. SuppressEvents: " & SupressEvents)
        If (Not SupressEvents) Then RaiseEvent AfterStepSelected(Me, e)
    End Sub
#End Region

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        Log("OnCreateControl")

        If (DesignMode) Then
            'Save our location and size
            Dim parentSize As Size = Parent.Size
            Dim fillsize As Rectangle = Parent.ClientRectangle
            ' A control still at its default size is taken to have just been dropped from the
            ' palette. It is shrunk to 70% of the parent in any dimension where the default is
            ' larger, then centred.
            If (Width = mDefWidth And Height = mDefHeight) Then
                'assume we were added via the palette
                If (mDefWidth > parentSize.Width) Then Width = CInt(parentSize.Width * 0.7)
                If (mDefHeight > parentSize.Height) Then Height = CInt(parentSize.Height * 0.7)
                'center the control in the parent
                Dim xOffset As Integer = CInt((fillsize.Width - Width) / 2.0)
                ' Centring uses the parent's client area. For example, a 400-pixel-wide client
                ' and a 280-pixel-wide control give xOffset 60.
                Dim yOffset As Integer = CInt((fillsize.Height - Height) / 2.0)
                'Save our new location
                Log("New location: (" & xOffset & "," & yOffset & ")")
                Location = New Point(xOffset, yOffset)
                UpdateBounds()
            End If
        End If

        Log("T.A. OnCreateControl")
        ' InitControl runs once. mbInitCalled guards against a second call if the control is
        ' created again.
        If Not mbInitCalled Then InitControl()

        If Not DesignMode Then
            ' An ImageList that is already assigned is kept, and the style manager's list is
            ' used only as a fallback.
            If (tvwsteps.ImageList Is Nothing) Then tvwsteps.ImageList = mStyleManager.ImageList

            'enable owner draw of items to allow for custom fonts
            tvwsteps.DrawMode = TreeViewDrawMode.OwnerDrawText

            'redraw the control with the newly set ImageList
            tvwsteps.Refresh()
        End If
    End Sub

    Private Sub tvwSteps_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwsteps.MouseDown
        mbDragging = False
        msTempFileName = ""
        mptMouse.X = e.X
        mptMouse.Y = e.Y

        Dim mouseNode As TreeNode = tvwsteps.GetNodeAt(e.X, e.Y)

        If (e.Button = MouseButtons.Right) Then
            If Not mouseNode Is Nothing Then
                'Enable the 'New step' and 'Rename Step' buttons for context menus
                mnuNewStep.Enabled = True
                tbtnNewStep.Enabled = True
                mnuRenameStep.Enabled = True

                ' Every node's Tag must be a StepInfo, or this cast throws. Clearing
                ' ContextMenu for a read-only step means no menu is attached to the tree when
                ' the button comes up, and MouseUp also returns early for such steps.
                If (DirectCast(mouseNode.Tag, StepInfo).ReadOnly) Then
                    'Clear the context menu - dont show it
                    'if it is read-only
                    tvwsteps.ContextMenu = Nothing
                    Return
                End If
            End If
        ElseIf (tvwsteps.GetNodeCount(False) <> 0) Then
            ' The press point is recorded only while mptInitial is empty. MouseUp empties it
            ' again. A press at exactly (0,0) is the same as Point.Empty, so no drag origin is
            ' kept for it.
            If (tvwsteps.GetNodeCount(False) > 0) AndAlso mptInitial.IsEmpty Then
                mptInitial.X = e.X
                mptInitial.Y = e.Y
            End If

            If (ModifierKeys And Keys.Shift) = Keys.Shift Then
                'ignore the before and after select events here
                mbIgnoreSelect = True
                ' The flag is cleared right after the assignment, so it only covers this one
                ' selection change.
                tvwsteps.SelectedNode = mouseNode
                mbIgnoreSelect = False

                If Not (Me.Mode = enumTAMode.modeViewOnly) AndAlso Not (tvwsteps.SelectedNode Is Nothing) Then
                    Dim [step] As StepInfo = DirectCast(tvwsteps.SelectedNode.Tag, StepInfo)
                    Dim bUsingSnapping As Boolean = False
                    ' With no host, snapping is reported as off and edit templates as on.
                    Dim bUsingEditTemplates As Boolean = True
                    If (Not mHost Is Nothing) Then
                        bUsingSnapping = mHost.UsingClassicSnapping()
                        bUsingEditTemplates = mHost.UsingEditTemplates()
                    End If
                    ShowPopup([step].ToStringInternal(bUsingEditTemplates, bUsingSnapping), New Point(e.X, e.Y), My.Resources.sNodeInformation)
                    Exit Sub
                End If
            Else
                If (mouseNode Is Nothing) Then
                    tvwsteps.SelectedNode = Nothing
                    tvwsteps.Invalidate()

                    'Disable the 'New step' and 'Rename Step' buttons for context menus
                    mnuNewStep.Enabled = False
                    mnuRenameStep.Enabled = False
                    tbtnNewStep.Enabled = False
                ElseIf (mouseNode Is tvwsteps.SelectedNode) Then
                    Dim nodeBounds As Rectangle = mouseNode.Bounds
                    Dim nodeLeft As Integer = nodeBounds.Left
                    Dim nodeRight As Integer = nodeBounds.Right

                    If Not (tvwsteps.ImageList Is Nothing) Then
                        Dim iconWidth As Integer = tvwsteps.ImageList.ImageSize.Width
                        ' The 2 pixels match the gap the tree leaves between icon and text.
                        ' For example, with Bounds.Left 40 and a 16-pixel icon, clicks from x
                        ' = 22 onward count.
                        nodeLeft = nodeLeft - iconWidth - 2 '2 for space between icon and text
                    End If

                    ' The tree raises no BeforeSelect or AfterSelect when the node that is
                    ' already selected is clicked again, so both handlers are called by hand
                    ' here to relaunch the step editor. The hit area starts at the icon rather
                    ' than the text.
                    If (e.X > nodeLeft) And (e.X < nodeRight) Then
                        'Fire the before and after select events to launch the editor
                        tvwSteps_BeforeSelect(sender, New TreeViewCancelEventArgs(tvwsteps.SelectedNode, False, TreeViewAction.ByMouse))
                        Dim tve As New TreeViewEventArgs(tvwsteps.SelectedNode)
                        tvwSteps_AfterSelect(sender, tve)
                    End If
                ElseIf (ValidatingSteps) Then   'Select the node if we are validating
                    Dim nodeBounds As Rectangle = mouseNode.Bounds
                    Dim nodeLeft As Integer = nodeBounds.Left
                    Dim nodeRight As Integer = nodeBounds.Right
                    ' This widens the hit area by the same amounts DrawNode shifts the text
                    ' when validating: the style image width plus 2, then 6 for the validation
                    ' mark. For example, Right 120 with 16-pixel images gives 144.
                    nodeRight = nodeRight + mStyleManager.ImageList.ImageSize.Width + 2 + 6
                    If (e.X > nodeLeft) And (e.X < nodeRight) Then
                        Me.tvwsteps.SelectedNode = mouseNode
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub tvwsteps_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwsteps.MouseMove
        If (e.Button = MouseButtons.Right) Then Return

        'Get the mouse position
        mptMouseLoc.X = e.X
        mptMouseLoc.Y = e.Y

        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            If (Not mptInitial.IsEmpty) And (Not mbDragging) Then
                ' The drag box is twice the system drag size, centred on the press point. With
                ' a 4x4 DragSize, the mouse must move more than 4 pixels from the press point
                ' in either direction before a drag starts.
                Dim dragSize As Size = SystemInformation.DragSize + SystemInformation.DragSize
                Dim recDragBox As New Rectangle(New Point(CInt(mptInitial.X - (dragSize.Width / 2)), CInt(mptInitial.Y - (dragSize.Height / 2))), dragSize)

                If Not recDragBox.Contains(e.X, e.Y) Then   'Dragging
                    ' A cut step is cleared so it cannot also be pasted after the drag.
                    ClearCutNode()
                    mbDragging = True
                    mbDragHasLeftControl = False

                    'delete our temp file name and get it again with XML extension
                    msTempFileName = ""
                    ' The temp file that is returned gets deleted. Only its folder, and its
                    ' name when there is no workflow file, are reused for the XML written
                    ' below.
                    msTempFileName = FileName.GetTempFileName()
                    File.Delete(msTempFileName)

                    'now use current workflow base name with XML extension and append path from temp file name
                    If (mCurrentWorkflow.FileName.Length > 0) Then
                        ' The dragged file keeps the current workflow's file name but sits in
                        ' the temp folder, so the drop target sees that name.
                        msTempFileName = FileName.GetPathFromFile(msTempFileName, True) & FileName.GetFileNameFromPath(mCurrentWorkflow.FileName)
                    Else            'No current workflow, just change the temp file extension from .tmp to .xml
                        msTempFileName = msTempFileName.Substring(0, msTempFileName.LastIndexOf(".")) & ".xml"
                    End If

                    Try
                        'Create xml file
                        Log("Write workflow to temp file '" & msTempFileName & "'")
                        WriteWorkflowToFile(msTempFileName, True, False)
                    Catch ex As Exception
                        MsgBox(My.Resources.sDragDropError, MsgBoxStyle.Exclamation, My.Resources.sDragDropErrorCaption)
                        mbDragging = False
                        mptInitial = Point.Empty
                        Return
                    End Try

                    Dim saFileNames(0) As String
                    saFileNames(0) = msTempFileName
                    Dim data As New DataObject(DataFormats.FileDrop, saFileNames)

                    Log("Beginning tvwSteps.DoDragDrop")
                    Try
                        ' DoDragDrop does not return until the drop finishes or is cancelled.
                        ' mbDragging stays True for that whole time, so DragOver and DragDrop
                        ' can tell that the drag started in this tree.
                        tvwsteps.DoDragDrop(data, DragDropEffects.All)
                    Catch ex As Exception
                        LogException("tvwSteps_MouseMove exception initiating tvwSteps.DoDragDrop:", ex)
                    End Try
                    Log("DoDragDrop is complete")
                    ' Reset only after DoDragDrop returns, so it covers the drop on this tree.
                    mbDragging = False

                    'clear the temp file name
                    If msTempFileName.Length > 0 Then
                        msTempFileName = ""
                    End If
                End If
            End If
        ElseIf (Not ShowToolbar) And (e.Button = MouseButtons.None) AndAlso (mMode <> enumTAMode.modeViewOnly) Then
            'Display the toolbar control if the mouse is within its boundaries
            If (Me.tbarTaskAssistant.DisplayRectangle.Contains(e.X, e.Y)) Then
                If Not (Me.tbarTaskAssistant.Visible) Then
                    Log("tvwsteps_MouseMove: Make tbarTaskAssistant.Visible = True")
                    Me.tbarTaskAssistant.Visible = True
                End If
            Else
                If (Me.tbarTaskAssistant.Visible) Then
                    Log("tvwsteps_MouseMove: Make tbarTaskAssistant.Visible = False")
                    Me.tbarTaskAssistant.Visible = False
                End If
            End If
        End If
    End Sub

    Private Sub tvwSteps_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwsteps.MouseUp
        ' A new press records a new drag origin only once this is empty.
        mptInitial = Point.Empty
        If (e.Button <> MouseButtons.Right) Then Return

        'Do not display a menu if we are clicking on a read only node
        Dim clickedStep As StepInfo = GetStepAt(e.X, e.Y)
        If Not (clickedStep Is Nothing) Then
            If (clickedStep.ReadOnly) Then Exit Sub
        End If

        'Display the menu if we don't have one and we are not in view-only mode
        If (tvwsteps.ContextMenu Is Nothing) And Not (Me.Mode = enumTAMode.modeViewOnly) Then
            'Display menu if form is hidden
            If Not (frmValidationItems Is Nothing) Then
                ' No context menu is shown while the validation items form is visible.
                If Not frmValidationItems.Visible Then
                    tvwsteps.ContextMenu = ctxmenuWorkflow
                    If Not (SupressEvents) Then OnContextMenuChanged(EventArgs.Empty)

                    Log("tvwSteps_MouseUp: Show ContextMenu")
                    tvwsteps.ContextMenu.Show(tvwsteps, New Point(e.X, e.Y))
                End If
            Else
                tvwsteps.ContextMenu = ctxmenuWorkflow
                If Not (SupressEvents) Then OnContextMenuChanged(EventArgs.Empty)

                Log("tvwSteps_MouseUp: Show ContextMenu")
                tvwsteps.ContextMenu.Show(tvwsteps, New Point(e.X, e.Y))
            End If
        End If
    End Sub

    Private Sub tvwSteps_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvwsteps.KeyDown
        If (LogEvents) Then Log("T.A. tvwSteps_KeyDown: key code [" & e.KeyCode & "], KeyValue ASC: '" & e.KeyValue & "', InArcmap: " & mbRunningInArcmap)
        ' No keyboard shortcuts are handled while steps are being validated.
        If (ValidatingSteps) Then Exit Sub

        If (mbHandleShortCutKeysManually) Then
            Dim keyCode As Keys = e.KeyCode
            Select Case keyCode
                Case Keys.N
                    'ctrl-n will create a new workflow
                    If (e.Control) Then
                        AddNewWorkflowNode()
                    End If
                    ' Each case returns so that handled keys never reach the forwarding
                    ' branch.
                    Return
                Case Keys.O
                    'ctrl-o will open a workflow
                    If (Not Me.RestrictGUIOpenCloseMode) AndAlso (e.Control) Then
                        Me.Reset()
                        OpenWorkflow("")
                    End If
                    Return
                Case Keys.S
                    'ctrl-s will save the workflow
                    If (e.Control) Then
                        SaveWorkflow(False, True)
                    End If
                    Return
                Case Keys.C
                    'ctrl-c will copy the workflow to the clipboard
                    If (e.Control) Then
                        CopyWorkflow(True)
                    End If
                    Return
                Case Keys.V
                    'ctrl-v will paste the workflow to the control
                    If (e.Control) AndAlso (mnuPasteWorkflow.Enabled) Then
                        PasteWorkflow(False, enumPasteSteps.enumPasteWorkflow, True)
                    End If
                    Return
                Case Keys.H     'ctrl-h will hide the toolbar
                    ' This toggles from the backing field, and the ShowToolbar setter applies
                    ' the new state.
                    If (e.Control) Then ShowToolbar = Not mbShowToolbar 'Toggle the show toolbar state
                    Return
                Case Keys.Insert 'Insert key for new step
                    AddNewStepNode(True)
                    Return
                Case Keys.D     'ctrl-shift-d to delete current step
                    If (e.Control And e.Shift) Then DoDeleteStep(tvwsteps.SelectedNode)
                    Return
                Case Keys.F2    'F2 to rename the current step
                    RenameStepNode(False)
                    Return
                Case Keys.F12   'ctrl-F12 will toggle Design/ExecuteOnly modes
                    'Only switch modes if specified to do so
                    If (e.Control) AndAlso (Me.CanChangeMode) Then
                        If (Me.Mode = enumTAMode.modeCustomize) Then
                            Me.Mode = enumTAMode.modeExecuteOnly
                        ElseIf (Me.Mode = enumTAMode.modeExecuteOnly) Then
                            Me.Mode = enumTAMode.modeCustomize
                        End If
                    End If
                Case Keys.F5    'F5 will refresh the steps within TaskAssistant
                    Me.RefreshControlForArcmap()
                Case Else
                    'ignore if key pressed is a control or shift key
                    If (e.KeyCode = Keys.ControlKey) Or (e.KeyCode = Keys.ShiftKey) Then Exit Select

                    'forward any other key presses to ArcMap
                    If (mhArcMapParentHwnd <> -1) Then
                        Dim iPtrWParam As IntPtr = New IntPtr(e.KeyValue)
                        SetFocus(New IntPtr(mhArcMapParentHwnd))
                        PostMessage(New IntPtr(mhArcMapParentHwnd), WM_KEYDOWN, iPtrWParam, IntPtr.Zero)
                    End If
            End Select
        Else    'If the TaskAssistant is allowed to handle the keyboard shortcuts
            ' Comparison binds tighter than And, so this reads as Control And (KeyCode = F12).
            ' Ctrl-F12 is the only shortcut handled in this branch.
            If (e.Control And e.KeyCode = Keys.F12) AndAlso (Me.CanChangeMode) Then
                'Only switch modes if specified to do so
                If (Me.Mode = enumTAMode.modeCustomize) Then
                    Me.Mode = enumTAMode.modeExecuteOnly
                ElseIf (Me.Mode = enumTAMode.modeExecuteOnly) Then
                    Me.Mode = enumTAMode.modeCustomize
                End If
            End If
        End If
    End Sub

    Private Sub tvwSteps_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwsteps.BeforeSelect
        If (LogEvents) Then Log("T.A. tvwSteps_BeforeSelect")
        If Me.mbIgnoreEvents OrElse e.Node Is Nothing Then Return

        Dim [step] As StepInfo = e.Node.Tag
        ' Stepping back onto an in-progress step resets it to not started. This happens only
        ' when steps are neither locked nor held to their order and step state is shown.
        If ([step].Status = StepInfo.enumStepStatus.Executed) AndAlso (Not LockSteps And Not EnforceStepOrder And mbShowStepState) Then [step].Status = StepInfo.enumStepStatus.stepNone

        'Raise the OnBeforeStepSelected() event
        OnBeforeStepSelected(New StepEventArgs([step]))
    End Sub

    Private Sub tvwSteps_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwsteps.AfterSelect
        If (LogEvents) Then Log("T.A. tvwSteps_AfterSelect")
        Dim [step] As StepInfo = Nothing

        If Not (mbIgnoreEvents) Then
            'Always expand the node if it is collapsed
            If Not (tvwsteps.SelectedNode Is Nothing) AndAlso Not (mbCollapsing) Then
                [step] = tvwsteps.SelectedNode.Tag

                'Expand the node always, but only if we need to
                If (tvwsteps.SelectedNode.Nodes.Count > 0) AndAlso (Not tvwsteps.SelectedNode.IsExpanded) Then
                    tvwsteps.SelectedNode.Expand()
                End If
            End If

            'Raise the OnAfterStepSelected() event
            If Not ([step] Is Nothing) Then
                ' The validation form follows the tree's selection and takes focus.
                If (ValidatingSteps) Then
                    frmValidationItems.SelectStep([step])
                    frmValidationItems.Focus()
                End If
                OnAfterStepSelected(New StepEventArgs([step]))
            End If
        End If

        'Enable menu and toolbar buttons
        EnableToolbarButtons(tvwsteps.SelectedNode)
        EnableStepMenuItems(tvwsteps.SelectedNode)
        e.Node.EnsureVisible()  'Ensure that the selected node is visible
    End Sub

    Private Sub tvwsteps_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwsteps.BeforeExpand
        If (LogEvents) Then Log("T.A. tvwsteps_BeforeExpand")
        If (e.Node Is Nothing) Then Exit Sub
        Dim task As StepInfo = CType(e.Node.Tag, StepInfo)

        'Set the node's image to our open node image
        e.Node.ImageIndex = Me.GetStyleImage(task, enumStyleImageType.OpenImage, Me.ShowStepState)
    End Sub

    Private Sub tvwsteps_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwsteps.AfterExpand
        If (LogEvents) Then Log("T.A. tvwsteps_AfterExpand")
        ' Focus is returned to the control after a node expands.
        MyBase.Focus()
    End Sub

    Private Sub tvwsteps_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwsteps.BeforeCollapse
        If (LogEvents) Then Log("T.A. tvwsteps_BeforeCollapse")
        If Not (e.Node Is Nothing) Then
            Dim task As StepInfo = CType(e.Node.Tag, StepInfo)

            'Set the node's image to our collapsed node image
            e.Node.ImageIndex = Me.GetStyleImage(task, enumStyleImageType.DefaultImage, Me.ShowStepState)
        End If
        mbCollapsing = True
    End Sub

    Private Sub tvwsteps_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwsteps.AfterCollapse
        If (LogEvents) Then Log("T.A. tvwsteps_AfterCollapse")
        mbCollapsing = False
        ' Focus is returned to the control after a node collapses.
        MyBase.Focus()
    End Sub

    Private Sub tvwsteps_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvwsteps.AfterLabelEdit
        If (LogEvents) Then Log("T.A. tvwsteps_AfterLabelEdit")
        Dim nodeRenamed As TreeNode = e.Node

        ' Label is Nothing when the edit was cancelled, so nothing changes.
        If (e.Label IsNot Nothing) Then
            If (e.Label.Length = 0) Then
                e.CancelEdit = True
            Else
                nodeRenamed.EndEdit(False)

                'Get the associated step and set the name of the node
                Dim [step] As StepInfo = CType(e.Node.Tag, StepInfo)
                [step].Name = e.Label

                'Update the workflow's title
                If (nodeRenamed Is tvwsteps.Nodes(0)) Then
                    mCurrentWorkflow.Title = [step].Name
                End If

                OnStepLabelEdited(New StepLabelEditEventArgs([step]))
            End If
        Else
            e.CancelEdit = True
        End If
        ' Label editing is turned off after every edit, so a later click cannot start an edit
        ' by accident.
        Me.tvwsteps.LabelEdit = False
    End Sub

    Private Sub tvwSteps_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvwsteps.DragOver
        e.Effect = DragDropEffects.None

        ' A drag that started in this tree is always shown as a copy. Other data must pass
        ' CheckData first.
        If (mbDragging) Then
            e.Effect = DragDropEffects.Copy
        Else
            If (CheckDragDropData(e)) Then e.Effect = DragDropEffects.Copy Else Exit Sub
        End If

        ' Selecting the node under the cursor only gives drop feedback. mbIgnoreEvents stops
        ' the select handlers from running, and Finally restores the earlier value even if the
        ' assignment throws.
        Dim mbTempIgnoreEvents As Boolean = mbIgnoreEvents
        Try
            mbIgnoreEvents = True
            Me.tvwsteps.SelectedNode = Me.tvwsteps.GetNodeAt(New Point(e.X, e.Y))
        Finally
            mbIgnoreEvents = mbTempIgnoreEvents
        End Try
    End Sub

    Private Sub tvwSteps_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvwsteps.DragEnter
        e.Effect = DragDropEffects.None

        'Return if we can not drop what is being dragged
        If Not (CheckDragDropData(e)) Then Exit Sub

        e.Effect = DragDropEffects.Copy
        mbDragHasLeftControl = False
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub tvwSteps_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvwsteps.DragDrop
        If e.Data Is Nothing Then
            Exit Sub
        End If

        ' Reading a workflow marks it dirty. The flag is saved here and restored after the
        ' load, so a drop does not by itself leave the workflow dirty.
        Dim bDirtyFlag As Boolean = mbIsDirty
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'Workflow xml file has been dropped on the control
            If mbDragging Then
                'dropped on ourselves, ignore the drop
                Log("tvwSteps_DragDrop: dropped on ourselves")
                Exit Sub
            Else
                ClearCutNode()
                Log("tvwSteps_DragDrop: file drop")
                Dim sFiles() As String = e.Data.GetData(DataFormats.FileDrop)
                Dim i As Integer
                For i = 0 To sFiles.GetUpperBound(0)
                    'Add the nodes from the current workflow into the tree
                    Log("tvwSteps_DragDrop: reading '" & sFiles(i) & "'")
                    ReadWorkflowFromFile(sFiles(i), True)
                Next i
                If tvwsteps.Nodes.Count > 0 Then
                    'try and set the workflow filename if not set
                    If (mCurrentWorkflow.FileName Is Nothing) OrElse (mCurrentWorkflow.FileName.Length = 0) Then
                        ' When the loop ends, i equals the number of files, so sFiles(i - 1)
                        ' is the last file read. With three files, i ends at 3 and sFiles(2)
                        ' is used.
                        mCurrentWorkflow.FileName = sFiles(i - 1)
                    End If
                    'restore the dirty flag
                    If bDirtyFlag Then mbIsDirty = bDirtyFlag Else mbIsDirty = False
                    Exit Sub
                End If
            End If
        Else
            If (e.Data.GetDataPresent(DataFormats.Text)) Or (e.Data.GetDataPresent(GetType(String))) Then
                Log("tvwSteps_DragDrop: text drop")
                ClearCutNode()

                'Read the text from the drop
                Dim xmlText As String = e.Data.GetData("System.String", True)

                'Load the workflow
                Log("tvwSteps_DragDrop: loading workflow...")
                ReadWorkflowFromXML(Nothing, Nothing, xmlText, True)
                'restore the dirty flag
                If bDirtyFlag Then mbIsDirty = bDirtyFlag Else mbIsDirty = False
                Exit Sub
            Else
                Log("tvwSteps_DragDrop: not interested in format")
            End If
        End If
    End Sub

    Private Sub tvwSteps_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwsteps.DragLeave
        mbDragHasLeftControl = True
    End Sub

    Protected Function CheckClipboardData() As Boolean
        Return (CheckData(Clipboard.GetDataObject))
    End Function

    Protected Function CheckDragDropData(ByVal e As DragEventArgs) As Boolean
        Return (CheckData(e.Data))
    End Function

    Private Function CheckData(ByVal Data As IDataObject) As Boolean
        If (Data Is Nothing) Then
            Log("CheckData: data does not exist")
            Return False
        ElseIf (Not Data.GetDataPresent(DataFormats.FileDrop)) And (Not Data.GetDataPresent(DataFormats.Text)) And (Not Data.GetDataPresent(GetType(String))) Then
            Log("CheckData: data does not have proper format")
            Return False
        ElseIf (Me.Mode = enumTAMode.modeViewOnly) Then
            Return False
        End If

        If (Data.GetDataPresent(DataFormats.FileDrop)) Then
            Dim sFiles() As String
            Dim i As Integer
            'Check to see if the file dropped is an XML file
            Try
                sFiles = Data.GetData(DataFormats.FileDrop, True)
                ' Only the first file is checked, and the lower-cased path just has to contain
                ' ".xml" somewhere.
                i = sFiles(0).ToLower.LastIndexOf(".xml")
                If (i < 0) Then    'no .xml extension
                    Log("CheckData: file does not have xml suffix")
                    Return False
                End If
            Catch ex As Exception
                Log("CheckData: exception in DataFormats.FileDrop")
                Return False
            End Try
        ElseIf (Data.GetDataPresent(DataFormats.Text)) Or (Data.GetDataPresent(GetType(String))) Then
            Dim textFromDrop As String
            'Check to see if the dropped text is XML
            Try
                textFromDrop = (CStr(Data.GetData("System.String", True)))
                If (textFromDrop Is Nothing) Then
                    Log("CheckData: conversion of data to String failed")
                    Return False
                Else
                    ' The text is taken as XML only if it contains "<?xml version", matched
                    ' case-sensitively.
                    If (textFromDrop.IndexOf("<?xml version") = -1) Then
                        Log("CheckData: data is String but is not xml")
                        Return False
                    End If
                End If
            Catch ex As Exception
                Log("CheckData: exception in DataFormats.Text")
                Return False
            End Try
        End If

        Return True
    End Function

    Private Sub tvwsteps_DrawNode(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles tvwsteps.DrawNode
        If (e.Node Is Nothing) Then Exit Sub
        If Not (e.Node.IsVisible) Then Exit Sub
        ' While a label is being edited, the selected node is not drawn, so the edit box is
        ' not painted over.
        If (e.Node.TreeView.LabelEdit) And (e.Node Is e.Node.TreeView.SelectedNode) Then Exit Sub

        ' The whole node area is cleared with the tree's back colour before anything is drawn.
        Using backBrush As New SolidBrush(tvwsteps.BackColor)
            e.Graphics.FillRectangle(backBrush, e.Bounds)
        End Using
        Dim [step] As StepInfo = DirectCast(e.Node.Tag, StepInfo)
        Dim iconLeft As Integer = e.Node.Bounds.Left

        'Draw the step image if we are using images
        Dim mbValidate As Boolean = Me.ValidatingSteps
        ' Style images are drawn only while validating. Selected falls back to open, then to
        ' the default image.
        If (mbValidate) Then    'Use the style image
            Dim imageIndex As Integer = -1
            If (e.State And TreeNodeStates.Selected) <> 0 Then
                imageIndex = GetStyleImage([step], enumStyleImageType.SelectedImage, Not (mbValidate))
            ElseIf (e.Node.IsExpanded) Then
                imageIndex = GetStyleImage([step], enumStyleImageType.OpenImage, Not (mbValidate))
            End If
            'use the default image if needed
            If (imageIndex < 0) Then imageIndex = GetStyleImage([step], enumStyleImageType.DefaultImage, Not (mbValidate))

            If (imageIndex >= 0) Then
                Dim img As Image = mStyleManager.ImageList.Images(imageIndex)
                e.Graphics.DrawImageUnscaled(img, iconLeft, e.Node.Bounds.Top, 16, 16)  'Draw the image at the left bounds
                'text begins after the style image, add 2 additional pixels
                iconLeft = iconLeft + (mStyleManager.ImageList.ImageSize.Width + 2)
            End If
        End If

        If ([step].ValidationItems.Count > 0) Then
            ' Image 0 marks a step with errors, and image 1 one without. The no-error mark is
            ' drawn only in design mode.
            Dim imageIndex As Integer = 0
            Dim mbShowIcon As Boolean = True
            If ([step].ValidationItems.ErrorCount() = 0) Then
                imageIndex = 1

                'Not showing progress symbol if in Design mode
                If Not (Mode = enumTAMode.modeCustomize) Then mbShowIcon = False
            End If

            'If in execute or view mode, do not show the exclamation mark for "Not validated"
            If (mbShowIcon) Then
                e.Graphics.DrawImageUnscaled(Me.ImageListValidate.Images(imageIndex), iconLeft, e.Node.Bounds.Top, 4, 16)  'Width "4" pixels. Height 16 pixels.
                ' The 6 pixels are the 4-pixel mark plus a 2-pixel gap.
                iconLeft = iconLeft + 6
            End If
        ElseIf (EnforceStepOrder) AndAlso ([step].Status = StepInfo.enumStepStatus.stepNone And [step].Evaluation = StepInfo.enumStepEvaluation.NotEvaluated) Then
            e.Graphics.DrawImageUnscaled(ImageListWorkflow.Images(0), iconLeft, e.Node.Bounds.Top, 4, 16)  'Width "4" pixels. Height 16 pixels.
            iconLeft = iconLeft + 6
        End If

        ' Draw the background and node text for a selected node.
        Dim nodeBounds As New Rectangle(iconLeft, e.Node.Bounds.Top, e.Node.Bounds.Width, e.Node.Bounds.Height)

        'Set the color to use.  Check for a valid color from the step.Style object.  If no color specified in the step, then use what is in the tree
        Dim txtColor As Color = e.Node.ForeColor
        Dim fnt As Font = e.Node.NodeFont
        If (fnt Is Nothing) Then
            fnt = DirectCast(sender, TreeView).Font
            If (mbValidate) Then txtColor = DirectCast(sender, TreeView).ForeColor
        ElseIf (mbValidate) Then
            Dim nodestyle As StepNodeStyleInfo = [step].Style
            If (Not nodestyle Is Nothing) Then txtColor = nodestyle.Style.FontColor
        End If
        ' A colour with alpha 0, such as Color.Empty, counts as unset and falls back to the
        ' tree's fore colour.
        If (txtColor.A = 0) Then txtColor = DirectCast(sender, TreeView).ForeColor

        If (e.State And TreeNodeStates.Selected) <> 0 Then
            Dim highlightBounds As Rectangle
            ' Labels longer than 40 characters get 8 extra pixels of highlight.
            If (e.Node.Text.Length > 40) Then
                highlightBounds = New Rectangle(nodeBounds.Left, nodeBounds.Top, nodeBounds.Width + 8, nodeBounds.Height)
            Else
                highlightBounds = New Rectangle(nodeBounds.Left, nodeBounds.Top, nodeBounds.Width, nodeBounds.Height)
            End If
            ' Draw the background and node text for a selected node.
            e.Graphics.FillRectangle(SystemBrushes.Highlight, highlightBounds)
            e.Graphics.DrawString(e.Node.Text, fnt, Brushes.White, nodeBounds.Left, nodeBounds.Top)
        Else
            ' Draw the background and node text for a node that is not selected.
            e.Graphics.FillRectangle(Brushes.White, nodeBounds)
            Using txtbrush As New SolidBrush(txtColor)
                e.Graphics.DrawString(e.Node.Text, fnt, txtbrush, nodeBounds.Left, nodeBounds.Top)
            End Using
        End If
    End Sub
End Class
