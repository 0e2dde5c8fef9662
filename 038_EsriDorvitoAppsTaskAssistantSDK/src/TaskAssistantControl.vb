' Provides the workflow editing and loading operations of the task assistant tree view: deleting
' steps, closing, cutting, copying and pasting workflows, and opening workflows from files, XML
' strings or the workflows associated with an mxd. Each tree node's Tag holds its StepInfo, and
' the operations share mNodeClose, mNodeCut, mptMouse and the mbIsDirty, mbIgnoreEvents and
' mbIgnoreSelect flags. Closing runs in two steps: BeginCloseWorkflow prompts, records the target
' root in mNodeClose and raises the closing event, and CompleteCloseWorkflow then removes that
' root, or everything when mNodeClose is Nothing. A cut only records mNodeCut, and the node is
' removed after a later paste succeeds. The delete, copy and paste operations return at once
' unless Mode is modeCustomize.
#Region "Imports statements"

Imports System.IO

Imports Esri.Dorvito.Common.CommonUtils
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Windows.Controls
Imports Esri.Dorvito.Windows.Component.KMMenuComponent
Imports Esri.Dorvito.Apps.TaskAssistantSDK.StepInfo
Imports Esri.Dorvito.Common.ConfigFile
Imports Esri.Dorvito.Common.IO

#End Region

Partial Public Class TaskAssistant
    Inherits BaseControl

#Region "Class Variables"

    ' userprofile params - NOTE only 1 userprofile....

#End Region

#Region "Windows Form Designer Variables"

#End Region

    ''' <summary>
    ''' Deletes one step, or the whole workflow when pStep is Nothing. Nothing leads to a
    ''' Yes/No/Cancel prompt, and only Yes closes all workflows. Any other step is passed to the
    ''' TreeNode overload through its TreeNode.
    ''' </summary>
    Public Sub DoDeleteStep(pStep As StepInfo)
        If Mode <> enumTAMode.modeCustomize Then
            Return
        End If
        If pStep Is Nothing Then
            ' Are you sure you want to delete the whole workflow !!!!
            If MsgBox(My.Resources.sNodesDeleteAll,
                MsgBoxStyle.YesNoCancel + MsgBoxStyle.Critical,
                My.Resources.sNodesDeleteCaption) = MsgBoxResult.Yes Then
                ' Passing True makes BeginCloseWorkflow skip the lookup under the mouse, so
                ' mNodeClose stays Nothing and the close covers every workflow.
                CloseWorkflow(True)
            End If
        Else
            DoDeleteStep(pStep.TreeNode)
        End If
    End Sub

    ''' <summary>
    ''' Removes a node from the tree and raises OnDeleteStep with its StepInfo. A Nothing node
    ''' prompts and then calls CloseWorkflow(False), which closes the workflow under mptMouse rather
    ''' than all of them.
    ''' </summary>
    Private Sub DoDeleteStep(node As TreeNode)
        If Mode <> enumTAMode.modeCustomize Then
            Return
        End If
        If node Is Nothing Then
            ' Are you sure you want to delete the whole workflow !!!!
            If MsgBox(My.Resources.sNodesDeleteAll2,
                MsgBoxStyle.YesNo + MsgBoxStyle.Critical,
                My.Resources.sNodesDeleteCaption2) = MsgBoxResult.Yes Then
                CloseWorkflow(False)
            End If

        Else
            ClearCutNode()
            ' The StepInfo is read before the node is removed so that the delete event can still
            ' carry it.
            Dim pStep As StepInfo = DirectCast(node.Tag, StepInfo)
            Dim pParent As TreeNode = node.Parent
            Try
                If (pParent IsNot Nothing) Then
                    pParent.EnsureVisible()
                    pParent.Expand()
                    pParent.Nodes.Remove(node)
                    ' When the parent is not a root, has just lost its last child and has no
                    ' NodeStyle of its own, its icons revert to the plain task style. For example,
                    ' deleting the only child of a second-level group makes that group look like
                    ' an ordinary task.
                    If pParent.Parent IsNot Nothing AndAlso pParent.Nodes.Count = 0 AndAlso ((DirectCast(pParent.Tag, StepInfo)).NodeStyle Is Nothing) Then
                        With StepConfiguration.Instance.StyleManager
                            pParent.ImageIndex = .TaskStyle.ImageIndex
                            pParent.SelectedImageIndex = .TaskStyle.SelectedImageIndex
                        End With
                    End If
                Else
                    ' A node without a parent is a root, so it is removed from the tree's
                    ' top-level collection.
                    node.EnsureVisible()
                    tvwsteps.Nodes.Remove(node)
                End If
                ' Raised only after the removal succeeds. An exception skips the event and shows
                ' the error message instead.
                OnDeleteStep(New StepEventArgs(pStep))
            Catch ex As Exception
                LogException("DoDeleteStep: error deleting node:", ex)
                ' Node could not be removed!"
                MsgBox(My.Resources.sNodesDeleteError,
                    MsgBoxStyle.Exclamation, My.Resources.sNodesDeleteErrorCaption)
            End Try
            tvwsteps.Refresh()
            ' Cleared after every delete so that a later close cannot act on a node taken from
            ' here.
            mNodeClose = Nothing
        End If
    End Sub

