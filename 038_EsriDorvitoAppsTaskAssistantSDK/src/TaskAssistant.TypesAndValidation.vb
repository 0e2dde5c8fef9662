' Extends the task assistant control with a tree view that reworks one mouse message,
' timer-deferred commands, workflow validation and reset, hover tooltips and step-order helpers.
' Deferred actions are chosen by mWorkForTimer and run on the next Timer1 tick, which stops the
' timer and dispatches on that value. Validation walks every tree node depth first, keeps the
' StepInfo objects whose Validate result is nonempty, raises AfterValidateNodes and loads the
' validation form. While that form is visible the tree loses its image list and context menu, and
' ResetNodes restores both after clearing each step's state. Hover tooltips share mTooltipNode and
' two lazily created tooltip forms with HideTooltips and the forms' event handlers.
Imports System.IO
Imports System.Collections
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Xml.XPath
Imports Esri.Dorvito.Common
Imports Esri.Dorvito.Common.Xml
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports Esri.Dorvito.Apps.TaskAssistantSDK.StepInfo
Imports Esri.Dorvito.Common.Config
Imports Esri.Dorvito.Common.IO
Imports Esri.Dorvito.Windows.Apps
Imports Esri.Dorvito.Windows.Controls

#Region "Custom Treeview"
''' <summary>
''' Tree view that records whether the last node click was in the check box area and uses that to
''' decide whether the message numbered &amp;H203 toggles the selected node.
''' </summary>
Public Class MyTreeView
    Inherits TreeView

    Public Sub New()
        ' Wires the click handler at construction, so nodeLastClickedOnCheckBox is updated before
        ' any later message reaches WndProc.
        AddNodeMouseClickHandler()
    End Sub

    Sub AddNodeMouseClickHandler()
        AddHandler Me.NodeMouseClick, AddressOf Me.CustomTreeView_NodeMouseClick
    End Sub
    ''' <summary>
    ''' Set on every node mouse click and read in WndProc; it stays False until the first click.
    ''' </summary>
    Private nodeLastClickedOnCheckBox As Boolean = False

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' For this message the base handler is skipped and the result is zeroed. The selected node
        ' is expanded or collapsed only when the last click was not in the check box area. Every
        ' other message goes to the base class.
        If m.Msg = &H203 Then
            m.Result = IntPtr.Zero
            If (Me.SelectedNode IsNot Nothing) And Me.nodeLastClickedOnCheckBox = False Then
                Me.SelectedNode.Toggle()
            End If
        Else
            MyBase.WndProc(m)
        End If
    End Sub

    Private Sub CustomTreeView_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs)
        ' A click counts as on the check box when its X is at least 20 pixels left of the node's
        ' bounds. Example: Bounds.Left is 60 and the click X is 35; 35 <= 40, so the flag becomes
        ' True.
        nodeLastClickedOnCheckBox = (e.X <= e.Node.Bounds.Left - 20)
    End Sub

End Class
#End Region

Partial Public Class TaskAssistant
    Inherits BaseControl

    ''' <summary>
    ''' Values that Timer1_Tick dispatches on. enumWorkDoNothing and enumWorkCmdMenuItemClicked2
    ''' have no case there, so a tick with either one only stops the timer.
    ''' </summary>
    Private Enum enumWorkForTimer
        enumWorkDoNothing = 0
        enumWorkMakeNewStep = 1
        enumWorkRenameStep = 2
        enumWorkMakeWorkflow = 3
        enumWorkCloseWorkflow = 4
        enumWorkCloseAllWorkflows = 5
        enumWorkMRUListClick = 6
        enumWorkOpenWorkflow = 7
        enumWorkSaveWorkflow = 8
        enumWorkDeleteStep = 9
        enumWorkCmdMenuItemClicked = 10
        enumWorkCmdMenuItemClicked2 = 11
        enumWorkShowCheckBoxes = 12
        enumWorkAutoCheckOnSelect = 13
        enumWorkAssociateWorkflow = 14
        enumStyleManager = 15
    End Enum


#Region "Variable Declarations"
#Region "Enumerations"
    ''' <summary>
    ''' Kinds of paste: a whole workflow, one step, or a step together with its children.
    ''' </summary>
    Private Enum enumPasteSteps
        enumPasteWorkflow = 0
        enumPasteSingleStep = 1
        enumPasteStepAndChildren = 2
    End Enum

    Private Enum enumStyleImageType
        DefaultImage = 0
        OpenImage = 1
        SelectedImage = 2
    End Enum

    Private Enum enumStyleFileReadAction
        ProcessSeparately = 0
        OverwriteAll = 1
        AddNew = 2
    End Enum

    ''' <summary>
    ''' Control mode. ValidateNodes does nothing in modeViewOnly, and ResetNodes puts the workflow
    ''' context menu back on the tree only outside modeViewOnly.
    ''' </summary>
    Public Enum enumTAMode
        modeCustomize = 0
        modeExecuteOnly = 1
        modeViewOnly = 2
    End Enum
