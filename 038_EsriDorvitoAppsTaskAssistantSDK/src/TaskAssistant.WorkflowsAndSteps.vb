' Loads workflows into the step tree from a workflow file or an XML string, saves them back to a
' file together with a matching style file, and adds, inserts and renames step nodes. Loading from
' a file first checks the style file stored beside the workflow and, in customize mode, may ask
' whether styles should be overwritten; then the workflow reader fills the tree with logging
' switched off. After either kind of load, outside view-only mode a read-only warning step is
' inserted when the new steps contain unsupported elements. Every tree change goes through
' AddStep, which links each TreeNode and its StepInfo in both directions, styles the node and
' raises the new-step event.
Option Strict On
Option Explicit On

Imports Esri.Dorvito.Common
Imports Esri.Dorvito.Common.ConfigFile
Imports Esri.Dorvito.Common.XML
Imports Esri.Dorvito.Apps.TaskAssistantSDK.StepInfo
Imports System.IO
Imports System.Windows.Forms
Imports System.Windows.Forms.TreeNodeCollection
Imports System.ComponentModel
Imports Esri.Dorvito.Common.IO
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Common.Logging


Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common

Partial Public Class TaskAssistant
    Inherits Esri.Dorvito.Windows.Controls.BaseControl

#Region "Load Workflow"

    ''' <summary>Reads/loads workflow from a TAM file.</summary>
    Private Sub ReadWorkflowFromFile(ByVal sFile As String, ByVal bAppend As Boolean)
        ' A missing file is reported and dropped from the recently used list, and nothing else
        ' changes.
        Log("ReadWorkflowFromFile - Begin")

        If Not File.Exists(sFile) Then
            MsgBox(String.Format(My.Resources.Resources.sWorkflowReadError, sFile), MsgBoxStyle.Exclamation, My.Resources.Resources.sWorkflowReadErrorCaption)
            RemoveFromMRUList(sFile)
            Return
        End If

        ' save old workflow name before loading new
        Dim sAppendFromWorkflowName As String = mWorkflowReader.ReadFirstNode(sFile)

        ' check if the workflow has a corresponding style file
        ' -- ask the user to overwrite (in customize and view only mode) if loaded style has different properties than the current style
        Log("ReadWorkflowFromFile - checking for style file")
        Dim bHasDifferentStyleProperty As Boolean = False
        ' The style file sits next to the workflow with the same base name and the style
        ' extension, so a workflow "C:\w\flow.xml" is paired with "C:\w\flow." followed by that
        ' extension.
        Dim sStyleFile As String = Path.GetDirectoryName(sFile) & "\" & Path.GetFileNameWithoutExtension(sFile) & "." & StyleManager.TaskManagerStyleExt
        ' Overwriting stays the default outside customize mode; only the customize branch below,
        ' or the dialog, can turn it off.
        Dim bOverwriteStyles As Boolean = True
        Dim bStyleFilePresent As Boolean = File.Exists(sStyleFile)

        If bStyleFilePresent Then
            ' state: style file found, now check if styles have changed:

            Try
                ' Styles are compared only in customize mode, only while the stored action is
                ' ProcessSeparately, and only when the user has not saved the "OverwriteStyles"
                ' parameter; only the parameter's presence is checked, not its value.
                If Mode = enumTAMode.modeCustomize Then
                    If mStyleFileActionOnOpenWorkflow = enumStyleFileReadAction.ProcessSeparately Then
                        If Not mpCurrentUserProfile.UserParams(False).HasParameter("OverwriteStyles") Then
                            Dim lStyles As IList = ReadWriteStepInfoStyle.ReadStylesFromFile(sStyleFile)
                            If Not lStyles Is Nothing Then
                                If lStyles.Count > 0 Then
                                    Dim tStyle As StepInfoStyle
                                    For Each nStyle As StepInfoStyle In lStyles
                                        ' Only styles whose names already exist in the current
                                        ' style manager can differ; styles new to this session
                                        ' never set the flag.
                                        tStyle = mStyleManager.FindStyle(nStyle.Name)
                                        If Not tStyle Is Nothing Then
                                            If Not tStyle.IsIdentical(nStyle) Then
                                                bHasDifferentStyleProperty = True
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Else
                        ' With a stored action, only OverwriteAll overwrites; any other value
                        ' makes the style read add new styles and keep existing ones.
                        bOverwriteStyles = (mStyleFileActionOnOpenWorkflow = enumStyleFileReadAction.OverwriteAll)
                    End If
                End If
            Catch ex As Exception
                ' something went wrong reading or checking the style file, just ignore it
            End Try

            If bHasDifferentStyleProperty Then
                ' ask user, if all styles should be overwritten
                Dim frmOverwriteStyle As New frmOverwriteStyles
                frmOverwriteStyle.LoadStylesLabel = String.Format(My.Resources.Resources.sLoadStylesWorkflow, sAppendFromWorkflowName)
                ' Cancelling the dialog stops the whole load before the tree or the styles are
                ' touched.
                If frmOverwriteStyle.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
                    frmOverwriteStyle.Dispose()
                    Return
                End If

                bOverwriteStyles = frmOverwriteStyle.OverwriteAllStyles

                If frmOverwriteStyle.DoNotShowDialogAgain Then
                    ' Storing this parameter makes the check at the top of this method skip the
                    ' comparison, and so the dialog, on every later load.
                    mpCurrentUserProfile.UserParams(False).RawParameters.Add("OverwriteStyles", True)
                    mpCurrentUserProfile.WriteParams()
                End If

                ' Applying the answer to all stores it as the action, so later loads in this
                ' session go straight to the branch that sets the overwrite flag without
                ' comparing.
                If frmOverwriteStyle.ApplyToAll Then
                    If bOverwriteStyles Then
                        mStyleFileActionOnOpenWorkflow = enumStyleFileReadAction.OverwriteAll
                    Else
                        mStyleFileActionOnOpenWorkflow = enumStyleFileReadAction.AddNew
                    End If
                End If
                frmOverwriteStyle.Dispose()
            End If
        End If

        Me.Focus()

        ' LogEvents is turned off while the reader builds the tree and must be restored
        ' afterwards, even on failure.
        Dim bSaveLogEvents As Boolean = LogEvents
        ' When appending, this holds the last top-level node that existed before loading, so the
        ' first appended node can be found after it later.
        Dim pNewNode As TreeNode = Nothing

        Try
            Me.Cursor = Cursors.WaitCursor
            ' BeginUpdate is paired with EndUpdate in the outer Finally, so the tree repaints even
            ' when loading fails.
            tvwsteps.BeginUpdate()
            Try
                If bStyleFilePresent Then
                    Log("ReadWorkflowFromFile - reading style file")
                    ' Styles are read before the workflow so that new nodes can pick them up; in
                    ' customize mode the merged list is then saved as the user's custom styles.
                    mStyleManager.ReadStyleFile(sStyleFile, bOverwriteStyles, False)
                    If Mode = enumTAMode.modeCustomize Then
                        ReadWriteStepInfoStyle.SaveCustomStylesToFile(DirectCast(mStyleManager.StepInfoStyles, StepInfoStyleList))
                    End If
                    mStyleManager.ResetSessionStyleLists()
                    Log("ReadWorkflowFromFile - reading style file finished")
                End If

                ' if workflow, not style, was loaded before, then refresh styles of its nodes in case custom style changed
                If tvwsteps.Nodes.Count > 0 Then
                    ' Existing nodes are restyled only when appending, because a non-append load
                    ' replaces them anyway.
                    If bAppend Then
                        pNewNode = tvwsteps.Nodes(tvwsteps.Nodes.Count - 1)
                        ' reload styles for existing nodes
                        Dim pNode As TreeNode = Nothing
                        For Each pNode In tvwsteps.Nodes
                            Me.RefreshNodeStyles(pNode, True)
                        Next
                    End If
                End If

                'reading and converting
                Log("ReadWorkflowFromFile - now reading loading xml")
                ' If the reader throws, the end event and the recently used entry are skipped and
                ' control goes to the handlers below.
                OnBeginLoadWorkflowFile(New WorkflowEventArgs(sFile, bAppend))
                LogEvents = False
                Try
                    mWorkflowReader.LoadWorkflowFile(sFile, bAppend)
                Finally
                    LogEvents = bSaveLogEvents
                End Try
                OnEndLoadWorkflowFile(New WorkflowEventArgs(sFile, bAppend))
                Log("ReadWorkflowFromFile - reading and loading xml finished")

                AddToMRUList(sFile)
            Catch e As ApplicationException
                MsgBox(My.Resources.Resources.sWorkflowLoadError & " " & e.Message, MsgBoxStyle.Exclamation, String.Format(My.Resources.Resources.sWorkflowLoadErrorCaption, sFile))
                RemoveFromMRUList(sFile)
                Cursor = Cursors.Default
            Catch e As Exception
                MsgBox(String.Format(My.Resources.Resources.sWorkflowLoadError2, sFile), MsgBoxStyle.Exclamation, String.Format(My.Resources.Resources.sWorkflowLoadErrorCaption, sFile))
                RemoveFromMRUList(sFile)
                Cursor = Cursors.Default
            End Try


            ' check for unsupported workflow elements
            ' Not able to read these elements into the standard XML object properly.
            ' Add a special "uneditable" step that notifies the user of this
            If Mode <> enumTAMode.modeViewOnly Then

                ' Outside view-only mode the unsupported-element check looks at one top-level
                ' workflow: the first node for a fresh load, or the first appended node when
                ' appending.
                Dim pStartStep As StepInfo = Nothing  '---step directly before unsupported step (nothing if first step)
                Dim nStartNode As Integer = 0         '---index of unsupported step
                If pNewNode Is Nothing Then
                    ' starting new workflow, consider only first node, assume unsupported elements are at the beginning

                    If tvwsteps.Nodes.Count > 0 Then
                        pStartStep = DirectCast(tvwsteps.Nodes(0).Tag, StepInfo)
                    End If
                Else
                    ' Example: with two existing top-level nodes, pNewNode is at index 1, so the
                    ' first appended workflow is at index 2 and nStartNode becomes 2; when nothing
                    ' was appended, pStartStep stays Nothing and no check runs.
                    Dim nStartNodeIndex As Integer = tvwsteps.Nodes.IndexOf(pNewNode)
                    Try
                        If tvwsteps.Nodes.Count > nStartNodeIndex + 1 Then
                            pStartStep = DirectCast(tvwsteps.Nodes(nStartNodeIndex + 1).Tag, StepInfo)
                            nStartNode = nStartNodeIndex + 1
                        End If
                    Catch ex As Exception
                        pStartStep = Nothing
                    End Try
                End If
                ' The warning step is read-only, uses the warning style and carries mode-specific
                ' text for designers or for users.
                If Not pStartStep Is Nothing AndAlso ContainsUnsupportedWorkflowElements(pStartStep) Then
                    ' add custom step at the beginning, indicating any unsupported element in the workflow
                    Dim MyStep As New StepInfo(My.Resources.Resources.sWorkflowUnsupportedElementsExist)
                    MyStep.NodeStyle = StepConfiguration.Instance.StyleManager.WarningStyle
                    If Mode = enumTAMode.modeCustomize Then
                        MyStep.Description.Description = My.Resources.Resources.sWorkflowUnsupportedElements & vbNewLine & vbNewLine & My.Resources.Resources.sWorkflowUnsupportedElementsDesigner
                    Else
                        MyStep.Description.Description = My.Resources.Resources.sWorkflowUnsupportedElements & vbNewLine & vbNewLine & My.Resources.Resources.sWorkflowUnsupportedElementsUser
                    End If
                    MyStep.ReadOnly = True
                    If Not pStartStep Is Nothing Then
                        ' The warning step and the checked workflow are linked in both directions.
                        MyStep.AddLinkedStep(pStartStep)
                        pStartStep.AddLinkedStep(MyStep)
                    End If
                    ' With no parent node, the warning step becomes a top-level node placed
                    ' directly before the workflow it describes.
                    AddStep(MyStep, Nothing, nStartNode)

                    ' expand unsupported elements for authoring mode
                    If Mode = enumTAMode.modeCustomize Then
                        ' In customize mode each affected step also gets child steps listing its
                        ' unsupported elements, so the designer can see them.
                        ExpandUnsupportedWorkflowElements()
                    End If
                End If
            End If

        Finally

            ' expand view, select last node
            If tvwsteps.GetNodeCount(False) > 0 Then
                Dim pNode As TreeNode = Nothing
                ' Make sure all nodes are expanded if in ViewOnly mode
                If Mode = enumTAMode.modeViewOnly Then
                    ' In view-only mode the tree is fully expanded and scrolled to its first node.
                    tvwsteps.ExpandAll()
                    pNode = tvwsteps.Nodes(0)
                Else
                    ' The loop body is empty on purpose: the For Each leaves pNode on the last
                    ' top-level node, which is then scrolled into view.
                    For Each pNode In tvwsteps.Nodes
                    Next
                End If

                If Not pNode Is Nothing Then
                    pNode.EnsureVisible()
                End If
            End If

            Me.tvwsteps.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try

        ' force a selected node
        Dim bSave As Boolean = mbIgnoreEvents
        Try
            ' Events are suppressed while the tree is refreshed and focused so these calls do not
            ' trigger selection handling; any error here is ignored and the previous flag value is
            ' always restored.
            mbIgnoreEvents = True
            Me.tvwsteps.Refresh()
            Me.tvwsteps.Focus()
        Catch
        Finally
            mbIgnoreEvents = bSave
        End Try
    End Sub

    ''' <summary>
    ''' Inserts workflow XML at the given start and sibling nodes instead of reading a file, with no
    ''' style file, no prompts and no recently used list, and marks the workflow as modified.
    ''' </summary>
    Private Sub ReadWorkflowFromXML(ByVal tNodeStart As TreeNode, ByVal tNodeSibling As TreeNode, ByVal sWorkflowXML As String, ByVal bAppend As Boolean)
        ' Any pending cut node is cleared before the tree is rebuilt.
        ClearCutNode()
        Try
            Me.Cursor = Cursors.WaitCursor
            tvwsteps.BeginUpdate()

            Dim bSaveLogEvents As Boolean = LogEvents
            Dim pNewNode As TreeNode = Nothing

            Try
                If tvwsteps.Nodes.Count > 0 Then
                    If bAppend Then
                        pNewNode = tvwsteps.Nodes(tvwsteps.Nodes.Count - 1)
                    End If
                End If

                OnBeginLoadWorkflowXML(New WorkflowXMLEventArgs(sWorkflowXML, bAppend))
                LogEvents = False
                Try
                    ' Errors are reported in a message with a fixed caption and do not reach the
                    ' caller.
                    mWorkflowReader.LoadWorkflowXML(tNodeStart, tNodeSibling, sWorkflowXML, bAppend)
                Finally
                    LogEvents = bSaveLogEvents
                End Try
                OnEndLoadWorkflowXML(New WorkflowXMLEventArgs(sWorkflowXML, bAppend))
            Catch e As ApplicationException
                MsgBox(My.Resources.Resources.sWorkflowLoadError & e.Message, MsgBoxStyle.Exclamation, My.Resources.Resources.sWorkflowLoadErrorCaption2)
            Catch e As Exception
                MsgBox(My.Resources.Resources.sWorkflowLoadError3, MsgBoxStyle.Exclamation, My.Resources.Resources.sWorkflowLoadErrorCaption2)
            End Try


            ' check for unsupported workflow elements
            ' Not able to read these elements into the standard XML object properly.
            ' Add a special "uneditable" step that notifies the user of this
            If Mode <> enumTAMode.modeViewOnly Then

                ' The step to check is chosen as in the file load: the first top-level node, or
                ' the node after the last one that existed before appending.
                Dim pStartStep As StepInfo = Nothing   '---step directly before unsupported step
                If pNewNode Is Nothing Then
                    ' starting new workflow, consider only first node, assume unsupported elements are at the beginning
                    If tvwsteps.Nodes.Count > 0 Then
                        pStartStep = DirectCast(tvwsteps.Nodes(0).Tag, StepInfo)
                    End If
                Else
                    Dim nStartNodeIndex As Integer = tvwsteps.Nodes.IndexOf(pNewNode)
                    Try
                        ' There is no bounds check here: when nothing follows pNewNode, the index
                        ' is out of range, the exception is caught and no check runs.
                        pStartStep = DirectCast(tvwsteps.Nodes(nStartNodeIndex + 1).Tag, StepInfo)
                    Catch ex As Exception
                        pStartStep = Nothing
                    End Try
                End If
                If Not pStartStep Is Nothing AndAlso ContainsUnsupportedWorkflowElements(pStartStep) Then
                    ' add custom step at the beginning, indicating any unsupported element in the workflow
                    Dim MyStep As New StepInfo(My.Resources.Resources.sWorkflowUnsupportedElementsExist)
                    MyStep.NodeStyle = StepConfiguration.Instance.StyleManager.WarningStyle
                    If Mode = enumTAMode.modeCustomize Then
                        MyStep.Description.Description = My.Resources.Resources.sWorkflowUnsupportedElements & vbNewLine & vbNewLine & My.Resources.Resources.sWorkflowUnsupportedElementsDesigner
                    Else
                        MyStep.Description.Description = My.Resources.Resources.sWorkflowUnsupportedElements & vbNewLine & vbNewLine & My.Resources.Resources.sWorkflowUnsupportedElementsUser
                    End If
                    MyStep.ReadOnly = True
                    If Not pStartStep Is Nothing Then
                        MyStep.AddLinkedStep(pStartStep)
                        pStartStep.AddLinkedStep(MyStep)
                    End If
                    ' Index 0 puts the warning step at the very top of the tree, even when the
                    ' checked workflow was appended lower down.
                    AddStep(MyStep, Nothing, 0)

                    ' expand unsupported elements for authoring mode
                    If Mode = enumTAMode.modeCustomize Then
                        ExpandUnsupportedWorkflowElements()
                    End If
                End If
            End If

        Finally

            ' expand view, select last node
            If tvwsteps.GetNodeCount(False) > 0 Then
                Dim pNode As TreeNode = Nothing
                ' Make sure all nodes are expanded if in ViewOnly mode
                If Mode = enumTAMode.modeViewOnly Then
                    tvwsteps.ExpandAll()
                    pNode = tvwsteps.Nodes(0)
                Else
                    For Each pNode In tvwsteps.Nodes
                    Next
                End If

                If Not pNode Is Nothing Then
                    pNode.EnsureVisible()
                End If
            End If

            Me.tvwsteps.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try

        ' force a selected node
        Dim bSave As Boolean = mbIgnoreEvents
        Try
            mbIgnoreEvents = True
            Me.tvwsteps.Refresh()
            Me.tvwsteps.Focus()
        Catch
        Finally
            mbIgnoreEvents = bSave
        End Try

        ' This runs whenever the method finishes, whatever the outcome of the load above.
        mbIsDirty = True
    End Sub

    Private Function ContainsUnsupportedWorkflowElements(ByVal ipStartStep As StepInfo) As Boolean
        ' Returns True if any step reached from the start step reports unsupported elements; the
        ' loop visits every step and does not stop at the first match.
        Dim bContainsUnsupportedWorkflowElements As Boolean = False
        Dim pSteps As ICollection = Me.Steps(ipStartStep)
        Dim bUsingClassicSnapping As Boolean = False
        ' Without a host, steps are judged as if edit templates are in use and classic snapping is
        ' not.
        Dim bUsingEditTemplates As Boolean = True

        If Not mHost Is Nothing Then
            bUsingClassicSnapping = mHost.UsingClassicSnapping
            bUsingEditTemplates = mHost.UsingEditTemplates
        End If

        For Each MyStepInfo As StepInfo In pSteps
            If MyStepInfo.ContainsUnsupportedElements(bUsingEditTemplates, bUsingClassicSnapping) Then
                bContainsUnsupportedWorkflowElements = True
            End If
        Next

        Return bContainsUnsupportedWorkflowElements
    End Function

    ''' <summary>Adds nodes for unsupported workflow element</summary>
    Private Sub ExpandUnsupportedWorkflowElements()
        ' For every step with unsupported elements, the step is restyled with the warning style
        ' and each element name becomes a child step, after which the step's list is cleared.
        Dim tNodes As ICollection = Me.Steps
        Dim Style As StepInfoStyle
        Dim LinkToNode As TreeNode
        Dim sUnsupportedElement As String
        Dim bUsingEditTemplates As Boolean = True

        If Not mHost Is Nothing Then
            bUsingEditTemplates = mHost.UsingEditTemplates
        End If

        For Each MyStep As StepInfo In tNodes
            If MyStep.ContainsUnsupportedElements() Then

                Dim sbUnsupportedElements As Specialized.StringCollection = MyStep.UnsupportedElements
                ' The original style and node are captured before the warning style replaces the
                ' style, so the new child steps keep the step's former look.
                Style = MyStep.NodeStyle
                LinkToNode = MyStep.TreeNode

                MyStep.NodeStyle = StepConfiguration.Instance.StyleManager.WarningStyle
                RefreshNodeStyles(MyStep.TreeNode, False)

                For Each sUnsupportedElement In sbUnsupportedElements
                    Dim MyNewStep As New StepInfo(sUnsupportedElement)
                    If Not Style Is Nothing Then
                        MyNewStep.NodeStyle = Style
                    End If
                    ' Child steps are appended at the end under the affected step.
                    Me.AddStep(MyNewStep, LinkToNode)
                Next
                ' Clearing the list stops a later call from adding the same child steps again.
                MyStep.ClearUnsupportedElements(bUsingEditTemplates)
            End If
        Next
    End Sub

    Public Function IsTAMWorkflowFile(ByVal sFileName As String) As Boolean
        ' The check is delegated to the workflow reader.
        Return mWorkflowReader.IsTAMWorkflowFile(sFileName)
    End Function

    ''' <summary>Saves current workflow to a TAM file.</summary>
    Public Sub SaveWorkflow(ByVal bForceSaveAs As Boolean, ByVal bShowConfirmation As Boolean)
        ' Saving only works in customize mode and only when the tree has at least one node.
        If Mode <> enumTAMode.modeCustomize Then
            Exit Sub
        End If

        If tvwsteps.Nodes.Count = 0 Then
            MsgBox(My.Resources.Resources.sWorkflowSaveError, MsgBoxStyle.Information, My.Resources.Resources.sWorkflowSaveCaption2)
            Exit Sub
        End If

        Dim bWorkflowHasFile As Boolean
        bWorkflowHasFile = (mCurrentWorkflow.FileName.Length > 0)

        Dim Files As CommonDlgSupport
        Dim sFile As String
        ' A file dialog is shown when Save As is forced or the workflow has never been saved;
        ' otherwise the current file is overwritten.
        If bForceSaveAs Or Not bWorkflowHasFile Then
            Files = New CommonDlgSupport
            Files.InitialFolder = TaskAssistantControlGlobal.LastUsedWorkflowPath
            sFile = CommonDlgSupport.SaveFileAs(Me.ParentForm, My.Resources.Resources.sWorkflowSaveAs, CommonDlgSupport.XMLFILEFILTER)
            RefreshControlForArcmap()
            Log("SaveWorkflow: User picked '" & sFile & "'")
            TaskAssistantControlGlobal.LastUsedWorkflowPath = FileName.GetPathFromFile(sFile, False)
        Else
            sFile = mCurrentWorkflow.FileName
        End If

        ' An empty name means the dialog was cancelled, so nothing is written.
        If sFile.Length = 0 Then
            ' user cancelled out of file dialog
            Exit Sub
        End If
        ClearCutNode()
        Log("Writing workflow to '" & sFile & "'...")

        ' Writing with messages enabled means errors are shown to the user and reported as False
        ' here, so the dirty flag and the confirmation depend only on that result.
        Dim bResult As Boolean = Me.WriteWorkflowToFile(sFile, False, True)
        If bResult Then
            mbIsDirty = False
        End If

        If bShowConfirmation Then
            If bResult Then
                MsgBox(String.Format(My.Resources.Resources.sWorkflowSavedMsg, sFile), MsgBoxStyle.Information, My.Resources.Resources.sWorkflowSavedCaption)
            End If
        End If
    End Sub

    ''' <summary>
    ''' save workflow using the specified filename
    ''' </summary>
    ''' <param name="sWorkflowFile">filename to use for saving the workflow</param>
    ''' <remarks></remarks>
    Public Sub SaveWorkflow(ByVal sWorkflowFile As String)

        ' Saves without any dialog or confirmation; outside customize mode, or with a missing or
        ' empty name, nothing happens.
        If Mode <> enumTAMode.modeCustomize Then
            Exit Sub
        End If

        If sWorkflowFile Is Nothing Then
            Exit Sub
        End If

        If sWorkflowFile.Length = 0 Then
            Exit Sub
        End If

        ClearCutNode()
        Log("Writing workflow to '" & sWorkflowFile & "'...")
        ' The dirty flag is cleared only when both the workflow and the style file were written.
        If Me.WriteWorkflowToFile(sWorkflowFile, False, True) Then
            mbIsDirty = False
        End If
    End Sub

    ''' <summary>Writes current workflow to a TAM file.</summary>
    Private Function WriteWorkflowToFile(ByVal sFile As String, ByVal bNoMessages As Boolean, ByVal bDoEvents As Boolean) As Boolean
        ' Writes the workflow and then its style file beside it; it returns False on error, or
        ' rethrows when bNoMessages is True, and the cursor is reset either way.
        Dim WorkflowWriter As New WorkflowWriter(Me)
        Dim bSucceeded As Boolean = True
        Try
            Cursor = Cursors.WaitCursor
            ' When bDoEvents is False, no events are raised and the current workflow's file name
            ' and save date stay unchanged.
            If bDoEvents Then
                OnBeginWriteWorkflowToFile(New WorkflowEventArgs(sFile))
            End If
            WorkflowWriter.WriteWorkflowToFile(sFile)

            ' write style sheets
            Dim sStyleFile As String = Path.GetDirectoryName(sFile) & "\" & Path.GetFileNameWithoutExtension(sFile) & "." & StyleManager.TaskManagerStyleExt
            ' The style file is derived from the workflow path the same way the loader finds it,
            ' so a saved workflow and its styles load back together.
            ReadWriteStepInfoStyle.ExportStylesToFile(Me.CurrentWorkflowStyles, sStyleFile)

            If bDoEvents Then
                Dim sCreationDate As String = ""
                Dim sModifyDate As String = ""
                ' The current workflow only takes the new file name after both files were written;
                ' an exception above leaves the old name in place.
                mCurrentWorkflow.FileName = sFile
                TextFileIO.GetFileInfo(sFile, sCreationDate, sModifyDate)
                ' LastSaved takes the modification date reported for the file.
                mCurrentWorkflow.LastSaved = sModifyDate
                OnEndWriteWorkflowToFile(New WorkflowEventArgs(sFile))
            End If

        Catch e As ApplicationException
            bSucceeded = False
            If bNoMessages Then
                Throw
            End If
            MsgBox(String.Format(My.Resources.Resources.sWorkflowWriteError3, e.Message), MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel, String.Format(My.Resources.Resources.sWorkflowWriteErrorCaption, sFile))
        Catch e As Exception
            bSucceeded = False
            If bNoMessages Then
                Throw
            End If
            MsgBox(String.Format(My.Resources.Resources.sWorkflowWriteError4, e.Message), MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel, String.Format(My.Resources.Resources.sWorkflowWriteErrorCaption, sFile))
        Finally
            Cursor = Cursors.Default
        End Try
        Return bSucceeded
    End Function

    ''' <summary>Returns a string representing the workflow</summary>
    ''' <returns>String</returns>
    Private Function WriteWorkflowToString(ByVal tNode As TreeNode) As String
        Dim sWorkflowXMLString As String = ""

        Dim WorkflowWriter As New WorkflowWriter(Me)
        Try
            ' Errors are logged and an empty string is returned, so callers cannot tell a failure
            ' from an empty result.
            sWorkflowXMLString = WorkflowWriter.WriteWorkflowToString(tNode, False)
        Catch ex As Exception
            LogException("WriteWorkflowToString :", ex)
        End Try

        Return sWorkflowXMLString
    End Function

    ''' <summary>Prints current workflow using an XSLT.</summary>
    Private Sub PrintWorkflowSummary()
        ' call the public print function
        Dim Viewer As New frmTaskAssistantViewer
        ' The current workflow XML is transformed with the print stylesheet from the install data
        ' path, and the result is shown in a viewer and printed.
        Dim sXML As String = WorkflowXML
        ' we need to pass the path name in correctly
        Dim sXSL As String = TAConfig.Instance.InstallDataPath & "Resources\xslt\TAM_Print.xsl"
        Dim sOutput As String = mWorkflowReader.ConvertWorkflowXML(sXML, sXSL)
        ' The viewer text is cleared and refreshed before the new output is set and printed.
        Viewer.WorkflowText = ""
        Viewer.Refresh()
        Viewer.WorkflowText = sOutput
        Viewer.ForcePrint()
    End Sub