#Region "Workflow Operations"

    Public Sub CloseWorkflow(bCloseAll As Boolean)
        BeginCloseWorkflow(bCloseAll)

    End Sub

    ''' <summary>
    ''' Closes the root whose name matches sRootNodeName. The root is selected while mbIgnoreEvents
    ''' is True so selection handlers do not run. If no root has that name, an error message is
    ''' shown.
    ''' </summary>
    Public Sub CloseWorkflow(sRootNodeName As String)
        Dim pNode As TreeNode
        pNode = mtvwWrapper.GetRootNode(sRootNodeName)
        If pNode IsNot Nothing Then
            mbIgnoreEvents = True
            tvwsteps.SelectedNode = pNode
            mbIgnoreEvents = False

            ' BeginCloseWorkflow finds its target with GetNodeAt(mptMouse), so the stored mouse
            ' point is moved onto the root's bounds to make it resolve to this root.
            mptMouse.X = pNode.Bounds.X
            mptMouse.Y = pNode.Bounds.Y
            BeginCloseWorkflow(False)
        Else
            ' No workflow currently loaded - error closing workflow.
            MsgBox(My.Resources.sWorkflowCloseError,
            MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, My.Resources.sWorkflowCloseErrorCaption)
        End If
    End Sub

    ''' <summary>
    ''' When the tree has nodes and unsaved changes, the user is first asked to save. Cancel aborts
    ''' the close, Yes saves, and No continues without saving. The method then picks the root to
    ''' close and ends by raising the closing event.
    ''' </summary>
    Protected Sub BeginCloseWorkflow(bCloseAll As Boolean)
        Dim sCloseName As String = String.Empty
        Dim resp As MsgBoxResult
        If tvwsteps.GetNodeCount(False) > 0 AndAlso mbIsDirty Then
            resp = MsgBox(My.Resources.sWorkflowSave, MsgBoxStyle.Question +
                MsgBoxStyle.YesNoCancel, My.Resources.sWorkflowSaveCaption)
            If resp = MsgBoxResult.Cancel Then
                Return
            End If
            If resp = MsgBoxResult.Yes Then
                SaveWorkflow(False, False)
            End If
        End If
        mNodeClose = Nothing
        If bCloseAll = False Then
            If tvwsteps.Nodes.Count > 0 Then
                ' The node under the last mouse point is walked up to its top-most parent, so a
                ' click anywhere inside a workflow targets that workflow's root.
                mNodeClose = mtvwWrapper.GetTopMostParent(tvwsteps.GetNodeAt(mptMouse))
                If mNodeClose Is Nothing Then
                    ' With nothing under the mouse and two or more roots, the user must confirm
                    ' closing all of them, and mNodeClose stays Nothing. With exactly one root,
                    ' that root is the target.
                    If tvwsteps.Nodes.Count >= 2 Then
                        ' Are you sure you want to close ALL workflows?
                        resp = MsgBox(My.Resources.sWorkflowCloseAll, MsgBoxStyle.Critical +
                            MsgBoxStyle.OkCancel, My.Resources.sWorkflowCloseAllCaption)
                        If resp <> MsgBoxResult.Ok Then
                            Return
                        End If
                    Else
                        mNodeClose = tvwsteps.Nodes(0)
                        sCloseName = mNodeClose.Text
                    End If
                Else
                    sCloseName = mNodeClose.Text
                End If
            End If
        End If

        ' An empty name means every workflow is targeted: bCloseAll was True, the tree was empty,
        ' or the user confirmed closing all.
        OnClosingWorkflow(New CancelWorkflowEventArgs(sCloseName, False))
    End Sub

    ''' <summary>
    ''' Finishes the close that BeginCloseWorkflow prepared. A current file with a name is added to
    ''' the MRU list first. When mNodeClose is Nothing, all steps and the current workflow data are
    ''' cleared.
    ''' </summary>
    Protected Sub CompleteCloseWorkflow()
        Dim sCloseName As String = String.Empty
        If mCurrentWorkflow.FileName.Length > 0 Then
            AddToMRUList(mCurrentWorkflow.FileName)
        End If
        If mNodeClose Is Nothing Then
            ' close ALL
            ClearAllSteps() ' remove all TOC layers also
            mbIsDirty = False
            mCurrentWorkflow.Clear()
            OnCloseWorkflow(New WorkflowEventArgs(""))
        Else
            ClearCutNode()
            tvwsteps.BeginUpdate()
            Try
                sCloseName = mNodeClose.Text
                Dim pStep As StepInfo = DirectCast(mNodeClose.Tag, StepInfo)
                ' The roots of the linked steps are removed from the top-level collection along
                ' with the closed root.
                For Each oStep As StepInfo In pStep.LinkedSteps
                    tvwsteps.Nodes.Remove(oStep.TreeNode)
                Next

                tvwsteps.Nodes.Remove(mNodeClose)
                OnCloseWorkflow(New WorkflowEventArgs(sCloseName))
                ' After a single root is closed, the file name, save time and author are reset.
                ' The title and description are taken from the first remaining step, or blanked
                ' when the tree is now empty.
                mbIsDirty = False
                mCurrentWorkflow.FileName = ""
                mCurrentWorkflow.LastSaved = ""
                mCurrentWorkflow.Author = ""
                If tvwsteps.Nodes.Count > 0 Then
                    Dim pFirstStep As StepInfo = FindFirstWorkflowStep()
                    mCurrentWorkflow.Title = pFirstStep.Name
                    mCurrentWorkflow.Description = pFirstStep.Description
                Else
                    mCurrentWorkflow.Title = ""
                    mCurrentWorkflow.Description.Description = ""
                End If
            Catch ex0 As System.ObjectDisposedException
                LogException("Exception deleting node - already disposed:", ex0)
            Catch ex As Exception
                LogException("Unable to remove closed node:", ex)
                ' Node was not removed from the workflow!
                MsgBox(My.Resources.sWorkflowCloseError2, MsgBoxStyle.Exclamation, My.Resources.sWorkflowCloseErrorCaption2)
            End Try
            ' Cleared whatever happened above, so the next close starts without a target.
            mNodeClose = Nothing
            Try
                ' EndUpdate has its own Try so that a failure while restoring, focusing or
                ' refreshing the tree is ignored rather than raised to the caller.
                tvwsteps.EndUpdate()
                If tvwsteps.CanFocus Then
                    tvwsteps.Focus()
                End If
                tvwsteps.Refresh()
            Catch ex1 As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Serialises the selected node to XML, places it on the clipboard and records the node as
    ''' mNodeCut. The node stays in the tree until a paste removes it. mNodeCut is set even when the
    ''' XML is empty and nothing was copied.
    ''' </summary>
    Private Sub CutWorkflow()
        ClearCutNode()
        Dim cutxml As String = WriteWorkflowToString(tvwsteps.SelectedNode)
        If cutxml.Length > 0 Then Clipboard.SetDataObject(cutxml)
        mNodeCut = tvwsteps.SelectedNode
    End Sub

    ''' <summary>
    ''' Like CutWorkflow but leaves mNodeCut unset, so pasting afterwards keeps the source. bCopyAll
    ''' passes Nothing instead of a node, and otherwise the node under mptMouse is written.
    ''' </summary>
    Private Sub CopyWorkflow(bCopyAll As Boolean)
        If Mode <> enumTAMode.modeCustomize Then
            Return
        End If
        ClearCutNode()
        Dim copyxml As String
        If bCopyAll Then
            copyxml = WriteWorkflowToString(Nothing)
        Else
            copyxml = WriteWorkflowToString(tvwsteps.GetNodeAt(mptMouse))
        End If
        If copyxml.Length > 0 Then Clipboard.SetDataObject(copyxml)
    End Sub

    ''' <summary>
    ''' Inserts clipboard XML at the selected node (bUseSelectedNode) or at the node under the
    ''' mouse. ePaste selects one of three paths: a single step, a step with its children, or a step
    ''' parsed directly from root_task or task_step. Clipboard text without "&lt;?xml version" is
    ''' rejected with a message.
    ''' </summary>
    Private Sub PasteWorkflow(bPasteUnderNode As Boolean, ePaste As enumPasteSteps, bUseSelectedNode As Boolean)
        If Mode <> enumTAMode.modeCustomize Then
            Return
        End If
        If Clipboard.GetDataObject().GetDataPresent(GetType(String)) Then
            Dim sXML As String = CType(Clipboard.GetDataObject().GetData(GetType(String)), String)

            If sXML.IndexOf("<?xml version") = -1 Then
                Log("PasteWorkflow: data is String but is not xml")
                ' Steps cannot be copied from other applications. Only from within Task Assistant.
                MsgBox(My.Resources.sWorkflowPasteError,
                    MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, My.Resources.sWorkflowPasteErrorCaption)
            Else
                Dim pSelectedNode As TreeNode
                If bUseSelectedNode Then
                    pSelectedNode = tvwsteps.SelectedNode
                Else
                    pSelectedNode = tvwsteps.GetNodeAt(mptMouse)
                End If
                ' When pasting beside a target while a cut is pending, the paste is refused if the
                ' target lies inside the cut node, because removing the cut source would then also
                ' remove the pasted copy.
                If Not bPasteUnderNode And mNodeCut IsNot Nothing Then
                    If mtvwWrapper.NodeHasNodeAsParent(pSelectedNode, mNodeCut) Then
                        ' Cannot paste workflow into itself.
                        MsgBox(My.Resources.sNodePasteError,
                            MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, My.Resources.sNodePasteErrorCaption)
                        Return
                    End If
                End If
                ' ignore paste if there is a selected node and it is read only
                If pSelectedNode IsNot Nothing AndAlso (DirectCast(pSelectedNode.Tag, StepInfo)).ReadOnly Then
                    'Do nothing - node is read only
                Else
                    ' The caller's mbIgnoreSelect is saved so that the Finally block can restore
                    ' it on every exit, including the Return statements after declined prompts.
                    Dim bTempIgnoreSelect As Boolean
                    bTempIgnoreSelect = mbIgnoreSelect
                    Try
                        mbIgnoreSelect = True ' NOTE -MUST NOT force AddNewStep to update TOC
                        If ePaste = enumPasteSteps.enumPasteSingleStep Then
                            ReadWorkflowFromXML(pSelectedNode, Nothing, sXML, True)

                        ElseIf ePaste = enumPasteSteps.enumPasteStepAndChildren Then
                            Dim pChildStep As TreeNode = Nothing
                            ' A paste with no target node needs confirmation. No returns with the
                            ' tree unchanged and the cut still pending.
                            If pSelectedNode Is Nothing Then
                                ' Are you sure you want to paste the step and all children to the workflow?
                                If MsgBox(My.Resources.sNodePasteError3, MsgBoxStyle.Question +
                                    MsgBoxStyle.YesNo, My.Resources.sPasteStepCaption) = MsgBoxResult.No Then
                                    Return
                                End If
                            Else
                                ' we are pasting the selected node and the selected node's children
                                If Not pSelectedNode.Parent Is Nothing Then
                                    ' When the target is a child, its parent becomes the insertion
                                    ' point and the target is passed as pChildStep. A root target
                                    ' stays as the insertion parent.
                                    pChildStep = pSelectedNode
                                    pSelectedNode = pSelectedNode.Parent
                                End If
                            End If
                            ReadWorkflowFromXML(pSelectedNode, pChildStep, sXML, True)
                            ' With no target node, ReadWorkflowFromXML has added a wrapper root at
                            ' the end of the tree. Its first child is lifted to the top level with
                            ' its crop graphic and clip polygon cleared, and the wrapper is
                            ' removed. For example, with 2 roots the wrapper is Nodes(2), its
                            ' child is added as Nodes(3), and removing the wrapper leaves 3 roots
                            ' with the new workflow last.
                            If pSelectedNode Is Nothing Then
                                ' paste was into a new workflow - switch the first order of the workflows.
                                tvwsteps.Refresh()
                                Dim pRootNode As TreeNode = Nothing
                                Dim iRoot As Int32 = tvwsteps.Nodes.Count - 1
                                pRootNode = tvwsteps.Nodes(iRoot)

                                Dim pFirstStep As TreeNode = pRootNode.FirstNode
                                ' clear crop graphic and clip polygon info
                                DirectCast(pFirstStep.Tag, StepInfo).ClearArcGISProperties()
                                pRootNode.Nodes.Remove(pFirstStep)

                                tvwsteps.Nodes.Add(pFirstStep)

                                tvwsteps.Nodes.Remove(pRootNode)

                                ' now refresh the styles
                                RefreshNodeStyles(pFirstStep, False)
                            ElseIf pChildStep Is Nothing Then
                                ' Get the very last node of the selected
                                Dim pLast As TreeNode = pSelectedNode.LastNode
                                ' Moves the last child of the target to index 0. For example,
                                ' children A, B, C become C, A, B.
                                pSelectedNode.Nodes.Remove(pLast)

                                'Put pLast in the very top of sel.Nodes
                                pSelectedNode.Nodes.Insert(0, pLast)

                            End If
                        Else
                            ' The third path parses the XML directly. XmlResolver is set to
                            ' Nothing so that no external DTDs or entities are fetched during
                            ' LoadXml.
                            Dim oDoc As New Xml.XmlDocument()
                            oDoc.XmlResolver = Nothing
                            Try
                                oDoc.LoadXml(sXML)
                                ' root_task is tried before task_step, so XML containing both is
                                ' read from root_task.
                                Dim oRootTaskNode As Xml.XmlNode = oDoc.DocumentElement.SelectSingleNode("/root/root_task")
                                If oRootTaskNode Is Nothing Then
                                    oRootTaskNode = oDoc.DocumentElement.SelectSingleNode("/root/task_step")
                                End If
                                If Not oRootTaskNode Is Nothing Then
                                    Dim pStep As New StepInfo(oRootTaskNode)
                                    If pSelectedNode Is Nothing Then
                                        ' Are you sure you want to paste the step and all children to the workflow?
                                        If MsgBox(My.Resources.sNodePasteError3, MsgBoxStyle.Question +
                                            MsgBoxStyle.YesNo, My.Resources.sPasteStepCaption) = MsgBoxResult.No Then

                                            Return
                                        End If
                                        ' when you add a step to a new workflow you want to clear the
                                        ' clip polygon and crop graphic before adding it to the workflow
                                        pStep.ClearArcGISProperties()
                                    End If
                                    AddNewStep(pStep, pSelectedNode)
                                Else
                                    ' Thrown so that the outer Catch logs it, shows the paste
                                    ' error and drops the pending cut.
                                    Throw New InvalidOperationException("PasteWorkflow: clipboard xml has no root_task or task_step")
                                End If
                            Catch
                                Throw
                            Finally
                                oDoc = Nothing
                            End Try
                        End If
                    Catch ex As Exception
                        ' On any failure the pending cut is cleared and the method returns before
                        ' the source is removed, so a failed move leaves the original node in
                        ' place and the dirty flag unchanged.
                        LogException("PasteWorkflow: ", ex)
                        ' An error has occurred pasting from clipboard. Steps that are being pasted must be contained in a workflow.
                        MsgBox(My.Resources.sWorkflowPasteError2,
                            MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, My.Resources.sWorkflowPasteErrorCaption)
                        ClearCutNode()
                        Return
                    Finally

                        mbIgnoreSelect = bTempIgnoreSelect
                    End Try

                    ' A successful paste completes a cut by removing the source node from its
                    ' parent's collection, or from the top-level collection when the source is a
                    ' root.
                    If mNodeCut IsNot Nothing Then
                        ' remove the cut node
                        Try
                            If mNodeCut.Parent IsNot Nothing Then
                                mNodeCut.Parent.Nodes.Remove(mNodeCut)
                            Else
                                tvwsteps.Nodes.Remove(mNodeCut)
                            End If
                        Catch ex As Exception
                            LogException("PasteWorkflow: Error removing cut node:", ex)
                            ' "The previous version of this node could not be removed!"
                            MsgBox(My.Resources.sNodePasteError2,
                                MsgBoxStyle.Exclamation, My.Resources.sNodePasteErrorCaption2)
                        End Try
                        ClearCutNode()

                    End If
                    If Not pSelectedNode Is Nothing Then
                        pSelectedNode.Expand()
                    End If
                    ' Set only on the success path, after the insertion and any removal of the cut
                    ' source.
                    mbIsDirty = True
                    tvwsteps.Refresh()

                End If

            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Enables the four paste commands exactly when the monitor reports that the clipboard data is
    ''' usable.
    ''' </summary>
    Private Sub mClipboardMonitor_ClipboardChanged(sender As Object,
        e As ClipboardChangedEventArgs) Handles mClipboardMonitor.ClipboardChanged
        mnuPasteStep.Enabled = e.DataOk
        mnuPasteStepChildren.Enabled = e.DataOk
        tbtnPasteStep.Enabled = e.DataOk
        mnuPasteWorkflow.Enabled = e.DataOk
    End Sub

