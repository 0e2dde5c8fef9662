' Exposes the task assistant control's designer and runtime settings, a small public API over its
' steps, and the protected On... methods that raise its events to the host. A TreeNode's Tag holds
' its StepInfo and a StepInfo holds its TreeNode, so the step properties and lookups read the tree
' view through both links. Setters that change the UI call ToggleUIVisibility, RefreshAllSteps or
' ResetNodes and then the matching On... method, which updates toolbar and menu state before
' raising the event. Most On... methods raise nothing while mbIgnoreEvents (SupressEvents) is
' True. Setters that raise it for a moment restore the earlier value in a Finally block.
Option Strict Off
Option Explicit On

Imports Esri.Dorvito.Common
Imports System.Xml
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Collections.Specialized
Imports System.Collections.ObjectModel
Imports System.Windows.Forms
Imports System.Drawing
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Windows.Controls
Imports System.Drawing.Design

Partial Public Class TaskAssistant
    Inherits BaseControl

#Region "Properties"
    ''' <summary>
    ''' A fixed shared name that does not depend on any instance. It is hidden from the property
    ''' grid.
    ''' </summary>
    <Browsable(False)>
    Public Shared ReadOnly Property ApplicationName() As String
        Get
            Return "TaskAssistant"
        End Get
    End Property


    <Category("Appearance"), DefaultValue(True)>
    <Description("Show or hide the task assistant toolbar")>
    Public Property ShowToolbar() As Boolean
        Get
            Return mbShowToolbar
        End Get
        Set(ByVal value As Boolean)
            ' The field is stored first because ToggleUIVisibility and OnChangeToolbarVisibility
            ' both read the new value, the latter to pick the menu caption.
            mbShowToolbar = value
            ToggleUIVisibility()
            OnChangeToolbarVisibility(EventArgs.Empty)
            Me.Invalidate()
        End Set
    End Property

    <Category("Appearance"), DefaultValue(False)>
    <Description("Show or hide the description tooltips when mouse hovers over a node")>
    Public Property ShowTooltips() As Boolean
        Get
            Return mbShowDescTooltip
        End Get
        Set(ByVal value As Boolean)
            mbShowDescTooltip = value
            'If set to false hide existing tooltips
            If mbShowDescTooltip = False AndAlso Not frmDescTooltip Is Nothing Then frmDescTooltip.Hide()
        End Set
    End Property

    <Browsable(True)>
    <Category("Appearance"), DefaultValue(1)>
    <Description("Set the Task Assistant mode.")>
    Public Property Mode() As enumTAMode
        Get
            Return mMode
        End Get
        Set(ByVal value As enumTAMode)
            ' Under Option Strict Off the & operator turns the enum values into text, so the log
            ' shows them as numbers.
            Me.Log("Mode Changed: Was: >" & mMode & "<, Is: >" & value & "<")
            mMode = value
            ' Entering view-only mode also turns off CanChangeMode. Leaving view-only mode does
            ' not turn it back on.
            If mMode = enumTAMode.modeViewOnly Then
                Me.CanChangeMode = False
            End If
            Me.ToggleUIVisibility()
            OnChangeMode(EventArgs.Empty)
        End Set
    End Property

    <Browsable(True)>
    <Category("Appearance"), DefaultValue(True)>
    <Description("Indicates whether the user is able to alter Mode with Ctrl-F12 keys.")>
    Public Property CanChangeMode() As Boolean
        Get
            Return mbCanChangeMode
        End Get
        Set(ByVal value As Boolean)
            ' Nothing here acts on the new value beyond logging and storing it.
            Me.Log("CanChangeMode Changed: Was: >" & mbCanChangeMode & "<, Is: >" & value & "<")
            mbCanChangeMode = value
        End Set
    End Property

    <Browsable(True)>
    <Category("Appearance"), DefaultValue(False)>
    <Description("In Restrict GUI Open/Close Mode, the user is not able to open or close workflow files interactively.")>
    Public Property RestrictGUIOpenCloseMode() As Boolean
        Get
            Return mbRestrictGUIOpenClose
        End Get
        Set(ByVal value As Boolean)
            Me.Log("RestrictOpenClose Changed: Was: >" & mbRestrictGUIOpenClose & "<, Is: >" & value & "<")
            mbRestrictGUIOpenClose = value
            ToggleUIVisibility()
            OnChangeRestrictGUIOpenCloseMode(EventArgs.Empty)
        End Set
    End Property

    <Category("Appearance"), Editor(GetType(StepInfoStyleItemEditor), GetType(UITypeEditor))>
    <Description("The available workflow node styles for symbolizing workflow steps.")>
    Public Property NodeStyles() As String
        Get
            ' The getter always returns this placeholder text for the property grid. The setter
            ' throws away whatever it is given.
            Return "(Collection)"
        End Get
        Set(ByVal value As String)
            'dummy place holder. Nothing is done...
        End Set
    End Property

    <Category("Appearance"), DefaultValue(False)>
    <Description("Show checkboxes next to the Task Assistant steps in the treeview")>
    Public Property ShowCheckBoxes() As Boolean
        Get
            Return mbShowCheckBoxes
        End Get
        Set(ByVal value As Boolean)
            Dim bIgnoreEvents As Boolean
            mbShowCheckBoxes = value
            ' The earlier suppression state is saved so it can be restored rather than reset to
            ' False. That keeps an outer caller's suppression in force.
            bIgnoreEvents = mbIgnoreEvents
            Try
                ' Handlers that test mbIgnoreEvents skip any work triggered by changing CheckBoxes
                ' on the tree view.
                mbIgnoreEvents = True
                tvwsteps.CheckBoxes = mbShowCheckBoxes
                ' The Auto Check menu item is only usable while checkboxes are shown. Whether it
                ' is visible at all is set separately by ShowAutoCheckOnSelectMenu.
                mnuAutoCheck.Enabled = mbShowCheckBoxes
            Finally
                mbIgnoreEvents = bIgnoreEvents
            End Try
        End Set
    End Property

    <Category("Appearance"), DefaultValue(True)>
    <Description("Show the Auto Check On Select context menu item")>
    Public Property ShowAutoCheckOnSelectMenu() As Boolean
        Get
            Return mbShowAutoCheckOnSelectMenu
        End Get
        Set(ByVal value As Boolean)
            mbShowAutoCheckOnSelectMenu = value
            mnuAutoCheck.Visible = mbShowAutoCheckOnSelectMenu
        End Set
    End Property

    <Category("Appearance"), DefaultValue(False)>
    <Description("If checkboxes are shown, check them automatically when a step is selected.")>
    Public Property AutoCheckOnSelect() As Boolean
        Get
            Return mbAutoUpdateCheckBoxes
        End Get
        Set(ByVal value As Boolean)
            ' Only the flag is stored. RefreshStep reads it the next time a step is refreshed, so
            ' steps already shown are not rechecked here.
            mbAutoUpdateCheckBoxes = value
        End Set
    End Property

    <Category("Appearance"), DefaultValue(True)>
    <Description("If true, show the state of the step. State is displayed as a combination of checkbox status, image status, node font.")>
    Public Property ShowStepState() As Boolean
        Get
            Return mbShowStepState
        End Get
        Set(ByVal value As Boolean)
            mbShowStepState = value
            ' Every step is refreshed so its checkbox and node style match the new flag at once.
            Me.RefreshAllSteps()
        End Set
    End Property

    <Browsable(False)>
    Public Property SupressEvents() As Boolean
        Get
            ' This is the same flag the On... methods test before raising events to the host.
            Return mbIgnoreEvents
        End Get
        Set(ByVal value As Boolean)
            mbIgnoreEvents = value
        End Set
    End Property

    <Browsable(False)>
    Public ReadOnly Property IgnoreSelect() As Boolean
        Get
            Return mbIgnoreSelect
        End Get
    End Property

    <Browsable(False), Category("Internal"), DefaultValue(-1)>
    <Description("Handle to the Arcmap Parent. Provided via IContentsView")>
    Public Property ArcMapParentHwnd() As Integer
        Get
            Return mhArcMapParentHwnd
        End Get
        Set(ByVal value As Integer)
            mhArcMapParentHwnd = value
        End Set
    End Property

    <Browsable(False), Category("Internal")>
    <Description("Set at runtime to log events to the LogMonitor")>
    Public Property LogEvents() As Boolean
        Get
            Return mbLogEvents
        End Get
        Set(ByVal value As Boolean)
            mbLogEvents = value
        End Set
    End Property

    <Browsable(False), Category("Internal")>
    <Description("Can the workflow be logged?")>
    Public Property LogSteps() As Boolean
        Get
            ' The workflow-level flags below are kept on mCurrentWorkflow rather than on the
            ' control. Each setter marks the control dirty so the change counts as unsaved.
            Return mCurrentWorkflow.LogHistory
        End Get
        Set(ByVal value As Boolean)
            mCurrentWorkflow.LogHistory = value
            mbIsDirty = True
        End Set
    End Property

    <Browsable(False), Category("Internal")>
    <Description("Does the workflow lock steps after execution?")>
    Public Property LockSteps() As Boolean
        Get
            Return mCurrentWorkflow.LockSteps
        End Get
        Set(ByVal value As Boolean)
            mCurrentWorkflow.LockSteps = value
            ' Steps are refreshed before the control is marked dirty, so node styles reflect the
            ' new locking rule.
            Me.RefreshAllSteps()
            mbIsDirty = True
        End Set
    End Property

    <Browsable(False), Category("Internal")>
    <Description("Does the workflow perform evaluation checks?")>
    Public Property EvaluateSteps() As Boolean
        Get
            Return mCurrentWorkflow.EvaluateSteps
        End Get
        Set(ByVal value As Boolean)
            mCurrentWorkflow.EvaluateSteps = value
            mbIsDirty = True
        End Set
    End Property

    <Browsable(False), Category("Internal")>
    <Description("Does the workflow enforce step order?")>
    Public Property EnforceStepOrder() As Boolean
        Get
            Return mCurrentWorkflow.EnforceStepOrder
        End Get
        Set(ByVal value As Boolean)
            Dim bIgnoreEvents As Boolean
            ' The flag is saved before the workflow value changes so it can be restored however
            ' the reset ends.
            bIgnoreEvents = mbIgnoreEvents
            Try
                mCurrentWorkflow.EnforceStepOrder = value
                ' Events are suppressed while the nodes are reset, so On... methods that test the
                ' flag raise nothing during the reset.
                mbIgnoreEvents = True
                ResetNodes()
                mbIsDirty = True

            Catch ex As Exception
                ' The workflow value has already changed when ResetNodes fails, so the control is
                ' still marked dirty. The error is logged and rethrown to the caller.
                mbIsDirty = True
                LogException("EnforceStepOrder: cannot reset steps:", ex)
                Throw
            Finally
                mbIgnoreEvents = bIgnoreEvents
            End Try
        End Set
    End Property

    <Browsable(False), Category("Internal")>
    <Description("Set a flag indicating whether the control is running in Arcmap or not.")>
    Public Property RunningInArcmap() As Boolean
        Get
            Return mbRunningInArcmap
        End Get
        Set(ByVal value As Boolean)
            mbRunningInArcmap = value
            ' Running in ArcMap forces manual handling of shortcut keys. Setting this back to
            ' False leaves HandleShortCutKeysManually as it was.
            If mbRunningInArcmap Then mbHandleShortCutKeysManually = True
        End Set
    End Property

    <Browsable(False), Category("Internal")>
    <Description("Set the host for the control")>
    Public WriteOnly Property Host() As ITaskAssistantControlHost
        Set(ByVal value As ITaskAssistantControlHost)
            mHost = value
        End Set
    End Property

    <Browsable(False), Category("Internal")>
    <Description("Returns the editTemplate setting")>
    Public ReadOnly Property UsingEditTemplates() As Boolean
        Get
            ' With no host assigned, edit templates are reported as in use.
            If Not mHost Is Nothing Then
                Return mHost.UsingEditTemplates()
            Else
                Return True
            End If
        End Get
    End Property


    <Browsable(False), Category("Internal")>
    <Description("Flag to indicate if the key press 'logic' will be manual for menu shortcut keys")>
    Public Property HandleShortCutKeysManually() As Boolean
        Get
            Return mbHandleShortCutKeysManually
        End Get
        Set(ByVal value As Boolean)
            mbHandleShortCutKeysManually = value
        End Set
    End Property

    <Browsable(False)>
    Public ReadOnly Property TreeView() As TreeView
        Get
            Return tvwsteps
        End Get
    End Property

    <Browsable(False)>
    Public ReadOnly Property WorkflowFile() As String
        Get
            Return mCurrentWorkflow.FileName
        End Get
    End Property

    Public ReadOnly Property WorkflowItem() As WorkflowInfo
        Get
            Return mCurrentWorkflow
        End Get
    End Property

    <Browsable(False)>
    Public ReadOnly Property WorkflowXML() As String
        Get
            Dim aWriter As WorkflowWriter
            Dim sWFXML As String

            aWriter = New WorkflowWriter(Me)
            ' The result starts empty so that a writer failure, which is logged, returns an empty
            ' string instead of throwing.
            sWFXML = ""
            Try
                sWFXML = aWriter.WriteWorkflowToString(Nothing, True)
            Catch ex As Exception
                LogException("WorkflowXML: cannot get workflow xml:", ex)
            End Try
            Return sWFXML
        End Get
    End Property


    <Browsable(False)>
    Public ReadOnly Property Steps() As ICollection
        Get
            Dim lsteps As ArrayList
            ' GetNodeCount(True) counts nodes at every depth, so the list's capacity covers all
            ' steps, not just top-level ones.
            lsteps = New ArrayList(tvwsteps.GetNodeCount(True))
            For Each tn As TreeNode In tvwsteps.Nodes
                ' Each top-level node's step is added before CollectNodes is called with that
                ' node, so a parent comes before whatever CollectNodes adds from beneath it.
                lsteps.Add(tn.Tag)
                CollectNodes(lsteps, tn)
            Next
            Return lsteps
        End Get
    End Property

    Public ReadOnly Property Steps(ipStartStep As StepInfo) As ICollection
        Get
            Dim lsteps As ArrayList
            Dim bFirst As Boolean

            'if no start indicated then return all steps
            If ipStartStep Is Nothing Then Return Me.Steps

            lsteps = New ArrayList()
            bFirst = False
            For Each tn As TreeNode In tvwsteps.Nodes
                ' Only top-level nodes are compared to the start step, by reference. For top-level
                ' steps A, B and C with a start of B, the result is B, what CollectNodes adds for
                ' B, then C and its collected nodes. If the start step is not top-level, nothing
                ' matches and the list is empty.
                If tn.Tag Is ipStartStep Then bFirst = True
                If bFirst Then
                    lsteps.Add(tn.Tag)
                    CollectNodes(lsteps, tn)
                End If
            Next
            Return lsteps
        End Get
    End Property

    Private ReadOnly Property FollowingSteps(ipStartStep As StepInfo) As ICollection
        Get
            Dim lsteps As ArrayList
            Dim bFirst As Boolean

            'if no start indicated then return all steps
            If ipStartStep Is Nothing Then Return Me.Steps

            lsteps = New ArrayList()
            bFirst = False
            For Each tn As TreeNode In tvwsteps.Nodes
                ' Unlike Steps(start), the start step is looked for inside CollectNodes. That
                ' method is handed the start step and the bFirst flag for every top-level node.
                CollectNodes(lsteps, tn, ipStartStep, bFirst)
            Next
            Return lsteps
        End Get
    End Property


    <Browsable(False)>
    Public ReadOnly Property CurrentWorkflowStyleNames() As StringCollection
        Get
            Dim aCol As New StringCollection()
            Dim aWFSteps As ICollection = Me.Steps
            ' Names are de-duplicated in the order first seen. Steps with no node style are
            ' skipped.
            For Each aStep As StepInfo In aWFSteps
                If Not aStep.NodeStyle Is Nothing AndAlso Not aCol.Contains(aStep.NodeStyle.Name) Then aCol.Add(aStep.NodeStyle.Name)
            Next
            Return aCol
        End Get
    End Property

    <Browsable(False)>
    Public ReadOnly Property CurrentWorkflowStyles() As StepInfoStyleList
        Get
            Dim aStyleList As New StepInfoStyleList()
            Dim aCol As New StringCollection()
            Dim aWFSteps As ICollection = Me.Steps
            For Each aStep As StepInfo In aWFSteps
                If Not aStep.NodeStyle Is Nothing Then
                    ' Reserved style names are left out. Styles are de-duplicated by name, so if
                    ' two style objects share a name, only the first one found is kept.
                    If Not StyleManager.IsReservedStyleName(aStep.NodeStyle.Name) AndAlso Not aCol.Contains(aStep.NodeStyle.Name) Then
                        aCol.Add(aStep.NodeStyle.Name)
                        aStyleList.Add(aStep.NodeStyle)
                    End If
                End If
            Next
            Return aStyleList
        End Get
    End Property

    <Browsable(False)>
    Public Property SelectedStep() As StepInfo
        Get
            ' The getter returns Nothing when no node is selected.
            Dim aItem As StepInfo = Nothing
            If Not tvwsteps.SelectedNode Is Nothing Then
                aItem = CType(tvwsteps.SelectedNode.Tag, StepInfo)
            End If
            Return aItem
        End Get
        Set(ByVal value As StepInfo)

            ' Assigning Nothing is ignored, so the current selection stays as it is.
            If Not value Is Nothing Then
                If value.TreeNode Is Nothing Then
                    Throw New ArgumentException(My.Resources.sStepInvalidError)
                Else
                    ' A step whose name was changed without updating its node is renamed first.
                    ' RenameStep does nothing outside customize mode, so in other modes the node
                    ' keeps its old text.
                    If Not value.TreeNode.Text.CompareTo(value.Name) = 0 Then
                        RenameStep(value, value.Name)
                    End If
                    tvwsteps.SelectedNode = value.TreeNode
                    ' EnsureVisible expands parent nodes and scrolls as needed so the selected
                    ' step can be seen.
                    tvwsteps.SelectedNode.EnsureVisible()
                    tvwsteps.Invalidate()
                End If
            End If
        End Set
    End Property

    <Browsable(False)>
    Public Overrides Property ContextMenu() As ContextMenu
        Get
            ' At run time the workflow context menu is always returned. In the designer nothing is
            ' returned, and setting the property always throws.
            If Not Me.DesignMode Then
                Return ctxmenuWorkflow
            Else
                Return Nothing
            End If
        End Get
        Set(value As ContextMenu)
            Dim sMsg As String
            sMsg = "This operation is not supported. The context menu cannot be changed"
            Throw New System.ComponentModel.WarningException(sMsg)
        End Set
    End Property

    <Browsable(False)>
    Public ReadOnly Property CountSteps() As Integer
        Get
            ' Only top-level nodes are counted. With 3 top-level nodes each holding 2 children,
            ' this returns 3, while GetNodeCount(True) inside Steps sees 9.
            Return tvwsteps.Nodes.Count
        End Get
    End Property

    <Browsable(False)>
    Public ReadOnly Property ValidatingSteps() As Boolean
        Get
            ' Steps count as being validated only while the validation form exists and is visible.
            If Not frmValidationItems Is Nothing Then
                Return frmValidationItems.Visible
            Else
                Return False
            End If
        End Get
    End Property