#End Region

#Region "Events"
    Public Delegate Sub AfterResetNodeEventHandler(ByVal sender As Object, ByVal e As StepEventArgs)
    Public Delegate Sub AfterResetNodesEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub AfterStepSelectedEventHandler(ByVal sender As Object, ByVal e As StepEventArgs)
    Public Delegate Sub AfterValidateNodesEventHandler(ByVal sender As Object, ByVal e As ValidateWorkflowEventArgs)
    Public Delegate Sub BeforeStepSelectedEventHandler(ByVal sender As Object, ByVal e As StepEventArgs)
    Public Delegate Sub BeginLoadWorkflowFileEventHandler(ByVal sender As Object, ByVal e As WorkflowEventArgs)
    Public Delegate Sub BeginLoadWorkflowXMLEventHandler(ByVal sender As Object, ByVal e As WorkflowXMLEventArgs)
    Public Delegate Sub BeginWriteWorkflowToFileEventHandler(ByVal sender As Object, ByVal e As WorkflowEventArgs)
    Public Delegate Sub ChangeModeEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub ChangeRestrictGUIOpenCloseModeEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub ChangeToolbarVisibilityEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub ClearStepsEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub ClosedWorkflowEventHandler(ByVal sender As Object, ByVal e As WorkflowEventArgs)
    Public Delegate Sub ClosingWorkflowEventHandler(ByVal sender As Object, ByVal e As CancelWorkflowEventArgs)
    Public Delegate Sub DeleteStepEventHandler(ByVal sender As Object, ByVal e As StepEventArgs)
    Public Delegate Sub EndLoadWorkflowFileEventHandler(ByVal sender As Object, ByVal e As WorkflowEventArgs)
    Public Delegate Sub EndLoadWorkflowXMLEventHandler(ByVal sender As Object, ByVal e As WorkflowXMLEventArgs)
    Public Delegate Sub EndWriteWorkflowToFileEventHandler(ByVal sender As Object, ByVal e As WorkflowEventArgs)
    Public Delegate Sub InitTaskAssistantEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub NewStepEventHandler(ByVal sender As Object, ByVal e As StepEventArgs)
    Public Delegate Sub NewWorkflowEventHandler(ByVal sender As Object, ByVal e As WorkflowEventArgs)
    Public Delegate Sub PaletteItemClickedEventHandler(ByVal sender As Object, ByVal e As Dorvito.Windows.ArcGISToolStripMenuItemEventArgs)
    Public Delegate Sub RefreshConfigurationEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub ShowStepHelpEventHandler(ByVal sender As Object, ByVal e As StepEventArgs)
    Public Delegate Sub StepLabelEditedEventHandler(ByVal sender As Object, ByVal e As StepLabelEditEventArgs)
    Public Delegate Sub StepUpdatedEventHandler(ByVal sender As Object, ByVal e As StepEventArgs)

#End Region

#End Region

#Region "Form Contained Objects"
#Region "Forms"
#End Region

#Region "Controls"
#End Region
#End Region