#Region "LoadWorkflows"

    Public Function AutoLoadWorkflows(sMXDNameToCheck As String, bPrompt As Boolean) As Boolean
        Log("AutoLoadWorkflows : '" & sMXDNameToCheck & "', Prompt: '" & CStr(bPrompt) & "'")
        ' lazy initialization of config file info requires that the InitControl
        ' subroutine be called here in case AutoLoadWorkflows is invoked before the
        ' control is actually added to the form.
        InitControl()
        ' Once the config allows autoloading, mbAutoLoadWorkflows stays True and the config is not
        ' read again. While it is False, every call reads the config again and returns False if
        ' autoloading is still off.
        If mbAutoLoadWorkflows = False Then
            mbAutoLoadWorkflows = TAConfig.Instance.AutoLoadWorkflows
            If mbAutoLoadWorkflows = False Then
                If bPrompt Then
                    ' Unable to autoload workflows because autoloading workflows is turned off in the configuration file. To resolve this issue, change the configuration file and restart the application.
                    MsgBox(String.Format(My.Resources.sWorkflowAutoloadMsg, sMXDNameToCheck),
                        MsgBoxStyle.Exclamation, My.Resources.sWorkflowAutoloadCaption)
                End If
                Return False
            End If
        End If

        ' Only the base name is used as the association key. For example, "C:\maps\City.mxd"
        ' becomes "City.mxd", and "Parcels" becomes "Parcels.mxd".
        Dim sMXDFile As String = sMXDNameToCheck
        sMXDFile = Path.GetFileNameWithoutExtension(sMXDFile)
        sMXDFile = String.Concat(sMXDFile, ".mxd")
        ' determine which workflows are associated with this mxd
        Dim sWorkflowList As String = ""
        ' The associated value is a comma-separated list of workflow file paths, which
        ' LoadWorkflowFiles splits.
        Dim pHash As Hashtable = mpAllUserProfile.MxdAssociations()
        If pHash.ContainsKey(sMXDFile) Then
            sWorkflowList = pHash.Item(sMXDFile).ToString()
        End If
        pHash = Nothing
        Dim bLoadFiles As Boolean
        If sWorkflowList.Length = 0 Then
            Log("AutoLoadWorkflows: No workflows found for '" & sMXDNameToCheck & "'")
            If bPrompt Then
                ' No workflows associated to this mxd. 
                ' Please check the spelling of the mxd and the workflow in the task assistant configuration file.
                MsgBox(String.Format(My.Resources.sWorkflowAutoloadNoneFound, sMXDNameToCheck) + vbCrLf + vbCrLf +
                    String.Format(My.Resources.sWorkflowAutoloadCheckConfig, sMXDNameToCheck),
                    MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, String.Format(My.Resources.sWorkflowAutoloadNoneFoundCaption, sMXDNameToCheck))
            End If
            bLoadFiles = False
        Else
            bLoadFiles = LoadWorkflowFiles(sWorkflowList, sMXDNameToCheck, bPrompt)
        End If
        Dim bLoadProfiles As Boolean
        ' User-profile workflows are loaded even when the file list was empty or failed. The
        ' result is True if either source loaded something.
        bLoadProfiles = LoadUserProfileWorkflows(sMXDNameToCheck, bPrompt)
        Return bLoadFiles Or bLoadProfiles
    End Function

    ''' <summary>
    ''' Splits the list on commas, trims each entry, opens every path that exists and collects the
    ''' missing ones into a comma-separated message. For example, "a.xml, gone.xml" opens a.xml,
    ''' reports "gone.xml" and returns True. The return value only shows that some file existed, not
    ''' that OpenWorkflow succeeded.
    ''' </summary>
    Private Function LoadWorkflowFiles(sWorkflowList As String, sMXDNameToCheck As String, bPrompt As Boolean) As Boolean
        Dim k As Int32
        Log("LoadWorkflowFiles : " + sWorkflowList)
        Dim aWorkflowList() As String = Split(sWorkflowList, ",")
        Dim sWorkflowNotFound As String = ""
        Dim sDelim As String = ""
        Dim bLoadedOK As Boolean = False
        For k = 0 To aWorkflowList.Length - 1
            If System.IO.File.Exists(aWorkflowList(k).Trim) = True Then
                Log("LoadWorkflowFiles : OpenWorkflow[" + CStr(k) + "]: " + aWorkflowList(k).Trim)
                OpenWorkflow(aWorkflowList(k).Trim)
                bLoadedOK = True
            Else
                sWorkflowNotFound = sWorkflowNotFound & sDelim & aWorkflowList(k).Trim
                sDelim = ","
            End If
        Next

        If sWorkflowNotFound.Length > 0 Then
            ' 1 or more workflows not found"
            Dim msg As String = "LoadWorkflowFiles: Warning. MXD: '" & sMXDNameToCheck & "'. The following workflows were not found: '" & sWorkflowNotFound & "'"
            Log(msg)
            If bPrompt Then
                MsgBox(String.Format(My.Resources.sWorkflowAutoloadNotFound, sMXDNameToCheck) + vbCrLf + vbCrLf +
                                         sWorkflowNotFound + vbCrLf + vbCrLf + My.Resources.sWorkflowNotLoaded,
                                         MsgBoxStyle.Exclamation, My.Resources.sWorkflowAutoloadNotFoundCaption)
            End If
        End If
        Return bLoadedOK
    End Function

