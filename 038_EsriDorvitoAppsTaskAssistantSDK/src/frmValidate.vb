' Shows the validation results for workflow steps as a two-level tree and lets the user move
' through them and open fix dialogs for some error types. LoadValidationItems builds the tree: one
' node per StepInfo and one child per ValidationItem. Each child's Tag is 0 for an error or 1 for
' a warning, and DrawNode uses that Tag as the image index. The indices mSelStep and mSelItem are
' shared by the selection, navigation and fix routines. Revalidate, reset, refresh and close only
' raise events for the host to act on.
Option Explicit On

Imports Esri.Dorvito.Common.CloneManager
Imports Esri.Dorvito.Common.Enterprise
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common.Functions
Imports Esri.Dorvito.Windows
Imports System.ComponentModel

Public Class frmValidate
    Inherits Esri.Dorvito.Windows.BaseForm


    'member variables
    Private mSelStep As Integer
    ''' <summary>
    ''' Child index of the current selection under the step node at mSelStep. Next, Prev and
    ''' FixCurrentStep all work from these two indices rather than from the tree's SelectedNode.
    ''' </summary>
    Private mSelItem As Integer
    ''' <summary>
    ''' Set while the private SelectStep runs. A call to the public SelectStep made during that
    ''' time, such as from an AfterValidationItemSelected handler, does nothing instead of
    ''' re-entering.
    ''' </summary>
    Private mbIgnoreEvent As Boolean = False
    
    ''' <summary>
    ''' Kept so that toggling the warnings button can rebuild the tree from the same list and
    ''' designer flag.
    ''' </summary>
    Private mcolItems As ArrayList
    Private mbIsDesigner As Boolean
    ''' <summary>
    ''' Both counts are reset and recounted on every LoadValidationItems call, and they include only
    ''' the steps that call actually walks.
    ''' </summary>
    Private mErrorCount As Integer = 0
    Private mWarningCount As Integer = 0

    'Events
    Public Event ValidateWorkflows()
    Public Event ResetWorkflows()
    ''' <summary>
    ''' Raised only when the highlight check box is checked; see OnAfterItemSelected.
    ''' </summary>
    Public Event AfterValidationItemSelected(ByVal sender As Object, ByVal e As StepEventArgs)
    Public Event RefreshConfiguration()

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.tbarValidate.Renderer = New ArcGISToolstripRenderer

        mErrorCount = 0
        mWarningCount = 0
    End Sub

    Public ReadOnly Property ErrorCount As Integer
        Get
            Return mErrorCount
        End Get
    End Property
    Public ReadOnly Property WarningCount As Integer
        Get
            Return mWarningCount
        End Get
    End Property

    ''' <summary>
    ''' Clears and rebuilds the tree and recounts errors and warnings. Outside designer mode, a step
    ''' with no errors is skipped entirely, so its warnings are not counted either. Example: step A
    ''' has 0 errors and 2 warnings, step B has 1 error and 1 warning, designer is False. A is
    ''' skipped, and B gets a node with one child. The counts end at errors 1, warnings 1, and the
    ''' warning stays hidden.
    ''' </summary>
    Public Sub LoadValidationItems(ByVal colStepInfoItems As ArrayList, ByVal bIsDesigner As Boolean)
        Me.tvwStepItems.BeginUpdate()
        Me.tvwStepItems.Nodes.Clear()
        mcolItems = Nothing
        mcolItems = colStepInfoItems
        mbIsDesigner = bIsDesigner
        ' Warnings can only be shown in designer mode, so the toggle is hidden otherwise.
        Me.tbtnWarnings.Visible = bIsDesigner

        mErrorCount = 0
        mWarningCount = 0

        For Each stepItem As StepInfo In colStepInfoItems
            Dim bValidationForStepInfo As Boolean = True
            If bIsDesigner = False Then
                'if there are no errors for the step, then don't show it	
                If stepItem.ValidationItems.ErrorCount = 0 Then bValidationForStepInfo = False
            End If
			'only create the node and push the item into the tree if need be
			If bValidationForStepInfo Then
				' The step node is created lazily, on the first child actually added. A step whose
				' items are all hidden warnings therefore never appears in the tree.
				Dim stepNode As TreeNode = Nothing
				For Each valItem As ValidationItem In stepItem.ValidationItems
					If valItem.IsError Then
						mErrorCount += 1
						If stepNode Is Nothing Then
							stepNode = Me.tvwStepItems.Nodes.Add(stepItem.Name)
							stepNode.Tag = stepItem
						End If
						stepNode.Nodes.Add(valItem.ToStringInternal)
						' 0 marks an error; DrawNode later uses this Tag as the ImageList1 index.
						stepNode.Nodes(stepNode.Nodes.Count - 1).Tag = 0
					Else
						mWarningCount += 1
						If bIsDesigner And Me.tbtnWarnings.Checked Then
							If stepNode Is Nothing Then
								stepNode = Me.tvwStepItems.Nodes.Add(stepItem.Name)
								stepNode.Tag = stepItem
							End If
							stepNode.Nodes.Add(valItem.ToStringInternal)
							stepNode.Nodes(stepNode.Nodes.Count - 1).Tag = 1
						End If
					End If
				Next
				If stepNode IsNot Nothing Then
					If stepNode.Nodes.Count = 0 Then Me.tvwStepItems.Nodes.Remove(stepNode)
				End If
			End If
        Next stepItem
        If Me.tvwStepItems.Nodes.Count > 0 Then
            Me.tvwStepItems.ExpandAll()
            ' Selects the first item of the first step. This also sets the Prev and Next buttons
            ' and raises the selection event.
            SelectStep(0, 0)
            Me.tbtnFixItem.Enabled = True
        Else
            ' With an empty tree there is nothing to navigate or fix. The indices are reset so a
            ' later rebuild starts from the top.
            Me.tbtnNextItem.Enabled = False
            Me.tbtnPrevItem.Enabled = False
            Me.tbtnFixItem.Enabled = False
            mSelItem = 0
            mSelStep = 0
        End If
        Me.tvwStepItems.EndUpdate()
        ' The count includes every warning found during this load, whether or not it is shown.
        Me.tbtnWarnings.Text = mWarningCount.ToString + " " + My.Resources.sWarningsButtonText
    End Sub

    ''' <summary>
    ''' Finds the top-level node whose Tag is the same StepInfo reference and selects its first
    ''' item. Nothing happens if no node matches, or while mbIgnoreEvent is set.
    ''' </summary>
    Public Sub SelectStep(ByVal ipStepInfo As StepInfo)
        If Not mbIgnoreEvent Then
            For Each stNode As TreeNode In Me.tvwStepItems.Nodes
                If stNode.Tag Is ipStepInfo Then
                    SelectStep(stNode.Index, 0)
                    Exit For
                End If
            Next
        End If
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        OnResetWorkflows()
    End Sub

    ''' <summary>
    ''' The close is always cancelled, so the form stays alive and the host reacts through
    ''' ResetWorkflows. The base OnClosing is not called, so the Closing event is not raised here.
    ''' </summary>
    Protected Overrides Sub OnClosing(e As CancelEventArgs)
        OnResetWorkflows()
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Only mouse selections are handled. Selections made in code by SelectStep do not come back
    ''' through here as ByMouse, so they don't loop. Clicking a step node selects its first item,
    ''' index 0.
    ''' </summary>
    Private Sub tvwStepItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwStepItems.AfterSelect
        If Not e.Node Is Nothing Then
            If e.Action = TreeViewAction.ByMouse Then
                Dim stepNode As TreeNode
                Dim valItemNode As TreeNode
                If e.Node.Parent Is Nothing Then
                    stepNode = e.Node
                    valItemNode = Nothing
                Else
                    stepNode = e.Node.Parent
                    valItemNode = e.Node
                End If
                Dim idxValItem As Integer
                If valItemNode Is Nothing Then
                    idxValItem = 0
                Else
                    idxValItem = valItemNode.Index
                End If
                Dim idxStep As Integer = stepNode.Index
                SelectStep(idxStep, idxValItem)
            End If
        End If
    End Sub

    Private Sub tbarValidate_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbarValidate.ItemClicked
        If e.ClickedItem Is Me.tbtnNextItem Then
            SelectNextStep()
        ElseIf e.ClickedItem Is Me.tbtnPrevItem Then
            SelectPrevStep()
        ElseIf e.ClickedItem Is Me.tbtnFixItem Then
            FixCurrentStep()
        ElseIf e.ClickedItem Is Me.tbtnRevalidate Then
            OnValidateWorkflows()
        ElseIf e.ClickedItem Is Me.tbtnReset Then
            OnResetWorkflows()
        ElseIf e.ClickedItem Is Me.tbtnRefresh Then
            OnRefreshConfiguration()
        ElseIf e.ClickedItem Is tbtnWarnings Then
            'toggle state for show warnings, repopulate TreeView
            tbtnWarnings.Checked = Not tbtnWarnings.Checked
            ' Rebuilding resets the selection to the first item, because LoadValidationItems calls
            ' SelectStep(0, 0).
            LoadValidationItems(mcolItems, mbIsDesigner)
        End If
    End Sub
    Protected Sub OnValidateWorkflows()
        RaiseEvent ValidateWorkflows()
    End Sub
    Protected Sub OnResetWorkflows()
        RaiseEvent ResetWorkflows()
    End Sub
    ''' <summary>
    ''' Host highlighting is optional: without the check box, selection changes stay local to this
    ''' form.
    ''' </summary>
    Private Sub OnAfterItemSelected(ByVal e As StepEventArgs)
        If Me.chkHighlightTA.Checked Then
            RaiseEvent AfterValidationItemSelected(Me, e)
        End If
    End Sub
    Protected Sub OnRefreshConfiguration()
        RaiseEvent RefreshConfiguration()
    End Sub

    ''' <summary>
    ''' Advances one item and wraps into the next step. Example: step 0 has 2 items and item 1 is
    ''' selected; item 2 equals the count, so the selection becomes step 1, item 0. SelectStep
    ''' disables Next on the final item, so this runs only when a later item exists.
    ''' </summary>
    Private Sub SelectNextStep()
        Dim stepNode As TreeNode = Me.tvwStepItems.Nodes(mSelStep)
        mSelItem += 1
        If mSelItem = stepNode.Nodes.Count Then
            mSelItem = 0
            mSelStep += 1
        End If
        SelectStep(mSelStep, mSelItem)
    End Sub
    ''' <summary>
    ''' Moves back one item, or to the last item of the previous step. Example: at step 1, item 0,
    ''' the selection becomes step 0, item Count-1. SelectStep disables Prev at step 0, item 0.
    ''' </summary>
    Private Sub SelectPrevStep()
        Dim stepNode As TreeNode = Me.tvwStepItems.Nodes(mSelStep)
        mSelItem -= 1
        If mSelItem < 0 Then
            mSelStep -= 1
            stepNode = Me.tvwStepItems.Nodes(mSelStep)
            mSelItem = stepNode.Nodes.Count - 1
        End If
        SelectStep(mSelStep, mSelItem)
    End Sub

    ''' <summary>
    ''' An out-of-range index makes the Nodes lookup throw inside the Try. The exception is
    ''' swallowed, success stays False and the selection is cleared, while mSelStep and mSelItem
    ''' keep their old values. The Prev and Next states are always recomputed from mSelStep and
    ''' mSelItem.
    ''' </summary>
    Private Sub SelectStep(ByVal idxStepInfo As Integer, ByVal idxItem As Integer)

        'get the item count so Visual studio is happy (it cant deduce that there is at least 1 when used below)
        Dim itemCount As Integer = Me.tvwStepItems.Nodes.Count
        ' With no nodes there is nothing to select, and the buttons keep whatever state the caller
        ' left.
        If itemCount = 0 Then Return
        mbIgnoreEvent = True
        Dim selStepInfo As StepInfo = Nothing
        Dim stepNode As TreeNode = Nothing
        Dim valItemNode As TreeNode = Nothing
        Dim success As Boolean = False
        Try
            stepNode = Me.tvwStepItems.Nodes(idxStepInfo)
            If Not stepNode Is Nothing Then
                valItemNode = stepNode.Nodes(idxItem)
                success = True
                selStepInfo = stepNode.Tag
            End If
        Catch ex As Exception
        End Try
        If success Then
            Me.tvwStepItems.SelectedNode = valItemNode
            'Force scroll
            Me.tvwStepItems.SelectedNode.EnsureVisible()
            ' Raised before mSelStep and mSelItem are updated, while mbIgnoreEvent is still True.
            OnAfterItemSelected(New StepEventArgs(selStepInfo))
            mSelStep = idxStepInfo
            mSelItem = idxItem
        Else
            Me.tvwStepItems.SelectedNode = Nothing
        End If
        ' Prev is disabled only at the very first item, step 0, item 0.
        If mSelStep = 0 And mSelItem = 0 Then
            Me.tbtnPrevItem.Enabled = False
        Else
            Me.tbtnPrevItem.Enabled = True
        End If
        ' Next stays enabled until the last item of the last step. Example: with 3 steps and 4
        ' items in the last step, it is disabled only at step 2, item 3.
        If mSelStep < Me.tvwStepItems.Nodes.Count - 1 Then
            Me.tbtnNextItem.Enabled = True
        Else
            If mSelItem < stepNode.Nodes.Count - 1 Then
                Me.tbtnNextItem.Enabled = True
            Else
                Me.tbtnNextItem.Enabled = False
            End If
        End If
        mbIgnoreEvent = False
    End Sub

    ''' <summary>
    ''' Works only when something is selected. The node found from mSelStep and mSelItem is matched
    ''' back to its ValidationItem by comparing ToStringInternal with the node text, ignoring case.
    ''' </summary>
    Private Sub FixCurrentStep()
        If Not Me.tvwStepItems.SelectedNode Is Nothing Then

           
            Dim stepNode As TreeNode = Me.tvwStepItems.Nodes(mSelStep)
            Dim valItemNode As TreeNode = stepNode.Nodes(mSelItem)
            Dim currStepInfo As StepInfo = CType(stepNode.Tag, StepInfo)
            Dim valItem As ValidationItem = Nothing

            For Each valItem In currStepInfo.ValidationItems
                If valItem.ToStringInternal().ToLower.CompareTo(valItemNode.Text.ToLower) = 0 Then
                    Exit For
                End If
            Next
            
            'fix based on type of error
            Dim newPropVal As String = ""
            ' Each fixable type opens a dialog and writes the result into currStepInfo. An empty
            ' string or Nothing means no change, and exceptions inside a case are swallowed.
            Select Case valItem.ValidationType
                Case enumValidationItemType.errDataFrame
                    Try
						Dim fixDataFrame As New frmFixDataframe()
						' The dialog is given the error message and the data frame names from
						' StepConfiguration.
						newPropVal = fixDataFrame.GetNewDataFrame(valItem.ValidationMsg, StepConfiguration.Instance.GetDataFrameNames)
						fixDataFrame.Dispose()
                        If newPropVal.Length > 0 Then
                            currStepInfo.DataFrame = newPropVal
                        End If
                    Catch
                    Finally
                    End Try
                Case enumValidationItemType.errLayers
                    Try
                        ' The name of the layer in error is read before the dialog opens. It is
                        ' used afterwards to find the matching LayerInfo entry, ignoring case.
                        Dim layerName As String = valItem.GetErrorItem
                        Dim fixLayer As New frmFixLayer()
                        newPropVal = fixLayer.GetNewLayer(valItem.ValidationMsg, StepConfiguration.Instance.GetLayerItems(currStepInfo.DataFrame))
                        fixLayer.Dispose()
                        If newPropVal.Length > 0 Then
                            'modifying collection layerinfo.
                            'pull out the entry for the layer that came in and replace it with the new layer (that exists in the current datafame)
                            Dim currLayer As LayerInfo = Nothing
                            For Each layerItem As LayerInfo In currStepInfo.LayerInfo
                                If layerItem.Name.ToLower.CompareTo(layerName.ToLower) = 0 Then
                                    currLayer = layerItem
                                    Exit For
                                End If
                            Next
                            If Not currLayer Is Nothing Then
                                ' Only the name changes. Vertex, Edge, End, Visibility, Selectable
                                ' and TOCHighlight are copied from the old entry, and the second
                                ' argument is passed as an empty string.
                                Dim newLayer As New LayerInfo(newPropVal, "", currLayer.Vertex, currLayer.Edge, currLayer.End, currLayer.Visibility, currLayer.Selectable, currLayer.TOCHighlight)
                                ' The new entry is added before the old one is removed, so the
                                ' step never lacks an entry for this layer in between.
                                currStepInfo.LayerInfo.Add(newLayer)
                                currStepInfo.LayerInfo.Remove(currLayer)
                            End If
                        End If
                    Catch
                    Finally
                    End Try
                Case enumValidationItemType.errTargetLayer
                    Try

                        Dim fixTargetLayer As New frmFixTargetLayer()
                        Dim newTargetLayerItem As TargetLayerItem = fixTargetLayer.GetNewTargetLayer(valItem.ValidationMsg, StepConfiguration.Instance.GetLayerItems(currStepInfo.DataFrame))
                        fixTargetLayer.Dispose()
                        If Not newTargetLayerItem Is Nothing Then
                            ' The chosen target layer is tied to the step's current data frame
                            ' before it is assigned.
                            newTargetLayerItem.DataFrameName = currStepInfo.DataFrame
                            ' ForceProperties is True only for this one assignment and is set back
                            ' to False right after.
                            currStepInfo.ForceProperties = True
                            currStepInfo.TargetLayer = newTargetLayerItem
                            currStepInfo.ForceProperties = False
                        End If
                    Catch
                    Finally
                    End Try
                Case enumValidationItemType.errTemplate
                    Try
                        Dim fixTemplate As New frmFixTemplate()
                        Dim newTemplateItem As StepTemplateInfo = fixTemplate.GetNewTemplate(valItem.ValidationMsg, StepConfiguration.Instance.GetLayerItems(currStepInfo.DataFrame), StepConfiguration.Instance.GetCompositeTemplates(currStepInfo.DataFrame), currStepInfo.TemplateItem)
                        fixTemplate.Dispose()
                        If Not newTemplateItem Is Nothing Then
                            currStepInfo.ForceProperties = True
                            ' The layer and template names are copied into the existing
                            ' TemplateItem; the object itself is not replaced.
                            currStepInfo.TemplateItem.LayerName = newTemplateItem.LayerName
                            currStepInfo.TemplateItem.TemplateName = newTemplateItem.TemplateName
                            currStepInfo.ForceProperties = False
                        End If
                    Catch
                    Finally
                    End Try
                ' These types have no fix dialog; the user only gets an information message.
                Case enumValidationItemType.errElementNotSupported
                    MessageBox.Show(My.Resources.sValidateFixError + ControlChars.NewLine + My.Resources.sValidateFixError4, My.Resources.sValidateFixErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case enumValidationItemType.warningNoDescription
                    MessageBox.Show(My.Resources.sValidateFixWarning + ControlChars.NewLine + My.Resources.sValidateFixWarningNoDescription, My.Resources.sValidateFixErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case enumValidationItemType.warningNotConfigured
                    MessageBox.Show(My.Resources.sValidateFixWarning + ControlChars.NewLine + My.Resources.sValidateFixWarningNoConfiguration, My.Resources.sValidateFixErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case enumValidationItemType.warningParentConfigured
                    MessageBox.Show(My.Resources.sValidateFixWarning + ControlChars.NewLine + My.Resources.sValidateFixWarningParentConfigured, My.Resources.sValidateFixErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case Else
                    MessageBox.Show(My.Resources.sValidateFixError + ControlChars.NewLine + My.Resources.sValidateFixError2 + ControlChars.NewLine + My.Resources.sValidateFixError3, My.Resources.sValidateFixErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Owner-draw text mode makes the tree call tvwStepItems_DrawNode for each node's text.
    ''' </summary>
    Private Sub frmValidate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.tvwStepItems.DrawMode = TreeViewDrawMode.OwnerDrawText
    End Sub

    ''' <summary>
    ''' Paints each node: clears its bounds to the tree background, draws the error or warning image
    ''' for leaf nodes, then draws the text.
    ''' </summary>
    Private Sub tvwStepItems_DrawNode(sender As Object, e As DrawTreeNodeEventArgs) Handles tvwStepItems.DrawNode
        Using backBrush As New SolidBrush(Me.tvwStepItems.BackColor)
            e.Graphics.FillRectangle(backBrush, e.Bounds)
        End Using

        If Not e.Node Is Nothing Then
            If e.Node.IsVisible Then
                Dim rectLeft As Integer = e.Node.Bounds.Left
                If e.Node.Nodes.Count = 0 Then

                    If Me.ImageList1.Images.Count > 0 Then
                        Try
                            ' Leaf Tags are 0 or 1 from LoadValidationItems. A Tag that is not a
                            ' number, or an index outside ImageList1, throws, and the Catch skips
                            ' the image.
                            Dim imageIndex As Integer = CInt(e.Node.Tag)
                            e.Graphics.DrawImageUnscaled(Me.ImageList1.Images(imageIndex), rectLeft, e.Node.Bounds.Top, 4, 16)
                            ' The text rectangle is moved 4 pixels right only when an image was
                            ' drawn.
                            rectLeft += 4
                        Catch ex As Exception

                        End Try
                      
                    End If
                End If

                Dim rect As Rectangle = New Rectangle(rectLeft, e.Node.Bounds.Top, e.Node.Bounds.Width, e.Node.Bounds.Height)
                Dim treeFont As Font = e.Node.NodeFont

                ' Nodes without their own font use the tree's font.
                If treeFont Is Nothing Then treeFont = CType(sender, TreeView).Font
                
                ' Selected nodes get white text on the system highlight colour; other nodes get
                ' black text on white.
                If (e.State And TreeNodeStates.Selected) > 0 Then
                    e.Graphics.FillRectangle(SystemBrushes.Highlight, rect)
                    e.Graphics.DrawString(e.Node.Text, treeFont, Brushes.White, rect.Left, rect.Top)
                Else
                    e.Graphics.FillRectangle(System.Drawing.Brushes.White, rect)
                    e.Graphics.DrawString(e.Node.Text, treeFont, Brushes.Black, rect.Left, rect.Top)
                End If
            End If
        End If
    End Sub
End Class