#End Region

#Region "Add---Steps/Nodes"

    ''' <summary>Adds step to TreeView</summary>
    Friend Function AddStep(ByVal pStep As StepInfo, ByVal pParentNode As TreeNode) As TreeNode
        ' An index of -1 makes the overload below add the node at the end instead of inserting it.
        Return AddStep(pStep, pParentNode, -1)
    End Function

    ''' <summary>Adds step to TreeView</summary>
    Friend Function AddStep(ByVal pStep As StepInfo, ByVal pParentNode As TreeNode, ByVal idx As Integer) As TreeNode
        ' The node's text comes from the step name, and node and step refer to each other through
        ' Tag and TreeNode, which the rest of the control depends on to move between them.
        Dim pNode As New TreeNode(pStep.Name)
        pNode.Tag = pStep
        pStep.TreeNode = pNode
        If pParentNode Is Nothing Then
            ' A non-negative index inserts at that position; a negative one appends, at top level
            ' when there is no parent, or else under the parent.
            If idx >= 0 Then
                tvwsteps.Nodes.Insert(idx, pNode)
            Else
                tvwsteps.Nodes.Add(pNode)
            End If
        Else
            If idx >= 0 Then
                pParentNode.Nodes.Insert(idx, pNode)
            Else
                pParentNode.Nodes.Add(pNode)
            End If

            ' refresh styles of node, if node has children and style is not set
            If pParentNode.Nodes.Count = 1 And Not pParentNode.Parent Is Nothing Then
                If DirectCast(pParentNode.Tag, StepInfo).NodeStyle Is Nothing Then
                    Me.RefreshNodeStyles(pParentNode, False)
                End If
            End If
        End If
        ' The new node is styled after insertion, and OnNewStep is raised last, when the node is
        ' already in the tree.
        Me.RefreshNodeStyles(pNode, False)
        OnNewStep(New StepEventArgs(pStep))
        Return pNode
    End Function

    ''' <summary>Adds new step to workflow and select it.</summary>
    Public Function AddNewStep(ByVal pStepInfo As StepInfo) As StepInfo
        ' The new step goes relative to the selected node; with no selection it becomes a new
        ' top-level node.
        Return AddNewStep(pStepInfo, tvwsteps.SelectedNode)
    End Function

    ''' <summary>Adds new step to selected node and parent.</summary>
    Public Function AddNewStep(ByVal pStepInfo As StepInfo, ByVal pNode As TreeNode) As StepInfo
        ' Outside customize mode nothing is added and Nothing is returned.
        If Mode <> enumTAMode.modeCustomize Then
            Return Nothing
        End If

        Dim BaseNode As TreeNode = Nothing
        Dim nIndex As Integer = -1
        ' A top-level node receives the step as its first child; a child node gets it as the next
        ' sibling. Example: with the third child selected (index 2), the step is inserted at index
        ' 3 of the same parent.
        If pNode IsNot Nothing Then
            If pNode.Parent Is Nothing Then
                BaseNode = pNode
                nIndex = 0
            Else
                BaseNode = pNode.Parent
                nIndex = BaseNode.Nodes.IndexOf(pNode) + 1
            End If
        End If

        Me.AddStep(pStepInfo, BaseNode, nIndex)
        ' Selection handling is suppressed while the new step is selected so selecting it does not
        ' trigger the normal selection logic.
        mbIgnoreSelect = True
        SelectedStep = pStepInfo
        mbIgnoreSelect = False

        Return pStepInfo
    End Function

    ''' <summary>Adds new step to workflow and select it. </summary>
    Public Function AddNewStep(ByVal sLabel As String, ByVal sDescription As String) As StepInfo
        Dim pStepInfo As New StepInfo(sLabel)
        ' A Nothing or empty description leaves the step's default description untouched.
        If Not sDescription Is Nothing AndAlso sDescription.Length > 0 Then
            pStepInfo.Description.Description = sDescription
        End If
        Return AddNewStep(pStepInfo)
    End Function

#End Region

#Region "New Node---Steps/Nodes"
    ''' <summary>Adds new node for workflow.</summary>
    Private Sub AddNewWorkflowNode()
        If Mode <> enumTAMode.modeCustomize Then
            Exit Sub
        End If
        ' A new top-level node is appended and selected; the workflow title is only set when this
        ' is the first node in the tree.
        Dim tNode As TreeNode = Me.AddStep(New StepInfo("Workflow"), Nothing)
        tNode.EnsureVisible()
        mbIgnoreSelect = True
        tvwsteps.SelectedNode = tNode
        mbIgnoreSelect = False
        If tvwsteps.Nodes.Count = 1 Then
            mCurrentWorkflow.Title = "Workflow"
        End If
        OnNewWorkflow(New WorkflowEventArgs("", True))
    End Sub

    ''' <summary>Adds new child linked node in workflow.</summary>
    Private Sub AddNewStepNode(ByVal bUseSelectedNode As Boolean)
        Dim sNewLabel As String
        Dim tBaseNode As TreeNode = Nothing
        Dim nIndex As Integer = -1
        If Mode <> enumTAMode.modeCustomize Then
            Exit Sub
        End If

        Dim tNode As TreeNode
        ' The target node is the selected node, or the node under the last mouse position when
        ' called from a mouse action.
        If bUseSelectedNode Then
            tNode = Me.tvwsteps.SelectedNode
        Else
            tNode = Me.tvwsteps.GetNodeAt(mptMouse)
        End If

        If tNode Is Nothing Then
            ' If no node starts new workflow
            If tvwsteps.Nodes.Count = 0 Then
                Me.AddNewWorkflowNode()
            Else
                ' When the mouse hit no node, the selection is used instead; with no selection
                ' either, the user gets an error message.
                If Not tvwsteps.SelectedNode Is Nothing Then
                    tNode = tvwsteps.SelectedNode
                Else
                    ' no valid parent
                    MsgBox(My.Resources.Resources.sNewStepAddError, MsgBoxStyle.Exclamation, My.Resources.Resources.sNewStepAddErrorCaption)
                    Exit Sub
                End If
            End If
        End If

        If tNode Is Nothing Then
            ' after all other options there is nothing to add a new step to
            Exit Sub
        End If

        ' find the base node index to add to new Node
        If tNode.Parent Is Nothing Then
            ' If top level parent node not allowed to add before or after readonly nodes
            If (CType(tNode.Tag, StepInfo)).ReadOnly Then
                MsgBox(My.Resources.Resources.sNewStepAddError, MsgBoxStyle.Exclamation, My.Resources.Resources.sNewStepAddErrorCaption)
                Exit Sub
            Else
                tBaseNode = tNode
                sNewLabel = My.Resources.Resources.sNewStep
                nIndex = 0
            End If
        Else
            tBaseNode = tNode.Parent
            sNewLabel = My.Resources.Resources.sNewStep
            ' For a child node, the new step is inserted directly after it under the same parent.
            nIndex = tBaseNode.Nodes.IndexOf(tNode) + 1
        End If

        ClearCutNode()

        ' The new step is always labelled with the resource text for a new step and is selected
        ' with selection handling suppressed.
        Dim tNewBaseNode As TreeNode = Me.AddStep(New StepInfo(sNewLabel), tBaseNode, nIndex)
        If tBaseNode Is Nothing Then
            OnNewWorkflow(New WorkflowEventArgs(""))
        End If
        tNewBaseNode.EnsureVisible()
        mbIgnoreSelect = True
        tvwsteps.SelectedNode = tNewBaseNode
        mbIgnoreSelect = False
        ' Label editing starts at once so the user can type the name of the new step straight
        ' away.
        tvwsteps.LabelEdit = True
        tvwsteps.SelectedNode.BeginEdit()
    End Sub
#End Region

#Region "Edit---Steps/Nodes"
    ''' <summary>Renames step node.</summary>
    Private Sub RenameStepNode(ByVal bResetSelectedNode As Boolean)
        ' Renaming is only possible in customize mode and never for read-only steps.
        If Mode <> enumTAMode.modeCustomize Then
            Exit Sub
        End If
        If bResetSelectedNode Then
            ' When asked, the node under the last mouse position is selected first; if there is
            ' none, nothing is renamed.
            mbIgnoreSelect = True
            tvwsteps.SelectedNode = tvwsteps.GetNodeAt(mptMouse)
            mbIgnoreSelect = False
        End If
        If tvwsteps.SelectedNode Is Nothing Then
            Exit Sub
        End If
        If DirectCast(tvwsteps.SelectedNode.Tag, StepInfo).ReadOnly Then
            Exit Sub
        End If
        tvwsteps.LabelEdit = True
        tvwsteps.SelectedNode.BeginEdit()
    End Sub

    Public Sub AddItemsToPalette(ByVal lCmdItems As IList)
        Dim pItemInfo As ArcCommandItemConfig
        ' Each item is added to the palette in list order through AddItemToPalette.
        For Each pItemInfo In lCmdItems
            Me.AddItemToPalette(pItemInfo)
        Next
    End Sub
#End Region

End Class