#End Region

#Region "Public API"
    Public Function GetStepAt(ByVal pt As Point) As StepInfo
        Dim tn As TreeNode
        Dim aStep As StepInfo

        aStep = Nothing
        'get the node at the given position
        tn = tvwsteps.GetNodeAt(pt)
        ' GetNodeAt takes a point in the tree view's client coordinates. The method returns
        ' Nothing when no node is at that point.
        If Not tn Is Nothing Then aStep = CType(tn.Tag, StepInfo)
        Return aStep

    End Function

    Public Function GetStepAt(ByVal X As Integer, ByVal Y As Integer) As StepInfo

        ' A convenience overload that wraps the coordinates in a Point.
        Return GetStepAt(New Point(X, Y))

    End Function

    Public Function GetNodeForStep(ByVal pStep As StepInfo) As TreeNode

        ' The step's own node link is returned as is. A Nothing argument fails when its member is
        ' read.
        Return pStep.TreeNode
    End Function


    Public Function UpdateStep(ByVal pStep As StepInfo) As Boolean
        Dim aFont As FontStyle
        Dim aFirstWFStep As StepInfo

        ' A Nothing step returns False. Outside customize mode no change is made and the result is
        ' also False.
        If Not pStep Is Nothing Then
            If Mode <> enumTAMode.modeCustomize Then Return False

            ' A step with no node has not been placed in the tree yet, so it is added rather than
            ' updated. Unlike the update branch, this branch does not set the dirty flag here.
            If pStep.TreeNode Is Nothing Then
                'add this new one
                AddNewStep(pStep)
            Else
                ' The old font style is captured before RefreshNodeStyles runs so the two can be
                ' compared afterwards.
                aFont = FontStyle.Regular
                If Not pStep.TreeNode.NodeFont Is Nothing Then
                    aFont = pStep.TreeNode.NodeFont.Style
                End If
                pStep.TreeNode.Text = pStep.Name
                RefreshNodeStyles(pStep.TreeNode, False)
                ' If this step was the one marked as cut, the cut marker is cleared.
                If Not mNodeCut Is Nothing AndAlso pStep.CompareTo(mNodeCut.Tag) = 0 Then ClearCutNode()

                'force a step node to redraw
                If Not pStep.TreeNode.NodeFont Is Nothing AndAlso aFont <> pStep.TreeNode.NodeFont.Style Then pStep.TreeNode.Text = pStep.TreeNode.Text & ""
                mbIsDirty = True
            End If

            'update the workflow information
            'title and description are used from the first step
            aFirstWFStep = FindFirstWorkflowStep()
            mCurrentWorkflow.Title = aFirstWFStep.Name
            mCurrentWorkflow.Description = aFirstWFStep.Description

            Return True
        Else
            Return False
        End If
    End Function

    Private Sub RefreshAllSteps()
        Dim aStepCol As ICollection
        aStepCol = Me.Steps
        For Each aStep As StepInfo In aStepCol
            Me.RefreshStep(aStep)
        Next

    End Sub
    Public Function RefreshStep(ByVal pStep As StepInfo) As Boolean
        ' An executed step is unchecked when step state is hidden and checked when auto-check is
        ' on. With state shown and auto-check off, its checkbox is left as the user set it. Any
        ' other status always unchecks. The step must already have a tree node.
        If Not pStep Is Nothing Then
            If pStep.Status = StepInfo.enumStepStatus.Executed Then
                If Not mbShowStepState Then
                    'only remove the 'checked (completed)' aspect if not able to show it
                    pStep.TreeNode.Checked = False
                ElseIf mbAutoUpdateCheckBoxes Then
                    pStep.TreeNode.Checked = True
                End If
            Else
                pStep.TreeNode.Checked = False
            End If

            RefreshNodeStyles(pStep.TreeNode, False)

            Return True
        Else
            Return False
        End If
    End Function

    Public Function RenameStep(ByVal pStep As StepInfo, ByVal sLabel As String) As Boolean
        ' The mode is checked first, so outside customize mode the result is False even for a step
        ' that has no node.
        If Mode <> enumTAMode.modeCustomize Then Return False

        If pStep.TreeNode Is Nothing Then
            Return False
        Else

            pStep.Name = sLabel
            pStep.TreeNode.Text = pStep.Name
            If Not mNodeCut Is Nothing AndAlso pStep.CompareTo(mNodeCut.Tag) = 0 Then ClearCutNode()

            ' Handlers of the label-edit event see the new name before the control is marked
            ' dirty.
            OnStepLabelEdited(New StepLabelEditEventArgs(pStep))
            mbIsDirty = True

            Return True
        End If

    End Function

    Public Sub ClearAllSteps()
        ' The cut marker is cleared too, so it no longer points at a removed node. The current
        ' workflow's data and dirty flag are not touched.
        tvwsteps.Nodes.Clear()
        ClearCutNode()
        OnClearSteps(EventArgs.Empty)
    End Sub