#End Region
    ''' <summary>
    ''' An empty name opens a file dialog. Cancelling returns without changes, and a chosen file
    ''' stores its folder as LastUsedWorkflowPath. The file is then read into the tree.
    ''' </summary>
    Public Sub OpenWorkflow(sWorkflowFileName As String)
        Log("OpenWorkflow " + sWorkflowFileName)
        Dim pCommon As New CommonDlgSupport
        If sWorkflowFileName.Length = 0 Then
            pCommon.InitialFolder = TaskAssistantControlGlobal.LastUsedWorkflowPath
            ' Open Workflow
            sWorkflowFileName = CommonDlgSupport.OpenFile(
                                ParentForm,
                                My.Resources.sWorkflowOpenCaption,
                                CommonDlgSupport.XMLFILEFILTER)
            RefreshControlForArcmap()
            If sWorkflowFileName Is Nothing OrElse sWorkflowFileName.Length = 0 Then
                Return
            Else
                ' Update setting
                TaskAssistantControlGlobal.LastUsedWorkflowPath = FileName.GetPathFromFile(sWorkflowFileName, False)
            End If
        End If
        ' The dirty flag from before the load is put back afterwards, so opening a file neither
        ' marks the tree dirty nor hides unsaved edits made earlier. Both branches below assign
        ' bNewDirtyValue.
        Dim bNewDirtyValue As Boolean = mbIsDirty
        ClearCutNode()

        ' The Integer length converts to Boolean, so any non-zero length counts as True.
        If sWorkflowFileName.Length Then
            Dim bTempIgnoreEvents As Boolean
            bTempIgnoreEvents = mbIgnoreEvents
            Try
                ' Events are forced on during the read so that handlers see the loaded steps. The
                ' caller's setting is restored in Finally.
                mbIgnoreEvents = False
                ReadWorkflowFromFile(sWorkflowFileName, True)
                If bNewDirtyValue Then
                    mbIsDirty = bNewDirtyValue
                Else
                    mbIsDirty = False
                End If
            Finally
                mbIgnoreEvents = bTempIgnoreEvents
                ' After the load, the selection event is raised once for the selected step, with
                ' mbIgnoreSelect held True around the call.
                If Not tvwsteps.SelectedNode Is Nothing Then
                    mbIgnoreSelect = True
                    OnAfterStepSelected(New StepEventArgs(DirectCast(tvwsteps.SelectedNode.Tag, StepInfo)))
                    mbIgnoreSelect = False
                End If
                Log("OpenWorkflow " + sWorkflowFileName + " finished")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reads a workflow file and returns the result of converting its XML with one of two XSLT
    ''' files under the install data path: the checkbox variant when bShowCheckboxes is True. An
    ''' empty name, or a file that does not exist, returns an empty string, and the missing file
    ''' also shows a message. Read or conversion errors reach the caller after the finish is logged.
    ''' </summary>
    Public Function TransformWorkflow(sWorkflowFileName As String, bShowCheckboxes As Boolean) As String
        Log("TransformWorkflow " + sWorkflowFileName)

        If sWorkflowFileName.Length = 0 Then
            Return ""
        Else
            'check for file on disk
            If Not File.Exists(sWorkflowFileName) Then
                ' %1 does not exist.
                MsgBox(String.Format(My.Resources.sWorkflowReadError, sWorkflowFileName),
                        MsgBoxStyle.Exclamation, My.Resources.sWorkflowReadErrorCaption)
                Return ""
            Else
                Try
                    Dim sWorkflowXML As String = mWorkflowReader.ReadWorkflowFile(sWorkflowFileName)
                    Dim sXSLtFileLocation As String = ""
                    If bShowCheckboxes Then
                        sXSLtFileLocation = TAConfig.Instance.InstallDataPath & "Resources\xslt\TAM_Print_Checkboxes.xsl"
                    Else
                        sXSLtFileLocation = TAConfig.Instance.InstallDataPath & "Resources\xslt\TAM_Print.xsl"
                    End If
                    Return mWorkflowReader.ConvertWorkflowXML(sWorkflowXML, sXSLtFileLocation)
                Finally
                    Log("TransformWorkflow " + sWorkflowFileName + " finished")
                End Try
            End If
        End If
    End Function

    ''' <summary>
    ''' Loads a workflow from an XML string as a new top-level workflow, with no target or child
    ''' node. Unlike OpenWorkflow it leaves mbIsDirty and the pending cut untouched. An empty string
    ''' does nothing.
    ''' </summary>
    Public Sub OpenWorkflowXML(sWorkflowXML As String)
        If sWorkflowXML.Length Then
            Dim bTempIgnoreEvents As Boolean
            bTempIgnoreEvents = mbIgnoreEvents
            Try
                mbIgnoreEvents = False
                ' False is passed as the last argument here, whereas the file and paste paths pass
                ' True.
                ReadWorkflowFromXML(Nothing, Nothing, sWorkflowXML, False)

            Finally

                mbIgnoreEvents = bTempIgnoreEvents
                If Not tvwsteps.SelectedNode Is Nothing Then
                    mbIgnoreSelect = True
                    OnAfterStepSelected(New StepEventArgs(DirectCast(tvwsteps.SelectedNode.Tag, StepInfo)))
                    mbIgnoreSelect = False
                End If
            End Try
        End If
    End Sub

End Class