#Region "Private Non-Shared Methods"
#Region "Utility"
#Region "Event Handlers"

    ''' <summary>
    ''' Runs one deferred action per arming. The timer is stopped first, so it does not tick again
    ''' until it is restarted.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If LogEvents Then Log("T.A. Timer1_Tick")
        Timer1.Stop()

        Select Case mWorkForTimer
            Case enumWorkForTimer.enumWorkMakeNewStep
                AddNewStepNode(False)
            Case enumWorkForTimer.enumWorkMakeWorkflow
                AddNewWorkflowNode()

            Case enumWorkForTimer.enumWorkRenameStep
                RenameStepNode(True)

            Case enumWorkForTimer.enumWorkCloseAllWorkflows
                CloseWorkflow(True)

            Case enumWorkForTimer.enumWorkCloseWorkflow
                BeginCloseWorkflow(False)

            Case enumWorkForTimer.enumWorkDeleteStep
                ' Deletes the node under mptMouse, the stored mouse point, not the selected node.
                DoDeleteStep(tvwsteps.GetNodeAt(mptMouse))

            Case enumWorkForTimer.enumWorkMRUListClick
                ' Reset runs before opening. The MRU case opens msWorkflowNameForTimer, and the
                ' open case passes an empty name.
                Reset()
                OpenWorkflow(msWorkflowNameForTimer)

            Case enumWorkForTimer.enumWorkOpenWorkflow
                Reset()
                OpenWorkflow("")

            Case enumWorkForTimer.enumWorkSaveWorkflow
                SaveWorkflow(False, True)

            Case enumWorkForTimer.enumWorkCmdMenuItemClicked
                'Re-draw celled control.
                Dim s As Size
                ' The focus call is wrapped so that a failure to focus does not stop the redraw
                ' and palette event that follow.
                Try
                    Me.tvwsteps.Focus()
                Catch ex As Exception

                End Try

                ' Undocks the tree, shrinks it by one pixel each way and restores its size, then
                ' docks it again to force a relayout and repaint. Example: 200x300 becomes
                ' 199x299, then 200x300 again. The palette click event is raised only after that.
                Me.tvwsteps.Dock = DockStyle.None
                s = Me.tvwsteps.Size
                Try
                    Me.tvwsteps.Size = New Size(s.Width - 1, s.Height - 1)
                    Me.tvwsteps.Size = New Size(s.Width, s.Height)
                Catch ex As Exception

                End Try

                Me.tvwsteps.Dock = DockStyle.Fill
                Me.OnPaletteItemClicked(mePaletteItemEventForTimer)
            Case enumWorkForTimer.enumWorkShowCheckBoxes
                ' Flips the checkbox setting and sets the menu text to the opposite action, then
                ' redraws all steps.
                Me.ShowCheckBoxes = Not Me.ShowCheckBoxes
                If Me.ShowCheckBoxes Then
                    Me.mnuShowCheckboxes.Text = My.Resources.sHideCheckboxes
                Else
                    Me.mnuShowCheckboxes.Text = My.Resources.sShowCheckboxes
                End If
                RefreshAllSteps()
            Case enumWorkForTimer.enumWorkAutoCheckOnSelect
                Me.AutoCheckOnSelect = Not Me.AutoCheckOnSelect
                Me.mnuAutoCheck.Checked = Me.AutoCheckOnSelect

            Case enumWorkForTimer.enumWorkAssociateWorkflow
                ' Shows the association dialog for the current workflow's file, then writes the
                ' user profile. The write happens whether or not the dialog changed anything.
                Dim frmAssoc As New frmAssociate(mpCurrentUserProfile, mCurrentWorkflow.FileName)
                frmAssoc.ShowDialog(Me.ParentForm)
                frmAssoc.Dispose()
                WriteUserProfileParameters(mpCurrentUserProfile)

            Case enumWorkForTimer.enumStyleManager
                ' Session style lists are cleared both before and after the style manager dialog.
                ' Image indexes are refreshed after it closes, and the style folder is remembered
                ' as the last used path.
                StepConfiguration.Instance.StyleManager.ResetSessionStyleLists()
                Dim frmSb As New frmStyleManager(StepConfiguration.Instance.StyleManager)
                frmSb.ShowDialog(Me.ParentForm)
                frmSb.Dispose()

                StepConfiguration.Instance.StyleManager.UpdateAllStyleImageIndeces()
                StepConfiguration.Instance.StyleManager.ResetSessionStyleLists()
                TaskAssistantControlGlobal.LastUsedStylePath = StyleManager.StepInfoStyleFolder
        End Select

    End Sub

#End Region

#Region "Validate Nodes"
    ''' <summary>
    ''' Does nothing in view-only mode. When validation leaves the results form visible, the tree
    ''' switches to owner-drawn text and drops its image list and context menu until ResetNodes
    ''' brings them back.
    ''' </summary>
    Public Sub ValidateNodes()
        If Me.Mode <> TaskAssistant.enumTAMode.modeViewOnly Then
            ValidateNodes(True)
            If Me.frmValidationItems.Visible Then
                Me.tvwsteps.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
                Me.tvwsteps.ImageList = Nothing
                Me.tvwsteps.Refresh()
                Me.tvwsteps.ContextMenu = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' bShowNoErrors controls whether a clean result hides the results form and shows an
    ''' information message box; when it is False, a clean result changes nothing on screen.
    ''' </summary>
    Private Sub ValidateNodes(ByVal bShowNoErrors As Boolean)
        Dim sErrors As String = ""
        Dim colStepInfoErrors As New ArrayList
        Dim pNode As TreeNode
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Without a host, validation assumes edit templates are in use and classic snapping is
            ' not.
            Dim bUsingClassicSnapping As Boolean = False
            Dim bUsingEditTemplates As Boolean = True
            If Not mHost Is Nothing Then
                bUsingClassicSnapping = mHost.UsingClassicSnapping()
                bUsingEditTemplates = mHost.UsingEditTemplates()
            End If
            ' Any exception during the walk is swallowed and the cursor is restored. The event and
            ' results form below still run with whatever steps were collected before the failure.
            For Each pNode In tvwsteps.Nodes
                ValidateNode(pNode, bUsingEditTemplates, bUsingClassicSnapping, sErrors, colStepInfoErrors)
            Next

        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try

        'has fired whether or not there are any errors
        'so the form listening for these errors can update
        Me.OnAfterValidateNodes(New ValidateWorkflowEventArgs(colStepInfoErrors))

        ' The results form is created on first use. It is shown, with the whole tree expanded,
        ' when it holds any errors or warnings.
        If frmValidationItems Is Nothing Then
            frmValidationItems = New frmValidate
        End If
        ' The second argument is True only in customize mode.
        Me.frmValidationItems.LoadValidationItems(colStepInfoErrors, Me.Mode = enumTAMode.modeCustomize)

        If Me.frmValidationItems.ErrorCount > 0 Or Me.frmValidationItems.WarningCount > 0 Then
            tvwsteps.BeginUpdate()
            tvwsteps.ExpandAll()
            tvwsteps.EndUpdate()
            frmValidationItems.Show()
        Else
            If bShowNoErrors Then
                frmValidationItems.Hide()
                MsgBox(My.Resources.sWorkflowValidation, MsgBoxStyle.Information, My.Resources.sWorkflowValidationCaption)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pre-order, depth-first walk of one node and its descendants. Each node's Tag must hold a
    ''' StepInfo. A step is added to colStepInfoErrs, and its name and messages are appended to
    ''' sWorkflowErrs, only when Validate returns a nonempty string.
    ''' </summary>
    Private Sub ValidateNode(ByVal pNode As TreeNode, ByVal bUsingEditTemplates As Boolean, ByVal bUsingClassicSnapping As Boolean, ByRef sWorkflowErrs As String, ByVal colStepInfoErrs As ArrayList)
        Dim pStepInfo As StepInfo = DirectCast(pNode.Tag, StepInfo)
        Dim sValidateInfoMsgs As String = pStepInfo.Validate(bUsingEditTemplates, bUsingClassicSnapping)
        If sValidateInfoMsgs.Length > 0 Then
            colStepInfoErrs.Add(pStepInfo)
            sWorkflowErrs = sWorkflowErrs & pStepInfo.Name & vbCrLf & sValidateInfoMsgs & vbCrLf
        End If

        ' Visits the first child and then each following sibling, so every descendant is validated
        ' exactly once.
        Dim pChildNode As TreeNode = pNode.FirstNode
        If pChildNode IsNot Nothing Then
            ValidateNode(pChildNode, bUsingEditTemplates, bUsingClassicSnapping, sWorkflowErrs, colStepInfoErrs)
            pChildNode = pChildNode.NextNode
            Do Until pChildNode Is Nothing
                ValidateNode(pChildNode, bUsingEditTemplates, bUsingClassicSnapping, sWorkflowErrs, colStepInfoErrs)
                pChildNode = pChildNode.NextNode
            Loop
        End If
    End Sub
#End Region

#Region "Reset Nodes"
    ''' <summary>
    ''' Clears every step without raising per-step events, hides the results form, then restores the
    ''' image list from mStyleManager and the context menu that validation removed. Step-order
    ''' evaluation is applied again at the end.
    ''' </summary>
    Public Sub ResetNodes()
        Dim pNode As TreeNode
        For Each pNode In tvwsteps.Nodes
            ResetNode(pNode, False)
        Next
        If Not (Me.frmValidationItems Is Nothing) Then
            Me.frmValidationItems.Hide()
        End If
        Me.OnAfterResetNodes(System.EventArgs.Empty)

        ' The image list is restored only if it is currently missing and a style manager exists.
        If tvwsteps.ImageList Is Nothing Then
            If Not mStyleManager Is Nothing Then
                tvwsteps.ImageList = mStyleManager.ImageList
            End If
        End If

        tvwsteps.Refresh()

        If tvwsteps.ContextMenu Is Nothing And Mode <> enumTAMode.modeViewOnly Then
            tvwsteps.ContextMenu = ctxmenuWorkflow
        End If

        ResetPalette()
        DoEvaluateSteps()

        ' Clearing mTooltipNode makes the next hover count as a new node, so its tooltips are
        ' recomputed.
        mTooltipNode = Nothing
    End Sub

    ''' <summary>
    ''' Clears validation items, status, evaluation and message for this step and all of its
    ''' descendants. With bStepOnly True, it also raises AfterResetNode for each of them and, when
    ''' step order is enforced, disables the steps that follow.
    ''' </summary>
    Private Sub ResetNode(ByVal pNode As TreeNode, ByVal bStepOnly As Boolean)
        Dim pStepInfo As StepInfo = DirectCast(pNode.Tag, StepInfo)
        pStepInfo.ResetValidationItems()
        pStepInfo.Status = enumStepStatus.stepNone
        pStepInfo.Evaluation = enumStepEvaluation.NotEvaluated
        pStepInfo.EvaluationMessage = ""
        ' Unchecks the node so a radio-button-style node no longer shows as chosen.
        pNode.Checked = False 'for radio button style node
        RefreshStep(pStepInfo)
        If bStepOnly Then
            OnAfterResetNode(New StepEventArgs(pStepInfo))
        End If

        Dim pChildNode As TreeNode = pNode.FirstNode
        If Not pChildNode Is Nothing Then
            ResetNode(pChildNode, bStepOnly)
            pChildNode = pChildNode.NextNode
            Do Until pChildNode Is Nothing
                ResetNode(pChildNode, bStepOnly)
                pChildNode = pChildNode.NextNode
            Loop
        End If
        Dim vColSteps As ICollection
        Dim vStepInfo As StepInfo

        ' Runs after the children have been reset, so the parent's pass comes last: every
        ' following step is disabled and marked not executed, and this step alone is set to
        ' PROCEED.
        If bStepOnly And Me.EnforceStepOrder Then
            'This step has been reset so set all steps after it to disabled
            vColSteps = GetFollowingSteps(pStepInfo)
            For Each vStepInfo In vColSteps
                vStepInfo.Evaluation = enumStepEvaluation.mMissingLayer
                vStepInfo.Status = enumStepStatus.stepNone
                RefreshStep(vStepInfo)
            Next
            pStepInfo.Evaluation = enumStepEvaluation.PROCEED
            RefreshStep(pStepInfo)
        End If
    End Sub
#End Region

    Private Sub frmValidationItems_AfterValidationItemSelected(ByVal sender As Object, ByVal e As StepEventArgs) Handles frmValidationItems.AfterValidationItemSelected
        Dim pStepInfo As StepInfo = e.StepInfo
        If pStepInfo IsNot Nothing Then
            SelectedStep = pStepInfo
        End If
    End Sub

    ''' <summary>
    ''' Lets the validation form's reset command run the full node reset.
    ''' </summary>
    Private Sub frmValidationItems_ResetWorkflows() Handles frmValidationItems.ResetWorkflows
        ResetNodes()
    End Sub

    Private Sub frmValidationItems_ValidateWorkflows() Handles frmValidationItems.ValidateWorkflows
        ValidateNodes()
    End Sub

    ''' <summary>
    ''' Drops the validation form's TopMost before raising RefreshConfiguration, with no event args.
    ''' RefreshConfigurationFinished sets it again while steps are being validated.
    ''' </summary>
    Private Sub frmValidationItems_RefreshConfiguration() Handles frmValidationItems.RefreshConfiguration
        frmValidationItems.TopMost = False
        RaiseEvent RefreshConfiguration(Me, Nothing)
    End Sub

    Public Sub RefreshConfigurationFinished()
        If ValidatingSteps Then frmValidationItems.TopMost = True
    End Sub