#End Region

#Region "Custom Events - Going up the stack to control host"

    Public Overrides Sub Refresh()
        ' The tree view is refreshed separately after the base control.
        MyBase.Refresh()
        tvwsteps.Refresh()

    End Sub

    Protected Sub RemoveFromMRUList(ByVal sWorkflow As String)
        ' The most-recently-used list is never changed in view-only mode.
        If Mode = enumTAMode.modeViewOnly Then Return
        mruWorkflows.RemoveMenuItem(sWorkflow)
    End Sub
    Protected Sub AddToMRUList(ByVal sWorkflow As String)
        If Mode = enumTAMode.modeViewOnly Then Return
        mruWorkflows.AddMenuItem(sWorkflow)
    End Sub

    Protected Sub OnChangeToolbarVisibility(ByVal e As EventArgs)
        ' The menu caption is chosen from the new state, so it offers the opposite action.
        If ShowToolbar Then
            mnuShowToolbar.Text = My.Resources.sToolbarHide
        Else
            mnuShowToolbar.Text = My.Resources.sToolbarShow
        End If

        If mbLogEvents Then Me.Log("T.A.: OnChangeToolbarVisibility. SuppressEvents: " & SupressEvents)
        If Not SupressEvents Then
            ' The toolbar, not the control, is passed as the sender of this event.
            RaiseEvent ChangeToolbarVisibility(Me.tbarTaskAssistant, e)
        End If
    End Sub

    Protected Sub OnChangeMode(ByVal e As EventArgs)
        ' Toolbar and step menu states are updated whether or not events are suppressed, so the UI
        ' matches the new mode before any handler runs.
        Me.EnableToolbarButtons(tvwsteps.SelectedNode)
        Me.EnableStepMenuItems(tvwsteps.SelectedNode)
        If mbLogEvents Then Me.Log("T.A.: OnChangeMode. SuppressEvents: " & SupressEvents)

        If Not SupressEvents Then
            RaiseEvent ChangeMode(Me, e)
        End If
    End Sub

    Protected Sub OnChangeRestrictGUIOpenCloseMode(ByVal e As EventArgs)
        Me.EnableToolbarButtons(tvwsteps.SelectedNode)
        Me.EnableStepMenuItems(tvwsteps.SelectedNode)
        If mbLogEvents Then Me.Log("T.A.: OnChangeRestrictGUIOpenCloseMode. SuppressEvents: " & SupressEvents)

        If Not SupressEvents Then
            RaiseEvent ChangeRestrictGUIOpenCloseMode(Me, e)
        End If
    End Sub


    Protected Sub OnInitTaskAssistant(ByVal e As System.EventArgs)
        If mbLogEvents Then Me.Log("T.A.: OnInitTaskAssistant. SuppressEvents: " & SupressEvents)
        If Not SupressEvents Then RaiseEvent InitTaskAssistant(Me, e)
    End Sub


    Protected Sub OnPaletteItemClicked(ByVal e As ArcGISToolStripMenuItemEventArgs)
        If mbLogEvents Then Me.Log("T.A.: OnCmdItemMenuClicked. SuppressEvents: " & SupressEvents)
        ' This event is raised even when SupressEvents is True.
        RaiseEvent PaletteItemClicked(Me, e)

    End Sub
    Protected Sub OnAfterValidateNodes(ByVal e As ValidateWorkflowEventArgs)
        If mbLogEvents Then Me.Log("T.A.: OnAfterValidateNodes. SuppressEvents: " & SupressEvents)
        If Not SupressEvents Then
            RaiseEvent AfterValidateNodes(Me, e)
        End If
    End Sub


    Protected Sub OnAfterResetNodes(ByVal e As System.EventArgs)
        If mbLogEvents Then Me.Log("T.A.: OnAfterResetNodes. SuppressEvents: " & SupressEvents)
        If Not SupressEvents Then
            RaiseEvent AfterResetNodes(Me, e)
        End If
    End Sub

    Protected Sub OnAfterResetNode(ByVal e As StepEventArgs)
        If mbLogEvents Then Me.Log("T.A.: OnAfterResetNode. SuppressEvents: " & SupressEvents)
        If Not SupressEvents Then
            RaiseEvent AfterResetNode(Me, e)
        End If
    End Sub


    Protected Sub OnNewWorkflow(ByVal e As WorkflowEventArgs)
        ' Workflow menu items are always enabled for a new workflow, even though it may have no
        ' steps yet.
        EnableWorkflowMenuItems(True)
        EnableToolbarButtons(tvwsteps.SelectedNode)
        EnableStepMenuItems(tvwsteps.SelectedNode)
        If mbLogEvents Then Me.Log("T.A.: OnNewWorkflow. SuppressEvents: " & SupressEvents)
        If Not SupressEvents Then
            RaiseEvent NewWorkflow(Me, e)
        End If
    End Sub
    Protected Sub OnBeginLoadWorkflowFile(ByVal e As WorkflowEventArgs)
        If mbLogEvents Then Me.Log("T.A.: OnBeginLoadWorkflowFile. SuppressEvents: " & SupressEvents)
        If Not SupressEvents Then
            RaiseEvent BeginLoadWorkflowFile(Me, e)
        End If
    End Sub

    Protected Sub OnBeginLoadWorkflowXML(ByVal e As WorkflowXMLEventArgs)
        If mbLogEvents Then Me.Log("T.A.: OnBeginLoadWorkflowXML. SuppressEvents: " & SupressEvents)
        If Not SupressEvents Then
            RaiseEvent BeginLoadWorkflowXML(Me, e)
        End If
    End Sub

    Protected Sub OnEndLoadWorkflowFile(ByVal e As WorkflowEventArgs)
        Dim aFirstWFStep As StepInfo

        ' The previous file goes into the most-recently-used list only if it had a name that
        ' differs, ignoring case, from the file just loaded. Going from a.xml to A.XML adds
        ' nothing.
        If mCurrentWorkflow.FileName.Length > 0 Then
            If String.Compare(mCurrentWorkflow.FileName, e.WorkflowFileName, True) <> 0 Then AddToMRUList(mCurrentWorkflow.FileName)
        End If
        mCurrentWorkflow.FileName = e.WorkflowFileName

        ' Title and description come from the first step. With an empty tree, the title is cleared
        ' and only the text inside the existing description object is blanked.
        If tvwsteps.Nodes.Count > 0 Then
            'title and description are used from the first step
            aFirstWFStep = FindFirstWorkflowStep()
            mCurrentWorkflow.Title = aFirstWFStep.Name
            mCurrentWorkflow.Description = aFirstWFStep.Description
        Else
            mCurrentWorkflow.Title = ""
            mCurrentWorkflow.Description.Description = ""
        End If
        EnableWorkflowMenuItems(tvwsteps.Nodes.Count > 0)
        EnableToolbarButtons(tvwsteps.SelectedNode)
        EnableStepMenuItems(tvwsteps.SelectedNode)
        ' Steps are evaluated after menus and buttons are updated and before the host hears that
        ' loading has finished.
        DoEvaluateSteps()
        If mbLogEvents Then Me.Log("T.A.: OnEndLoadWorkflowFile. SuppressEvents: " & SupressEvents)

        If Not SupressEvents Then
            RaiseEvent EndLoadWorkflowFile(Me, e)
        End If
    End Sub

    Protected Sub OnEndLoadWorkflowXML(ByVal e As WorkflowXMLEventArgs)
        Dim aFirstWFStep As StepInfo

        ' This follows the file-load path, except that neither the file name nor the
        ' most-recently-used list changes.
        If tvwsteps.Nodes.Count > 0 Then
            'title and description are used from the first step
            aFirstWFStep = FindFirstWorkflowStep()
            mCurrentWorkflow.Title = aFirstWFStep.Name
            mCurrentWorkflow.Description = aFirstWFStep.Description
        Else
            mCurrentWorkflow.Title = ""
            mCurrentWorkflow.Description.Description = ""
        End If
        EnableWorkflowMenuItems(Me.tvwsteps.Nodes.Count > 0)
        EnableToolbarButtons(Me.tvwsteps.SelectedNode)
        EnableStepMenuItems(Me.tvwsteps.SelectedNode)
        DoEvaluateSteps()
        If mbLogEvents Then Me.Log("T.A.: OnEndLoadWorkflowXML. SuppressEvents: " & SupressEvents)

        If Not SupressEvents Then
            RaiseEvent EndLoadWorkflowXML(Me, e)
        End If
    End Sub

    Protected Sub OnBeginWriteWorkflowToFile(ByVal e As WorkflowEventArgs)
        If mbLogEvents Then Me.Log("T.A.: OnBeginWriteWorkflowToFile. SuppressEvents: " & SupressEvents)
        If Not SupressEvents Then
            RaiseEvent BeginWriteWorkflowToFile(Me, e)
        End If
    End Sub

    Protected Sub OnEndWriteWorkflowToFile(ByVal e As WorkflowEventArgs)
        ' After a save, the old name goes into the most-recently-used list only if the file was
        ' saved under a different name, compared ignoring case.
        If mCurrentWorkflow.FileName.Length > 0 Then
            If String.Compare(mCurrentWorkflow.FileName, e.WorkflowFileName, True) <> 0 Then AddToMRUList(mCurrentWorkflow.FileName)
        End If
        mCurrentWorkflow.FileName = e.WorkflowFileName
        If mbLogEvents Then Me.Log("T.A.: OnEndWriteWorkflowToFile. SuppressEvents: " & SupressEvents)

        If Not SupressEvents Then
            RaiseEvent EndWriteWorkflowToFile(Me, e)
        End If
    End Sub


    Protected Sub OnClosingWorkflow(e As CancelWorkflowEventArgs)
        If mbLogEvents Then Me.Log("T.A.: OnClosingWorkflow. SuppressEvents: " & SupressEvents)
        If Not SupressEvents Then RaiseEvent ClosingWorkflow(Me, e)
        ' The close is completed unless e.Cancel is set. While events are suppressed no handler
        ' runs, so only a caller that set Cancel beforehand can stop the close.
        If Not e.Cancel Then CompleteCloseWorkflow()
    End Sub

#End Region

End Class