#Region "Do these at end of form load (so scrollbars are programmed to show or not)"
    ''' <summary>
    ''' With enforced order, the first entry of Steps is set to PROCEED and every other step to
    ''' mMissingLayer. Each step is redrawn, so only the first step starts enabled.
    ''' </summary>
    Private Sub DoEvaluateSteps()
        Dim colSteps As ICollection
        Dim vStepInfo As StepInfo
        If EnforceStepOrder Then
            colSteps = Me.Steps
            For Each vStepInfo In colSteps
                If vStepInfo IsNot colSteps(0) Then
                    vStepInfo.Evaluation = enumStepEvaluation.mMissingLayer
                Else
                    vStepInfo.Evaluation = enumStepEvaluation.PROCEED
                End If
                RefreshStep(vStepInfo)
            Next
        End If
    End Sub

#End Region

#Region "Workflow Properties"
    ''' <summary>
    ''' Opens the properties dialog for the current workflow, passing whether the control is in
    ''' execute-only mode. Modifications arrive through WorkflowPropertiesModified while the dialog
    ''' is open.
    ''' </summary>
    Public Sub WorkflowProperties()
        Dim frmProps As New WorkflowProperties
        AddHandler frmProps.WorkflowPropertiesModified, AddressOf WorkflowPropertiesModified
        frmProps.ShowWorkflowProperties(mCurrentWorkflow, mMode = enumTAMode.modeExecuteOnly)
        frmProps.Dispose()
    End Sub

    ''' <summary>
    ''' Marks the workflow dirty and copies only the Author from the edited info onto the current
    ''' workflow.
    ''' </summary>
    Private Sub WorkflowPropertiesModified(ByVal sender As Object, ByVal e As WorkflowInfoEventArgs)
        mbIsDirty = True
        'This property can be set directly since the changes to the WorkflowInfo object will
        'be easier to undo later
        mCurrentWorkflow.Author = e.WorkflowInfo.Author
    End Sub
#End Region

#Region "User profile parameter functions"
    ''' <summary>
    ''' Looks up the profile parameter keyed by the map's file name with its extension replaced by
    ''' ".mxd". Example: "maps\Roads.MXD" gives the key "Roads.mxd". Returns False when there is no
    ''' such key; otherwise it returns the result of loading the workflow files that the parameter
    ''' names.
    ''' </summary>
    Private Function LoadUserProfileWorkflows(ByVal sMXDNameToCheck As String, ByVal bPrompt As Boolean) As Boolean
        Dim pConfigParameters As ConfigParameters = mpCurrentUserProfile.UserParams
        Dim sMXDKey As String = sMXDNameToCheck
        sMXDKey = Path.GetFileNameWithoutExtension(sMXDKey)
        sMXDKey = sMXDKey & ".mxd"
        Dim bRet As Boolean = False
        If pConfigParameters.HasParameter(sMXDKey) Then
            bRet = LoadWorkflowFiles(pConfigParameters.ReadString(sMXDKey), sMXDNameToCheck, bPrompt)
        End If
        Return bRet
    End Function

    ''' <summary>
    ''' Write failures are not passed on. The exception message is shown in an exclamation message
    ''' box instead.
    ''' </summary>
    Public Sub WriteUserProfileParameters(ByVal pUserProfile As UserProfileParameters)
        Dim sMsg As String
        Try
            pUserProfile.WriteParams()    'to registry
        Catch ex As Exception
            sMsg = ex.Message
            Dim sCaption As String = My.Resources.sUserProfileSettingsCaption
            MsgBox(sMsg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, sCaption)
        End Try
    End Sub
#End Region

#Region "Tooltipping functions"

    ''' <summary>
    ''' The status tooltip is always hidden. The description tooltip is hidden when not running in
    ''' ArcMap, when forced, or when the last mouse location is within a margin of the tree's edges.
    ''' </summary>
    Public Sub HideTooltips(ByVal bForce As Boolean)
        If Not Me.frmStatusTooltip Is Nothing Then
            Me.frmStatusTooltip.Hide()
        End If
        If Not Me.frmDescTooltip Is Nothing Then 'Apfapps tooltipform
            Dim bHide As Boolean = False
            If Not mbRunningInArcmap Then
                bHide = True
            Else
                ' Margins are 25 pixels on the right and 10 at the bottom. Example: with a tree
                ' width of 200 and mouse X of 180, 180 + 25 >= 200, so the tooltip hides.
                If bForce Or mptMouseLoc.X <= 0 Or mptMouseLoc.Y <= 0 Or _
                    mptMouseLoc.X + 25 >= tvwsteps.Width Or mptMouseLoc.Y + 10 >= tvwsteps.Height Then
                    bHide = True
                End If
            End If
            If bHide Then Me.frmDescTooltip.Hide()
        End If
        mTooltipNode = Nothing
    End Sub

    Private Sub TaskAssistant_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        HideTooltips(False)
    End Sub

    Private Sub tvwSteps_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles tvwsteps.MouseLeave
        HideTooltips(False)
    End Sub

    ''' <summary>
    ''' Any visibility change of the control forces both tooltips closed.
    ''' </summary>
    Private Sub TaskAssistant_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        HideTooltips(True)
    End Sub

    ''' <summary>
    ''' Works out whether the hovered step should show its description, its status, or neither, then
    ''' creates, places or hides the two tooltip forms to match.
    ''' </summary>
    Private Sub tvwsteps_NodeMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseHoverEventArgs) Handles tvwsteps.NodeMouseHover
        Dim pStepInfo As StepInfo = DirectCast(e.Node.Tag, StepInfo)

        Dim bShowDescription As Boolean = False
        Dim bShowStatus As Boolean = False
        ' Both tooltips start as candidates only when the hovered node differs from the last
        ' tooltip node; hovering again over the same node shows nothing new.
        If mTooltipNode Is Nothing Then
            bShowDescription = True
            bShowStatus = True
        Else
            If Not e.Node Is mTooltipNode Then
                bShowDescription = True
                bShowStatus = True
            End If
        End If
        mTooltipNode = e.Node
        If Not Me.mbShowDescTooltip Then
            bShowDescription = False
        Else
            If pStepInfo.Description.DescriptionTextLength = 0 Then
                bShowDescription = False
            End If
        End If

        ' Step help is raised on every hover, whatever the tooltip decisions, and the event's
        ' sender is Nothing.
        RaiseEvent ShowStepHelp(Nothing, New StepEventArgs(pStepInfo))

        If Not Me.mbShowStepState Then
            bShowStatus = False
        End If
        ' A step that is neither executed nor disabled (PROCEED or NotEvaluated, with status
        ' stepNone) has no status to report.
        If (pStepInfo.Evaluation = enumStepEvaluation.PROCEED Or pStepInfo.Evaluation = enumStepEvaluation.NotEvaluated) _
        And pStepInfo.Status = enumStepStatus.stepNone Then
            bShowStatus = False
        End If
        ' Executed steps show status only when steps are locked or order is enforced. Other steps
        ' show it only for the evaluation that disabled them: mMissingLayer under enforced order,
        ' mInvalid under evaluation.
        If pStepInfo.Status = enumStepStatus.Executed Then
            If (Not Me.LockSteps) And (Not Me.EnforceStepOrder) Then
                bShowStatus = False
            End If
        Else
            If Me.EnforceStepOrder Then
                If pStepInfo.Evaluation <> enumStepEvaluation.mMissingLayer Then
                    bShowStatus = False
                End If
            End If
            If Me.EvaluateSteps Then
                If pStepInfo.Evaluation <> enumStepEvaluation.mInvalid Then
                    bShowStatus = False
                End If
            End If
        End If

        ' While validating, both tooltips stay off.
        If ValidatingSteps Then
            bShowDescription = False
            bShowStatus = False
        End If

        ' Both tooltip forms are created lazily, on the first hover.
        If Me.frmStatusTooltip Is Nothing Then
            Me.frmStatusTooltip = New Dorvito.Windows.TimerForm
            Me.frmStatusTooltip.SizeToText = True
        End If

        If Me.frmDescTooltip Is Nothing Then
            frmDescTooltip = New Dorvito.Windows.TooltipForm
            Me.frmDescTooltip.SizeHeightToText = True
        End If

        If pStepInfo.Description.DescriptionTextLength > 0 Then
            Me.frmDescTooltip.RtfMessage = pStepInfo.Description.Description
        Else
            Me.frmDescTooltip.RtfMessage = ""
        End If

        If bShowStatus Then
            'Close the description tooltip if open
            If Me.frmDescTooltip.Visible Then
                Me.frmDescTooltip.Hide()
            End If
            'Show status string in status form
            Dim x As Integer = e.Node.Bounds.Right + 20
            Dim y As Integer = e.Node.Bounds.Bottom
            If tbarTaskAssistant.Visible Then
                y = y + Me.tbarTaskAssistant.Bounds.Height
            End If
            Dim ptWhere As Point = PointToScreen(New Point(x, y))
            If Not Me.frmStatusTooltip.Visible Then
                Me.frmStatusTooltip.InitialLocation = ptWhere
                Me.frmStatusTooltip.Location = ptWhere
                frmStatusTooltip.Show(tvwsteps)
            Else
                Me.frmStatusTooltip.Location = ptWhere
                frmStatusTooltip.Show(tvwsteps)
            End If
            ' The message matches the reason the step is disabled: executed, invalid with its
            ' evaluation message, or blocked by step order.
            If pStepInfo.Status = enumStepStatus.Executed Then
                Me.frmStatusTooltip.Message = My.Resources.sStepDisabledExecuted + vbCrLf _
                                               + vbCrLf + My.Resources.sStepDisabledReset
            ElseIf pStepInfo.Evaluation = enumStepEvaluation.mInvalid Then
                Me.frmStatusTooltip.Message = My.Resources.sStepDisabledNotExecuted + vbCrLf _
                                               + vbCrLf + pStepInfo.EvaluationMessage
            ElseIf pStepInfo.Evaluation = enumStepEvaluation.mMissingLayer Then
                Me.frmStatusTooltip.Message = My.Resources.sStepDisabledNotExecuted + vbCrLf _
                                               + vbCrLf + My.Resources.sStepDisabledEnforceOrder
            End If
            'Make sure status tooltip is on top of description tooltip
            Me.frmStatusTooltip.BringToFront()

        ElseIf Me.frmStatusTooltip.Visible Then
            Me.frmStatusTooltip.Hide()
        End If

        If bShowDescription Then
            'Show description string
            Dim x As Integer = e.Node.Bounds.Right + 20
            Dim y As Integer = e.Node.Bounds.Bottom
            If tbarTaskAssistant.Visible Then
                y = y + Me.tbarTaskAssistant.Bounds.Height
            End If
            Dim ptWhere As Point = PointToScreen(New Point(x, y))
            Dim ptOld As Region = frmDescTooltip.Region
            ' While the status tooltip is up, the description form is only moved, not shown.
            ' frmStatusTooltip_VisibleChanged shows it once the status tooltip hides.
            If Me.frmStatusTooltip.Visible Then 'don't show two tooltips at once
                frmDescTooltip.InitialLocation = ptWhere
                frmDescTooltip.Location = ptWhere
            Else
                If Not Me.frmDescTooltip.Visible Then
                    frmDescTooltip.InitialLocation = ptWhere
                    frmDescTooltip.Location = ptWhere
                    frmDescTooltip.Show(Me.tvwsteps)
                Else
                    'Use location of form instead of initial location passed to form
                    frmDescTooltip.Location = ptWhere
                End If
                frmDescTooltip.BringToFront()
                frmDescTooltip.Focus() 'need to do this here
                ' Repaints the tree view over the region the tooltip form had before it was moved
                ' or shown, or the whole tree view when the form has no region.
                If ptOld Is Nothing Then tvwsteps.Invalidate() Else tvwsteps.Invalidate(ptOld)
            End If
        Else
            'Close the description tooltip if open
            If Me.frmDescTooltip.Visible Then
                frmDescTooltip.Hide()
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the status tooltip hides and descriptions are enabled, a hidden description tooltip
    ''' that has text is shown again.
    ''' </summary>
    Private Sub frmStatusTooltip_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmStatusTooltip.VisibleChanged
        If (Not Me.frmStatusTooltip.Visible And mbShowDescTooltip) AndAlso (Not frmDescTooltip.Visible And frmDescTooltip.Message.Length > 0) Then
            Me.frmDescTooltip.Show(Me.tvwsteps)
            Me.frmDescTooltip.BringToFront()
            Me.frmDescTooltip.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the disposed form with a new one. Assigning the WithEvents field moves these
    ''' Handles handlers to the new form, and clearing mTooltipNode lets the next hover show it.
    ''' </summary>
    Private Sub frmDescTooltip_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmDescTooltip.Disposed
        Me.frmDescTooltip = New Dorvito.Windows.TooltipForm
        Me.frmDescTooltip.SizeHeightToText = True
        mTooltipNode = Nothing
    End Sub

    ''' <summary>
    ''' Keeps a visible description tooltip in front by taking focus back whenever it loses focus.
    ''' </summary>
    Private Sub frmDescTooltip_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmDescTooltip.LostFocus
        If Me.frmDescTooltip.Visible Then
            Me.frmDescTooltip.BringToFront()
            Me.frmDescTooltip.Focus()
        End If
    End Sub

#End Region

#Region "Mode settings"   'Analyst only
    ''' <summary>
    ''' Returns an empty list for a null step, and also when neither step order nor evaluation is
    ''' on. Otherwise it delegates to FollowingSteps.
    ''' </summary>
    Public Function GetFollowingSteps(ByVal ipStepInfo As StepInfo) As ICollection
        If ipStepInfo Is Nothing Then
            Return New ArrayList()
        Else
            Dim pNode As TreeNode = ipStepInfo.TreeNode
            If Me.EnforceStepOrder Then
                Return FollowingSteps(ipStepInfo)
            ElseIf Me.EvaluateSteps Then
                Return FollowingSteps(ipStepInfo)
            Else
                'Nothing disabled...shouldn't be here
                Return New ArrayList() 'return an empty collection
            End If
        End If
    End Function

    ''' <summary>
    ''' Takes the first root node's step. When that step is read-only and has linked steps, the
    ''' first linked step is used instead. An empty tree gives Nothing.
    ''' </summary>
    Private Function FindFirstWorkflowStep() As StepInfo
        Dim pStepInfo As StepInfo
        If tvwsteps.Nodes.Count > 0 Then
            pStepInfo = DirectCast(tvwsteps.Nodes(0).Tag, StepInfo)
            If pStepInfo.ReadOnly AndAlso pStepInfo.LinkedSteps.Count > 0 Then
                pStepInfo = DirectCast(pStepInfo.LinkedSteps(0), StepInfo)
            End If
            Return pStepInfo
        Else
            Return Nothing 'when there are no steps in a workflow
        End If
    End Function
#End Region

#End Region

#End Region

End Class
