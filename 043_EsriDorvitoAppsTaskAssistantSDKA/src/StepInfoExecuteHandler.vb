' Runs the steps of a Task Assistant workflow in ArcMap. When a step is selected, DoIt applies the
' step's settings in a fixed order: data frame, layer visibility, selectability and highlight,
' edit task and target layer or edit template, snapping, commands and then geoprocessing items.
' After that, the steps that follow it are marked as able to proceed or not. DoEvaluateStep runs
' the same chain in check-only mode, through the Can… functions or the Fire… functions with
' bExecute False, and writes the reason for a failure into the step's EvaluationMessage. During
' DoIt the Fire… methods share the refresh flags and the mhtInvalidLayers table, which DoIt resets
' before the chain and uses in its Finally block. Layer lookup in every check and action follows
' the FirstSearchOption, SecondSearchOption and SearchResults settings.
Option Strict On

Imports ESRI.ArcGIS.Carto
Imports System.Drawing
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Editor
Imports ESRI.ArcGIS.Geometry
Imports Esri.Dorvito.ArcGIS
Imports Esri.Dorvito.ArcGIS.Framework
Imports Esri.Dorvito.ArcGIS.Editing
Imports Esri.Dorvito.Common.Logging
Imports Esri.Dorvito.Windows

''' <summary>
''' Execute the steps in a workflow, checking conditions and ensuring sequence, if required.  Application-specific options are subclassed from this base class.
''' </summary>
''' <remarks>26-May-2009</remarks>
Public Class StepInfoExecuteHandler
    ''' <summary>
    ''' Raised by the AfterStepSelected handler only after DoIt returns True for the selected step,
    ''' with the same StepEventArgs the TaskAssistant passed in.
    ''' </summary>
    Public Event StepExecuted(ByVal sender As Object, ByVal e As StepEventArgs)
    ''' <summary>
    ''' Raised once for each following step, after its Evaluation has been set either by the
    ''' enforced-order rule or by DoEvaluateStep.
    ''' </summary>
    Public Event StepEvaluated(ByVal sender As Object, ByVal e As StepEventArgs)

    ''' <summary>
    ''' These defaults equal the values the constructor assigns: search layers by layer name, run no
    ''' second search, and keep only the first matching layer.
    ''' </summary>
    Public Const DefaultSearchOption1 As enumLayerSearchOption = enumLayerSearchOption.byLayerName
    Public Const DefaultSearchOption2 As enumLayerSearchOption = enumLayerSearchOption.None
    Public Const DefaultResultSetting As enumLayerSearchResults = enumLayerSearchResults.First
    ''' <summary>
    ''' While this is False, AttachPaletteItems treats a step that has only GP items like a step
    ''' with no items. AttachPaletteItems itself only ever adds command items to the palette.
    ''' </summary>
    Private Const mbIncludeGPItemsOnPalette As Boolean = False

    ''' <summary>
    ''' mpBaseEditor and mpSnapping wrap the editor obtained through mApp. mpFireCmds runs the fixed
    ''' ProgID commands, such as start editing, stop editing and the data-frame context command.
    ''' </summary>
    Protected mApp As AppHelper
    Protected mpBaseEditor As BaseEditor
    Protected mpFireCmds As ManipulateCommandItems
    Protected mpSnapping As Snapping
    ''' <summary>
    ''' These four flags are cleared at the start of DoIt and set by the Fire… methods when they
    ''' change the TOC, selectability, snapping or map drawing. DoIt's Finally block reads them, so
    ''' each refresh happens once per step rather than once per layer.
    ''' </summary>
    Private mbUpdateTOC As Boolean
    Private mbUpdateSelect As Boolean
    Private mbUpdateSnap As Boolean
    Private mbRefreshMap As Boolean
    ''' <summary>
    ''' Backing field of ExecuteSteps. While it is False, DoIt and DoEvaluateStep return False
    ''' without touching the map.
    ''' </summary>
    Private mbExecuteSteps As Boolean
    ''' <summary>
    ''' Maps a layer name to the reason text for layers found broken while a step runs. It is
    ''' Nothing until the first DoIt replaces it with a new table. FireAllLayers, FireSetTargetLayer
    ''' and ApplyStepSettingsTolayer, which all run inside DoIt, add to it.
    ''' </summary>
    Private mhtInvalidLayers As Hashtable

    ''' <summary>
    ''' Read by FireAllLayers, CanFireAllLayers and both Search… helpers. Option 1 always runs, and
    ''' option 2 runs unless it is None. mpLayerResults chooses between one layer per search (First)
    ''' and every match.
    ''' </summary>
    Protected mpLayerSearchOption1 As enumLayerSearchOption
    Protected mpLayerSearchOption2 As enumLayerSearchOption
    Protected mpLayerResults As enumLayerSearchResults
    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses below receive the TaskAssistant's
    ''' step-selection, palette-click and workflow load/write events. The same object is also used
    ''' to reset and fill the palette.
    ''' </summary>
    Protected WithEvents mpTaskAssistant As TaskAssistant

    ''' <summary>
    ''' Reports whether classic snapping and edit templates are in use. It may be Nothing, in which
    ''' case DoIt and DoEvaluateStep assume edit templates and no classic snapping.
    ''' </summary>
    Protected mipHost As ITaskAssistantControlHost

    ''' <summary>
    ''' Builds the helper objects from the application and its editor and keeps the TaskAssistant
    ''' and host as given. Nothing is evaluated or executed until a step is selected.
    ''' </summary>
    Public Sub New(ByVal ipApp As ESRI.ArcGIS.Framework.IApplication, _
                   ByVal pTaskAssistant As TaskAssistant,
                   ByVal ipHost As ITaskAssistantControlHost)
        Me.mApp = New AppHelper(ipApp)
        Me.mpBaseEditor = New BaseEditor(mApp.Editor)
        Me.mpFireCmds = New ManipulateCommandItems(ipApp)
        Me.mpSnapping = New Snapping(mApp.Editor)


        Me.mpTaskAssistant = pTaskAssistant
        Me.mipHost = ipHost
        ' Same values as the Default… constants. mhtInvalidLayers stays Nothing here because DoIt
        ' creates a fresh table on each run.
        mpLayerSearchOption1 = enumLayerSearchOption.byLayerName
        mpLayerSearchOption2 = enumLayerSearchOption.None
        mpLayerResults = enumLayerSearchResults.First
        mbExecuteSteps = True
        mhtInvalidLayers = Nothing
    End Sub

    ''' <summary>
    ''' Entry point for running a step. It executes the selected step through DoIt and raises
    ''' StepExecuted. It then sets the Evaluation of the steps that follow it and raises
    ''' StepEvaluated for each of them.
    ''' </summary>
    Private Sub mpTaskAssistant_AfterStepSelected(ByVal sender As Object, ByVal e As StepEventArgs) Handles mpTaskAssistant.AfterStepSelected
        'Do the current step, then evaluate the following ones (if exist)
        If Not mpTaskAssistant.IgnoreSelect Then
            ' If DoIt returns False (the step cannot run, or a setting failed), handling ends
            ' here: StepExecuted is not raised and the following steps keep their current
            ' Evaluation.
            If DoIt(e.StepInfo) = False Then Exit Sub

            Me.OnStepExecuted(e)
        Else
            ' With IgnoreSelect set, a selection does nothing at all: no execution and no
            ' evaluation.
            Exit Sub
        End If
        Dim followingSteps As ICollection
        ' Evaluation starts from the step just executed, so the evaluations depend on which step
        ' the user picked last.
        followingSteps = mpTaskAssistant.GetFollowingSteps(e.StepInfo)
        ' Example: if GetFollowingSteps(A) returns B, C and D, then B becomes PROCEED while C and
        ' D become mMissingLayer. DoIt rejects mMissingLayer, so C can only run once B has been
        ' executed and C is first in B's following steps.
        If Me.mpTaskAssistant.EnforceStepOrder = True Then
            For Each step1 As StepInfo In followingSteps
                If step1 Is followingSteps(0) Then 'first step after the step just executed (if exists)
                    step1.Evaluation = StepInfo.enumStepEvaluation.PROCEED ' step can always be executed, when its preceding step is done
                Else
                    step1.Evaluation = StepInfo.enumStepEvaluation.mMissingLayer ' step cannot be done, until the preceding step is done
                End If
                Me.OnStepEvaluated(New StepEventArgs(step1))
            Next
        Else
            ' Without an enforced order, each following step is checked by DoEvaluateStep only
            ' when EvaluateSteps is on. Otherwise the following steps keep their Evaluation and no
            ' StepEvaluated events are raised.
            If Me.mpTaskAssistant.EvaluateSteps = True Then
                For Each step1 As StepInfo In followingSteps
                    If DoEvaluateStep(step1) Then
                        step1.Evaluation = StepInfo.enumStepEvaluation.PROCEED
                    Else
                        step1.Evaluation = StepInfo.enumStepEvaluation.mInvalid
                    End If
                    Me.OnStepEvaluated(New StepEventArgs(step1))
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs an item the user clicked on the palette. A command item goes through FireCmdItem with
    ''' bExecute True. Any other item is run as a GP item by its ArcGIS ID.
    ''' </summary>
    Private Sub mpTaskAssistant_CmdItemMenuClicked(ByVal sender As Object, _
                                                   ByVal e As ArcGISToolStripMenuItemEventArgs) _
        Handles mpTaskAssistant.PaletteItemClicked
        ' The Task Assistant contents view is refreshed before the item runs, so its display is
        ' current even when the command or tool opens a dialog.
        RefreshTaskAssistant()

        'It's a Command - re-fire it:
        If CType(e.ArcGISToolStripMenuItem, ArcGISToolStripMenuItem).IsCommand Then
            ' The config carries only the ID, caption text and command parameters. Passing it to
            ' FireCmdItem with bExecute True makes the command's ICommandParams get cleared and
            ' then set from e.CommandParams before it executes.
            Dim pCmdInfo As New ArcCommandItemConfig(e.ArcGISID, "", e.ArcGISItemText, "", "", "", e.CommandParams, Nothing)
            FireCmdItem(pCmdInfo, New ManipulateCommandItems(mApp.Application), True)
        Else
            'its a GP item
            Dim folder As String = ""
            ' The working folder for the GP item is the document's folder. If the document has
            ' none, the user's Personal folder plus "\ArcGIS" is used. If the IDocumentInfo2 cast
            ' or lookup throws, folder keeps whatever it held, which may be "".
            Try
                Dim pDocInfo As IDocumentInfo2 = CType(mApp.Document, IDocumentInfo2)
                folder = pDocInfo.Folder
                If folder Is Nothing Then
                    folder = ""
                End If
                If folder.Length = 0 Then
                    folder = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

                    folder += "\ArcGIS"
                End If
            Catch ex As Exception
            End Try

            Dim gpItems As ManipulateGPItems = New ManipulateGPItems(mApp.Application)
            ' The two resource strings are passed for ManipulateGPItems to use in its own message
            ' when the GP item cannot be executed.
            gpItems.ExecuteGPItem(e.ArcGISID, folder, My.Resources.sExecuteGP, My.Resources.sExecuteGPCaption)
        End If 'DONE handling an ArcCommandItemConfig on the Palette

    End Sub

    Private Sub mpTaskAssistant_EndLoadWorkflowFile(ByVal sender As Object, ByVal e As WorkflowEventArgs) Handles mpTaskAssistant.EndLoadWorkflowFile
        ' The Task Assistant view is redrawn after a workflow finishes loading from a file,
        ' loading from XML, or being written to a file.
        RefreshTaskAssistant()
    End Sub

    Private Sub mpTaskAssistant_EndLoadWorkflowXML(ByVal sender As Object, ByVal e As WorkflowXMLEventArgs) Handles mpTaskAssistant.EndLoadWorkflowXML
        RefreshTaskAssistant()
    End Sub

    Private Sub mpTaskAssistant_EndWriteWorkflowToFile(ByVal sender As Object, ByVal e As WorkflowEventArgs) Handles mpTaskAssistant.EndWriteWorkflowToFile
        RefreshTaskAssistant()
    End Sub

    Private Sub RefreshTaskAssistant()
        ' Only refreshes when the active contents view's name equals TaskAssistant.ApplicationName
        ' exactly (CompareTo is case-sensitive). Any other active view is left alone.
        If mApp.Document.CurrentContentsView.Name.CompareTo(TaskAssistant.ApplicationName) = 0 Then
            mApp.Document.CurrentContentsView.Refresh(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Selects how the first layer search matches a LayerInfo: byFeatureClass or byLayerName. Any
    ''' other value makes the first search return no layers.
    ''' </summary>
    Public Property FirstSearchOption() As enumLayerSearchOption
        Set(ByVal value As enumLayerSearchOption)
            mpLayerSearchOption1 = value
        End Set
        Get
            Return mpLayerSearchOption1
        End Get
    End Property

    ''' <summary>
    ''' Second search, used after the first one. None disables it, and SearchResults decides whether
    ''' it runs only when the first search found nothing.
    ''' </summary>
    Public Property SecondSearchOption() As enumLayerSearchOption
        Set(ByVal value As enumLayerSearchOption)
            mpLayerSearchOption2 = value
        End Set
        Get
            Return mpLayerSearchOption2
        End Get
    End Property

    ''' <summary>
    ''' First keeps at most one layer per search and also makes the second search conditional. Any
    ''' other value collects every matching layer from both searches.
    ''' </summary>
    Public Property SearchResults() As enumLayerSearchResults
        Set(ByVal value As enumLayerSearchResults)
            mpLayerResults = value
        End Set
        Get
            Return mpLayerResults
        End Get
    End Property

    Public Property ExecuteSteps() As Boolean
        Set(ByVal value As Boolean)
            '16-Feb-2010: reset the palette if necessary. Also let DoIt handle other resetting.
            If value = False Then
                If Not Me.mpTaskAssistant Is Nothing Then
                    Me.mpTaskAssistant.ResetPalette()
                End If
            End If
            mbExecuteSteps = value
        End Set
        Get
            Return mbExecuteSteps
        End Get
    End Property

    ''' <summary>
    ''' Applies every setting of a step to ArcMap in a fixed order and returns True when the whole
    ''' chain succeeded. It also returns True for a top-level node, which only clears the palette.
    ''' It stops at the first failing setting. Settings already applied stay applied, and the
    ''' Finally block still refreshes what was changed.
    ''' </summary>
    Public Function DoIt(ByVal ipStep As StepInfo) As Boolean
        If Me.mpTaskAssistant Is Nothing Then
            Log("TaskAssistant is not set for the StepInfoExecuteHandler" & vbNewLine & "Step execution terminated.")
            ' Return Nothing in a Boolean function yields False, so each of these three early
            ' exits is reported to the caller as a failed step.
            Return Nothing
        End If
        If Me.ExecuteSteps = False Then
            Log("ExecuteSteps is False - no step execution")
            Return Nothing
        End If

        If ipStep Is Nothing Then
            Log("DoIt: Empty Step - all done.")
            Return Nothing
        End If

        Dim bCannotExecute As Boolean = False
        ' A step is refused when it is read-only, has no tree node, has already been executed, or
        ' was evaluated as mInvalid or mMissingLayer. Refusing it also empties the palette so it
        ' no longer shows another step's items.
        If ipStep.ReadOnly Then
            bCannotExecute = True
        ElseIf ipStep.TreeNode Is Nothing Then
            bCannotExecute = True
        ElseIf ipStep.Status = StepInfo.enumStepStatus.Executed Then
            bCannotExecute = True
        ElseIf ipStep.Evaluation = StepInfo.enumStepEvaluation.mInvalid Then
            bCannotExecute = True
        ElseIf ipStep.Evaluation = StepInfo.enumStepEvaluation.mMissingLayer Then
            bCannotExecute = True
        End If

        If bCannotExecute Then
            'Reset palette only when cannot execute a step.
            Me.mpTaskAssistant.ResetPalette()

            Return False
        End If

        ' A node without a parent is a top-level node. It has no settings to apply, so the palette
        ' is cleared and it counts as executed, which still lets the following steps be evaluated.
        If ipStep.TreeNode.Parent Is Nothing Then
            Me.mpTaskAssistant.ResetPalette()
            Return True
        End If

        ' bOK stays False until the last line of the Try block, so every "Return bOK" in the chain
        ' below reports failure.
        Dim bOK As Boolean = False
        'Do it:
        ' Create a new CommandInfoListView reflecting the step's settings
        AttachPaletteItems(ipStep.CommandItems, ipStep.GPItems)
        ' The refresh flags and the invalid-layer table belong to this run only. Without this
        ' reset, one step's refreshes and broken layers would be reported again for the next step.
        mbUpdateTOC = False
        mbUpdateSelect = False
        mbUpdateSnap = False
        mbRefreshMap = False
        mhtInvalidLayers = Nothing
        mhtInvalidLayers = New Hashtable


        Try
            Dim bUsingClassicSnapping As Boolean = False '   ArcMap 10 SP 1 and above
            Dim bUsingEditTemplates As Boolean = True '   ArcMap 10 SP 1 and above
            ' Without a host, the defaults above apply: edit templates with the newer snapping
            ' commands, never the classic edit task, target layer and snap agents.
            If Not mipHost Is Nothing Then
                bUsingClassicSnapping = mipHost.UsingClassicSnapping()
                bUsingEditTemplates = mipHost.UsingEditTemplates()
            End If
            ' The data frame is handled first because FireAllLayers and the Search… helpers look
            ' in mApp.FocusMap. Layers are then set before the edit task, template and snapping,
            ' which depend on the layers being present and valid.
            Log("DoIt: " & ipStep.Name)

            'First step: set to the right data frame
            If Not FireActivateDataFrame(ipStep.DataFrame) Then Return bOK
            'Then, set the Layer visibility and selectability:
            If Not FireAllLayers(ipStep.LayerInfo, bUsingClassicSnapping) Then Return bOK


            ' Makes the contents view's selected item its context item as well. A failure here is
            ' ignored and does not stop the step.
            Try
                Dim contentsView As New DorvitoContentsView(mApp.Document)
                contentsView.SetContextItemToSelectedItem(mApp.Document)
            Catch ex As Exception
            End Try


            ' Exactly one of two paths runs: edit task plus target layer when templates are off,
            ' or the edit template when they are on. In the same way, snapping uses either classic
            ' snap agents or snapping commands, depending on the host.
            If Not bUsingEditTemplates Then
                If Not FireSetEditTask(ipStep.EditTask) Then Return bOK
                If Not FireSetTargetLayer(ipStep.TargetLayer.TargetLayer, ipStep.TargetLayer.TargetLayerSubtype) Then Return bOK
            Else
                If Not FireTemplate(ipStep.TemplateItem) Then Return bOK
            End If
            If bUsingClassicSnapping Then
                If Not FireSetSnapping(ipStep.SnapAgents) Then Return bOK
            Else
                If Not FireSnappingCmdItems(ipStep.SnapCommands) Then Return bOK
            End If

            ' Commands run after the editing settings, so a tool activated here is not replaced by
            ' the template's construction tool.
            If Not FireAllCmdItems(ipStep.CommandItems) Then Return bOK
            If Not FireAllGPItems(ipStep.GPItems) Then Return bOK
            'Then do the remaining stuff in the step.


            If mhtInvalidLayers.Count > 0 Then
                ' Each broken layer becomes one line of the form "name:<tab>'reason'", for example
                ' "Roads: 'broken'" when the table holds Roads. The message is only shown when the
                ' step got this far. An earlier failed setting returns before reaching it.
                Dim sMsg As New System.Text.StringBuilder
                Dim de_Inv As IDictionaryEnumerator = mhtInvalidLayers.GetEnumerator()
                While de_Inv.MoveNext()
                    sMsg.Append(CType(de_Inv.Key, String) & ": " & vbTab & "'" & CType(de_Inv.Value, String) & "'" & vbNewLine)
                End While
                MsgBox(String.Format(My.Resources.sInvalidLayers, ipStep.Name, _
                                     vbNewLine & vbNewLine & sMsg.ToString() & vbNewLine), _
                       MsgBoxStyle.Exclamation, My.Resources.sInvalidLayersCaption)
                sMsg = Nothing
            End If

            'The step has been fired - at least to some extent.
            Log("Done DoIt")
            bOK = True

        Catch ex As Exception
            ' An unexpected exception is logged and shown with the step name. bOK stays False, and
            ' the Finally block still runs.
            LogException("Doit Exception:", ex)
            MsgBox(String.Format(My.Resources.sExecuteStep, ipStep.Name, ex.Message), MsgBoxStyle.Exclamation, _
                   My.Resources.sExecuteStepCaption)
        Finally

            ' The Finally block runs on every return from the Try block, including early failures,
            ' so changes made before a failure are still drawn. Each refresh happens only if some
            ' Fire… method set its flag.
            Dim sCurVName As String = mApp.Document.CurrentContentsView.Name.ToLower
            If mbUpdateTOC Then
                Dim contentsView As New DorvitoContentsView(mApp.Document)
                contentsView.Refresh(Nothing)
            End If
            ' Document contents are only updated when the active contents view's lowercased name
            ' starts with the selection-view or visibility-view resource name, and only if
            ' selectability changed.
            If (sCurVName.StartsWith(My.Resources.sContentsViewSelection.ToLower) Or _
                sCurVName.StartsWith(My.Resources.sContentsViewVisible.ToLower)) AndAlso mbUpdateSelect Then
                mApp.Document.UpdateContents()
            End If
            ' Set by ApplyStepSettingsTolayer when a layer's visibility actually changed.
            ' ContentsChanged tells the active view that its layers changed, in addition to the
            ' redraw.
            If mbRefreshMap Then
                mApp.ActiveView.Refresh()
                mApp.ActiveView.ContentsChanged()
            End If
            ' mbUpdateSnap can only still be set here when FireSetSnapping did not run or did not
            ' reach its own refresh, because that method refreshes and clears the flag itself.
            If mbUpdateSnap Then
                '   Making a call to update the snapping window (Update simply forces the SnapAgents to be added to the Shadow Object Library(SOL):
                If mpBaseEditor.IsEditing Then
                    If Not mpBaseEditor.SnappingWindow Is Nothing Then
                        mpBaseEditor.SnappingWindow.RefreshContents() 'AM 10.0
                    End If
                End If
            End If

        End Try

        Return bOK

    End Function ' DoIt

    ''' <summary>
    ''' Called when getting the inital status of a step to check if executed or evaluated as inactive.(Used in ImportReferenceItemStatus)
    ''' </summary>
    Public Sub PerformEvaluateSteps()
        ' Unlike the AfterStepSelected handler, this evaluates the steps after the selected one
        ' without executing anything. It also ignores EnforceStepOrder and always uses
        ' DoEvaluateStep.
        If Not (Me.mpTaskAssistant Is Nothing) Then
            Dim step1 As StepInfo
            step1 = mpTaskAssistant.SelectedStep
            If Not (step1 Is Nothing) Then
                Dim followingSteps As ICollection
                followingSteps = mpTaskAssistant.GetFollowingSteps(step1)
                If Me.mpTaskAssistant.EvaluateSteps = True Then
                    ' step1 is reused as the loop variable, so after the loop it no longer holds
                    ' the selected step.
                    For Each step1 In followingSteps
                        If DoEvaluateStep(step1) Then
                            step1.Evaluation = StepInfo.enumStepEvaluation.PROCEED
                        Else
                            step1.Evaluation = StepInfo.enumStepEvaluation.mInvalid
                        End If
                        Me.OnStepEvaluated(New StepEventArgs(step1))
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Check-only counterpart of DoIt. It runs the same chain without changing the map or editor,
    ''' records the first failure's reason in ipStep.EvaluationMessage, and returns False for it.
    ''' Unlike DoIt, it does not reject steps that are already executed or already evaluated.
    ''' </summary>
    Public Function DoEvaluateStep(ByVal ipStep As StepInfo) As Boolean
        If Me.mpTaskAssistant Is Nothing Then
            Log("TaskAssistant is not set for the StepInfoExecuteHandler" & vbNewLine & "Step execution terminated.")
            Return Nothing
        End If
        If Me.ExecuteSteps = False Then
            Log("ExecuteSteps is False - no step execution")
            Return Nothing
        End If

        If ipStep Is Nothing Then
            Log("DoPreConditionCheck: Empty Step - all done.")
            Return Nothing
        End If
        Dim bCannotExecute As Boolean = False
        If ipStep.ReadOnly Then
            bCannotExecute = True
        ElseIf ipStep.TreeNode Is Nothing Then
            bCannotExecute = True
        End If
        If bCannotExecute Then
            ' As in DoIt, Return Nothing yields False, so a read-only step or one without a tree
            ' node is evaluated as mInvalid by its callers.
            Return Nothing
        End If

        Dim bOK As Boolean = False

        Try
            Dim bUsingClassicSnapping As Boolean = False '   ArcMap 10 SP 1 and above
            Dim bUsingEditTemplates As Boolean = True '   ArcMap 10 SP 1 and above
            ' Same host defaults as DoIt, so both functions follow the same edit-task or template
            ' path.
            If Not mipHost Is Nothing Then
                bUsingClassicSnapping = mipHost.UsingClassicSnapping()
                bUsingEditTemplates = mipHost.UsingEditTemplates()
            End If
            ' EvaluationMessage is a property passed to ByRef parameters. VB copies the value back
            ' into the property when each call returns, so the reason for a failure ends up on the
            ' step itself.
            Log("DoPreConditionCheck: " & ipStep.Name)

            'First step: set to the right data frame
            If Not FireActivateDataFrame(ipStep.DataFrame, False, ipStep.EvaluationMessage) Then Return bOK
            'Then, set the Layer visibility and selectability:
            If Not CanFireAllLayers(ipStep.DataFrame, ipStep.LayerInfo, ipStep.EvaluationMessage) Then Return bOK

            If Not bUsingEditTemplates Then
                If Not CanFireSetEditTask(ipStep.EditTask, ipStep.EvaluationMessage) Then Return bOK
                If Not CanFireSetTargetLayer(ipStep.DataFrame, ipStep.TargetLayer.TargetLayer, ipStep.TargetLayer.TargetLayerSubtype, ipStep.EvaluationMessage) Then Return bOK
            Else
                If Not CanFireTemplate(ipStep.TemplateItem, ipStep.EvaluationMessage) Then Return bOK
            End If
            ' With the newer snapping environment, snapping commands are not checked at all. Only
            ' classic snap agents are validated.
            If bUsingClassicSnapping Then
                If Not CanFireSetSnapping(ipStep.SnapAgents, ipStep.EvaluationMessage) Then Return bOK
            End If

            ' bExecute False makes these check that each command exists and is enabled and that
            ' each GP item can be found, without running any of them.
            If Not FireAllCmdItems(ipStep.CommandItems, False, ipStep.EvaluationMessage) Then Return bOK
            If Not FireAllGPItems(ipStep.GPItems, False, ipStep.EvaluationMessage) Then Return bOK
            'Then do the remaining stuff in the step.


            'The step has been fired - at least to some extent.
            Log("Done DoPreConditionCheck")
            bOK = True

        Catch ex As Exception
            ' Exceptions are only logged, with no message box, because evaluation runs for many
            ' steps without the user asking. The result stays False.
            LogException("DoPreConditionCheck Exception:", ex)
        End Try

        Return bOK

    End Function ' DoEvaluateStep

    Protected Sub OnStepExecuted(ByVal e As StepEventArgs)
        ' Protected raisers let subclasses raise the events or override when they are raised.
        RaiseEvent StepExecuted(Me, e)
    End Sub

    Protected Sub OnStepEvaluated(ByVal e As StepEventArgs)
        RaiseEvent StepEvaluated(Me, e)
    End Sub

#Region "Fire all..."
    ''' <summary>
    ''' Fire a single data frame.
    ''' This executes any necessary enable/disable code, and either fires a command or
    ''' does the necessary object model code to set the data frame.
    ''' </summary>
    ''' <param name="sDataFrame">the name of the data frame to activate</param>
    ''' <param name="bExecute">when False, only check that the data frame can be activated</param>
    ''' <param name="sMsg">set to the reason when the data frame cannot be activated</param>
    Private Function FireActivateDataFrame(ByVal sDataFrame As String, Optional ByVal bExecute As Boolean = True, Optional ByRef sMsg As String = "") As Boolean
        ' In check mode this only proves the data frame exists. In execute mode it may ask the
        ' user to stop editing first. The result of the activation command becomes the result of
        ' the function.
        Log("FireActivateDataFrame")
        ' An empty name means the step does not name a data frame. A name matching the focus map's
        ' name case-insensitively needs no change. Both cases succeed without prompting.
        If sDataFrame.Length = 0 Then
            Return True
        ElseIf mApp.FocusMap.Name.ToLower.CompareTo(sDataFrame.ToLower) = 0 Then
            Return True
        End If


        Dim pBaseMap As BaseMap
        Try
            ' A BaseMap that cannot be built for the name is treated as a missing data frame. The
            ' user sees a message box when executing, and the reason is written to sMsg when
            ' evaluating.
            pBaseMap = New BaseMap(mApp.Application, sDataFrame)
        Catch ex As Exception
            LogException("FireActivateDataFrame exception:", ex)
            If bExecute Then
                MsgBox(My.Resources.sWarning & String.Format(My.Resources.sActivateDataFrame, sDataFrame), MsgBoxStyle.Exclamation, My.Resources.sActivateDataFrameCaption)
            Else
                sMsg = String.Format(My.Resources.sActivateDataFrame, sDataFrame)
            End If
            Return False
        End Try

        ' Evaluation stops here, so it never asks about the edit session.
        If Not bExecute Then
            Return True
        End If

        'When Changing Map Frame before Saving Edits, the checksum error may occur =>
        '   "ArcMap ran into a checksum error when loading the layer during ArcMap startup" 
        If mpBaseEditor.IsEditing() Then
            ' Yes runs the Stop Editing command, which may itself ask about saving. No leaves
            ' editing running and fails the step without switching frames.
            If MsgBox(My.Resources.sActivateMapFrame & vbNewLine & vbNewLine & My.Resources.sActivateMapFrame2, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, My.Resources.sSaveEdits) = MsgBoxResult.Yes Then
                mpFireCmds.ExecuteCommandItem("esriEditor.StopEditingCommand.1", My.Resources.sStopEditing, "", My.Resources.sStopEditingFailed)
            Else
                Return False
            End If
        End If
        ' Checked again because stopping can be cancelled or can fail. Switching frames while
        ' still editing is never attempted.
        If mpBaseEditor.IsEditing() Then
            Log("still editing - assume that save edits/stop editing failed...")
            Return False '   assume that save edits/stop editing failed...
        End If

        Try
            ' Selects the target map in the table of contents and makes it the context item, so
            ' the context-menu command below acts on that map. mbUpdateTOC asks DoIt to refresh
            ' the TOC afterwards.
            Dim contentsView As DorvitoContentsView = New TableOfContents(mApp.Document)
            contentsView.SetSelection(pBaseMap.Map, True)
            contentsView.SetContextItemToSelectedItem(mApp.Document)

            mbUpdateTOC = True
        Catch ex As Exception
        End Try
        Return mpFireCmds.ExecuteCommandItem("esriArcMapUI.MapViewContextMenuItems.6", "", String.Format(My.Resources.sActivateDataFrame2, sDataFrame), My.Resources.sActivateDataFrameCaption2)

    End Function

    ''' <summary>
    ''' Returns True only when the edit task equals the "none" resource text, ignoring case. Any
    ''' other name returns the function's default value, False.
    ''' </summary>
    Private Function CanSetEditTask(ByVal sEditTask As String) As Boolean
        If sEditTask.ToLower.CompareTo(My.Resources.sNone.ToLower) = 0 Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Checks that the edit task exists, without setting it
    ''' </summary>
    ''' <param name="sEditTask">the name of the edit task</param>
    ''' <param name="sMsg">set to the reason when the edit task cannot be set</param>
    Private Function CanFireSetEditTask(ByVal sEditTask As String, ByRef sMsg As String) As Boolean
        Log("CanFireSetEditTask")
        ' A task named "none" (any case) means the step leaves the edit task alone, so it passes.
        If sEditTask.ToLower.CompareTo(My.Resources.sNone.ToLower) = 0 Then
            Return True
        End If
        Try
            Dim pEditTaskMaker As New Editing.MakeEditTask
            ' The name must match an entry of MakeEditTask.EditTasks exactly as stored. An
            ' exception while listing the tasks also fails the check, without a message.
            If Not (pEditTaskMaker.EditTasks().Contains(sEditTask)) Then
                sMsg = String.Format(My.Resources.sSetEditTask, sEditTask)
                Return False
            End If
        Catch ex As Exception
            LogException("FireSetSnapping, exception:", ex)
            Return False
        End Try
        Return True
    End Function

    Private Function FireSetEditTask(ByVal sEditTask As String) As Boolean
        Log("FireSetEditTask")
        'When creating a new workpage -> Select "None"(Construct None) as Advanced Edit Target Subtype in TA Palette TAB-> "Assets"
        If sEditTask.ToLower.CompareTo(My.Resources.sNone.ToLower) = 0 Then
            Return True
        End If
        If Len(sEditTask) > 0 Then
            Dim sMsg As String = My.Resources.sEditTaskStartEditing
            ' Setting an edit task needs an edit session. IsEditing asks the user to start one,
            ' and declining fails the step.
            If Not IsEditing(sMsg) Then
                Return False
            End If
            Return mpBaseEditor.SetEditTask(sEditTask)
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Checks that the target layer exists and has a data source, looking in the step's data frame
    ''' or else in the focus map. It sets no target layer. An empty name or "none" passes. sMsg is
    ''' only set for a missing data frame or a broken layer.
    ''' </summary>
    Private Function CanFireSetTargetLayer(ByVal sDataFrame As String, ByVal sTargetLayer As String, ByVal sTargetLayerSubType As String, ByRef sMsg As String) As Boolean
        Log("CanFireSetTargetLayer")

        If Len(sTargetLayer) > 0 Then
            If sTargetLayer.ToLower.CompareTo(My.Resources.sNone.ToLower) = 0 Then
                Return True
            End If
            'Support loading a layer that is on a different dataframe.
            Dim pMap As IMap = Nothing
            ' The layer may belong to a data frame that is not active yet, because the data frame
            ' is only activated during execution.
            If sDataFrame.Length > 0 Then
                Dim pBaseMap As BaseMap = Nothing
                Try
                    pBaseMap = New BaseMap(mApp.Application, sDataFrame)
                Catch ex As Exception
                    sMsg = String.Format(My.Resources.sSetTargetLayer, sDataFrame)
                    Return False
                End Try
                If Not pBaseMap Is Nothing Then
                    pMap = pBaseMap.Map()
                End If
            Else
                pMap = mApp.FocusMap
            End If
            ' No map means no target layer can be checked. This returns False without setting
            ' sMsg.
            If pMap Is Nothing Then
                Return False
            End If
            Dim pFindLayers As FindFeatureLayersInMap = New FindFeatureLayersInMap(pMap)

            ' Tries the lookup with True, the value SearchByFeatureClass passes as
            ' bSearchByFeatureClassName, and falls back to False when that finds nothing.
            Dim ipFLayer As IFeatureLayer = pFindLayers.FindFeatureLayer(sTargetLayer, True)
            If ipFLayer Is Nothing Then
                ipFLayer = pFindLayers.FindFeatureLayer(sTargetLayer, False)
            End If
            If Not ipFLayer Is Nothing Then
                ' A layer whose FeatureClass is Nothing cannot be edited, so the step is evaluated
                ' as not runnable. A layer that is not found fails without a message.
                If ipFLayer.FeatureClass Is Nothing Then
                    sMsg = String.Format(My.Resources.sSetTargetLayer2, sTargetLayer)
                    Return False
                End If
            Else
                Return False
            End If
        End If
        Return True
    End Function

    '14-Jul-2011
    Private Function FireSetTargetLayer(ByVal sTargetLayer As String, ByVal sTargetLayerSubType As String) As Boolean
        ' Sets the editor's target layer and subtype. It needs an edit session and searches the
        ' editor's map. A layer with no data source is only recorded in mhtInvalidLayers and does
        ' not fail the step.
        Log("FireSetTargetLayer")

        If Len(sTargetLayer) > 0 Then
            If sTargetLayer.ToLower.CompareTo(My.Resources.sNone.ToLower) = 0 Then
                Return True
            End If
            Dim sMsg As String = My.Resources.sTargetLayerStartEditing
            If Not IsEditing(sMsg) Then
                Return False
            End If
            Dim ipFLayer As IFeatureLayer
            ' The editor's map is searched here, while CanFireSetTargetLayer searches the step's
            ' data frame. The two match once FireActivateDataFrame has made that frame active.
            Dim pFindLayers As FindFeatureLayersInMap = New FindFeatureLayersInMap(mApp.Editor.Map)
            ipFLayer = pFindLayers.FindFeatureLayer(sTargetLayer, True)
            If ipFLayer Is Nothing Then
                ipFLayer = pFindLayers.FindFeatureLayer(sTargetLayer, False)
            End If
            If Not ipFLayer Is Nothing Then
                If ipFLayer.FeatureClass Is Nothing Then
                    ' The broken layer is reported once per run, in DoIt's summary message.
                    ' Returning True afterwards lets the rest of the step continue.
                    If mhtInvalidLayers.ContainsKey(sTargetLayer) = False Then
                        mhtInvalidLayers.Add(sTargetLayer, My.Resources.sLayerBroken)
                        Log("FireSetTargetLayer: " & sTargetLayer & " has a null feature class")
                    End If
                Else
                    ' A found, valid layer that the editor refuses is an error shown to the user,
                    ' and the step stops there.
                    If Not mpBaseEditor.SetTargetLayer(ipFLayer, sTargetLayerSubType) Then
                        MsgBox(String.Format(My.Resources.sActivateTargetLayer, sTargetLayer) & vbNewLine & _
                               My.Resources.sActivateTargetLayerError, _
                               MsgBoxStyle.Exclamation, _
                               My.Resources.sActivateTargetLayerCaption)
                        Return False
                    End If
                End If
            Else
                MsgBox(String.Format(My.Resources.sActivateTargetLayer, sTargetLayer) & vbNewLine & _
                       My.Resources.sActivateTargetLayerError2, _
                       MsgBoxStyle.Exclamation, _
                       My.Resources.sActivateTargetLayerCaption)
                '01-Oct-2011: added handle Layer Not Found
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks the edit template without setting it. It runs only when the template names a data
    ''' frame, a layer and a template, and passes otherwise. A template is searched on any layer,
    ''' editable or not, because no edit session is assumed.
    ''' </summary>
    Private Function CanFireTemplate(ByVal template As StepTemplateInfo, ByRef sMsg As String) As Boolean
        If Not template Is Nothing AndAlso _
           (template.DataFrameName.Length > 0 And _
            template.LayerName.Length > 0 And _
            template.TemplateName.Length > 0) Then
            '-------------------------------------------
            Dim pBaseMap As BaseMap = Nothing
            Try
                pBaseMap = New BaseMap(mApp.Application, template.DataFrameName)
            Catch ex As Exception
                sMsg = String.Format(My.Resources.sSetTemplate, template.DataFrameName)
                Return False
            End Try
            If (pBaseMap Is Nothing) Then Return False

            ' False is passed where FireTemplate passes True. Both are FindLayersInMap's own
            ' option.
            Dim layers As FindLayersInMap = New FindLayersInMap(pBaseMap.Map(), False)
            Dim pTemplate As ESRI.ArcGIS.Carto.IEditTemplate = Nothing


            '-------------------------------------------
            If template.IsComposite Then
                Dim compositeConfig As CompositeTemplateItemConfig
                ' A composite template is found through its configured member template names. Each
                ' name is tried in order until one yields a template, so the first match in list
                ' order wins.
                compositeConfig = StepConfiguration.Instance.GetCompositeTemplate(template.DataFrameName, _
                                                                                  template.TemplateName)
                If Not (compositeConfig Is Nothing) Then
                    Dim templates As System.Collections.Specialized.StringCollection
                    templates = compositeConfig.Templates()

                    Dim layerIndex As Integer = 0
                    While pTemplate Is Nothing And layerIndex < templates.Count
                        pTemplate = FindTemplateOnAnyLayer(pBaseMap.Map(), Nothing, templates(layerIndex), template.TemplateName)
                        layerIndex = layerIndex + 1
                    End While
                End If
            Else
                pTemplate = FindTemplateOnLayer(layers, Nothing, template.LayerName, template.TemplateName)
            End If
            '-------------------------------------------


            If Not pTemplate Is Nothing Then
                '-------------------------------------------
                If template.ConstructionTool.Tool.Length > 0 Then
                    Dim itemsManager As ManipulateCommandItems = New ManipulateCommandItems(mApp.Application)
                    If itemsManager.GetCommandItem(template.ConstructionTool.Tool) Is Nothing Then
                        sMsg = String.Format(My.Resources.sSetTemplate2, template.ConstructionTool.ToolName)
                        Return False
                    End If
                End If
                '-------------------------------------------
            Else
                sMsg = String.Format(My.Resources.sSetTemplate3, template.TemplateName)
                Return False
            End If
            '-------------------------------------------
        End If
        Return True
    End Function

    ''' <param name="template">the step's template settings</param>
    ''' <returns>False when the template or its construction tool cannot be set</returns>
    Private Function FireTemplate(ByVal template As StepTemplateInfo) As Boolean
        ' Makes the step's edit template current and activates its construction tool. It first
        ' activates the template's data frame and makes sure an edit session runs, and stops at
        ' the first failure with a message box.
        If Not template Is Nothing AndAlso _
            (template.DataFrameName.Length > 0 And _
             template.LayerName.Length > 0 And _
             template.TemplateName.Length > 0) Then
            '-------------------------------------------
            If Not FireActivateDataFrame(template.DataFrameName) Then Return False

            Dim sMsg As String = My.Resources.sEditTemplateStartEditing
            If Not IsEditing(sMsg) Then
                Return False
            End If
            'The Template's Layer should be found in the TargetDataFrame 
            '   and not necessarily in the FocusDataFrame
            '-------------------------------------------
            Dim layers As FindLayersInMap = New FindLayersInMap(mApp.Editor.Map, True)
            ' Passing the editor's IEditLayers makes both finders skip layers that are not
            ' editable in the current session.
            Dim editLayers As ESRI.ArcGIS.Editor.IEditLayers = CType(mApp.Editor, ESRI.ArcGIS.Editor.IEditLayers)
            Dim pTemplate As ESRI.ArcGIS.Carto.IEditTemplate = Nothing

            If template.IsComposite Then
                Dim compositeConfig As CompositeTemplateItemConfig
                compositeConfig = StepConfiguration.Instance.GetCompositeTemplate(template.DataFrameName, _
                                                                                  template.TemplateName)
                If Not (compositeConfig Is Nothing) Then
                    Dim templates As System.Collections.Specialized.StringCollection
                    templates = compositeConfig.Templates()

                    Dim layerIndex As Integer = 0
                    ' Example: with Templates() = {"Pole", "Wire"}, "Pole" is tried first, and
                    ' "Wire" only when no editable layer has a matching "Pole…" template.
                    While pTemplate Is Nothing And layerIndex < templates.Count
                        pTemplate = FindTemplateOnAnyLayer(mApp.Editor.Map, editLayers, templates(layerIndex), template.TemplateName)
                        layerIndex = layerIndex + 1
                    End While
                End If
            Else
                pTemplate = FindTemplateOnLayer(layers, editLayers, template.LayerName, template.TemplateName)
            End If
            '-------------------------------------------


            If Not pTemplate Is Nothing Then
                '-------------------------------------------
                CType(mpBaseEditor.Editor, IEditor3).CurrentTemplate = pTemplate
                '-------------------------------------------


                '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                If template.ConstructionTool.Tool.Length > 0 Then
                    Dim itemsManager As ManipulateCommandItems = New ManipulateCommandItems(mApp.Application)
                    ' SetActiveTool can fail when the tool is missing or disabled. The message
                    ' names the tool by ToolName when one is given and by its Tool ID otherwise.
                    If Not itemsManager.SetActiveTool(mApp.Application, template.ConstructionTool.Tool) Then
                        If template.ConstructionTool.ToolName.Length > 0 Then
                            sMsg = String.Format(My.Resources.sActivateConstructionTool, template.ConstructionTool.ToolName)
                        Else
                            sMsg = String.Format(My.Resources.sActivateConstructionTool, template.ConstructionTool.Tool)
                        End If
                        MsgBox(sMsg & vbNewLine & My.Resources.sActivateConstructionToolError, MsgBoxStyle.Exclamation, My.Resources.sActivateConstructionToolCaption)
                        Return False
                    End If
                End If
                '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            Else
                ' A template that cannot be found or is not editable stops the step. The message
                ' shows "layer:template".
                MsgBox(String.Format(My.Resources.sActivateTemplate, template.LayerName & ":" & template.TemplateName) & vbNewLine & My.Resources.sActivateTemplateError, MsgBoxStyle.Exclamation, My.Resources.sActivateTemplateCaption)
                Return False
            End If
            '-------------------------------------------
        End If
        Return True
    End Function

    ''' <summary>
    ''' Finds the template of a composite: its name must start with sTemplateName (case-sensitive)
    ''' and its Tags must hold XML whose root has a Name child equal to sCompositeTemplateName,
    ''' ignoring case. The first layer that holds a match ends the search.
    ''' </summary>
    Private Function FindTemplateOnAnyLayer(ByVal ipMap As IMap, ByVal ipEditLayers As ESRI.ArcGIS.Editor.IEditLayers, ByVal sTemplateName As String, ByVal sCompositeTemplateName As String) As ESRI.ArcGIS.Carto.IEditTemplate
        Dim layerCollection As MapLayerCollection = New MapLayerCollection(ipMap, True)
        Dim layerEnumerator As IEnumerator = layerCollection.GetEnumerator
        Dim ipFLayer As IFeatureLayer
        Dim dorvitoLayer As BaseLayer
        Dim ipTemplate As ESRI.ArcGIS.Carto.IEditTemplate = Nothing

        layerEnumerator.Reset()
        While (ipTemplate Is Nothing) And layerEnumerator.MoveNext
            dorvitoLayer = CType(layerEnumerator.Current, BaseLayer)
            If Not dorvitoLayer Is Nothing Then
                ipFLayer = CType(dorvitoLayer.Layer, IFeatureLayer)
                ' With no IEditLayers, as in CanFireTemplate, every layer is searched. With one,
                ' only layers editable in the current session are searched.
                If ipEditLayers Is Nothing OrElse ipEditLayers.IsEditable(ipFLayer) Then
                    Dim templates As IList = dorvitoLayer.EditTemplates
                    Dim pTagTemplate As String = ""
                    For Each pTemplate As ESRI.ArcGIS.Carto.IEditTemplate In templates
                        Dim sName As String = pTemplate.Name
                        pTagTemplate = pTemplate.Tags
                        ' Example: a template named "Pole A" with Tags "<Composite><Name>Pole
                        ' Set</Name></Composite>" matches sTemplateName "Pole" and the composite
                        ' name "pole set". The tag prefix check ignores case, but the name prefix
                        ' check does not.
                        If sName.StartsWith(sTemplateName) And pTagTemplate.Length > 0 And pTagTemplate.ToLower.StartsWith("<composite>") Then
                            Try
                                Dim xmlDoc As New Xml.XmlDocument
                                ' With no resolver, loading the tag XML cannot fetch external
                                ' entities or DTDs. Malformed tags only throw, and that template
                                ' is then skipped.
                                xmlDoc.XmlResolver = Nothing
                                xmlDoc.LoadXml(pTagTemplate)
                                Dim nameNode As Xml.XmlNode = xmlDoc.DocumentElement.SelectSingleNode("Name")
                                If (Not nameNode Is Nothing) AndAlso nameNode.InnerText.ToLower.CompareTo(sCompositeTemplateName.ToLower) = 0 Then
                                    ' The For Each loop continues over the rest of this layer's
                                    ' templates, so a later match on the same layer replaces an
                                    ' earlier one. The While loop then stops at the next layer.
                                    ipTemplate = pTemplate
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    Next
                End If
            End If
        End While
        Return ipTemplate
    End Function

    ''' <summary>
    ''' Returns the template whose name equals sTemplateName exactly (case-sensitive) on the named
    ''' layer. Empty names, an unknown layer, or a layer not editable in the given session return
    ''' Nothing.
    ''' </summary>
    Private Function FindTemplateOnLayer(ByVal pFindLayers As FindLayersInMap, ByVal ipEditLayers As ESRI.ArcGIS.Editor.IEditLayers, ByVal sLayerName As String, ByVal sTemplateName As String) As ESRI.ArcGIS.Carto.IEditTemplate
        Dim ipLayer As ILayer
        If pFindLayers Is Nothing Then
            Return Nothing
        ElseIf sLayerName.Length = 0 Then
            Return Nothing
        ElseIf sTemplateName.Length = 0 Then
            Return Nothing
        End If
        ipLayer = pFindLayers.FindLayer(sLayerName)
        If ipLayer Is Nothing Then
            Return Nothing
        ElseIf ipEditLayers IsNot Nothing AndAlso Not ipEditLayers.IsEditable(CType(ipLayer, IFeatureLayer)) Then
            Return Nothing
        End If
        '-------------------------------------------
        Dim bFound As Boolean = False
        Dim ipFTemplate As ESRI.ArcGIS.Carto.IEditTemplate = Nothing
        Try
            Dim pBaseLayer As BaseLayer = New BaseLayer(ipLayer)
            Dim templates As IList = pBaseLayer.EditTemplates
            Dim i As Integer = 0
            ' The loop stops at the first matching name. Any exception while reading the templates
            ' ends the search and returns whatever was found, usually Nothing.
            While Not bFound And i < templates.Count
                Dim pTemplate As ESRI.ArcGIS.Carto.IEditTemplate = CType(templates.Item(i), ESRI.ArcGIS.Carto.IEditTemplate)
                If pTemplate.Name.CompareTo(sTemplateName) = 0 Then
                    bFound = True
                    ipFTemplate = pTemplate
                End If
                i = i + 1
            End While
        Catch ex As Exception
        End Try
        Return ipFTemplate
    End Function

    ''' <summary>
    ''' CanFireAllLayers:
    ''' First pass to check whether all that this step wants to turn on/off is present
    ''' </summary>
    ''' <param name="sDataFrame">the data frame of the step</param>
    ''' <param name="layerInfoList">a collection of LayerInfo objects</param>
    ''' <param name="sMsg">set to the invalid or missing layers</param>
    ''' <remarks>06-Oct-2011: previously returned Boolean only</remarks>
    Private Function CanFireAllLayers(ByVal sDataFrame As String, ByVal layerInfoList As IList, ByRef sMsg As String) As Boolean
        ' Check-only pass over the step's LayerInfos. Each is looked up with the configured search
        ' options in the step's data frame, or else in the focus map. A match with no valid data
        ' source counts as invalid, and a LayerInfo without a valid match counts as not found.
        ' Invalid layers are reported before missing ones.
        Log("CanFireAllLayers")

        '-------------------------------------------
        Dim pMap As IMap = Nothing
        ' As in CanFireSetTargetLayer, the step's own frame is searched because evaluation does
        ' not activate it.
        If sDataFrame.Length > 0 Then
            Dim pBaseMap As BaseMap = Nothing
            Try
                pBaseMap = New BaseMap(mApp.Application, sDataFrame)
            Catch ex As Exception
                sMsg = String.Format(My.Resources.sLayer, sDataFrame)
                Return False
            End Try
            If Not pBaseMap Is Nothing Then
                pMap = pBaseMap.Map()
            End If
        Else
            pMap = mApp.FocusMap
        End If
        If pMap Is Nothing Then
            Return False
        End If
        Dim pLayers As FindLayersInMap = New FindLayersInMap(pMap, False)
        '-------------------------------------------

        Dim foundLayers As New Hashtable
        ' foundLayers maps a LayerInfo name to the layer that satisfied it, invalidLayers maps a
        ' layer name to its reason, and notFoundLayers collects the remaining LayerInfo names. All
        ' keys are lowercase.
        Dim notFoundLayers As New Hashtable
        Dim invalidLayers As New Hashtable
        Dim bNoneFound As Boolean = True
        Dim sKey As String = ""
        Try
            Dim bAllEnumsAreFound As Boolean = False
            For Each pStepLayerInfo As LayerInfo In layerInfoList
                'For Layers found "a lot", skip duplicated LayerInfo name (For layerInfo names not field found)
                If Not invalidLayers.ContainsKey(pStepLayerInfo.Name) Then
                    ' bAllEnumsAreFound turns True once the first search yields a valid layer for
                    ' this LayerInfo. In First mode it then stops the second search.
                    bAllEnumsAreFound = False
                    Dim colLayers As IList
                    If mpLayerSearchOption1 = enumLayerSearchOption.byFeatureClass Then
                        colLayers = SearchByFeatureClass(pStepLayerInfo, pMap)
                    ElseIf mpLayerSearchOption1 = enumLayerSearchOption.byLayerName Then
                        colLayers = SearchByLayerName(pStepLayerInfo, pMap)
                    Else
                        colLayers = Nothing
                    End If
                    ' Search helpers return an empty list rather than Nothing, so an unset or
                    ' failing search simply records nothing.
                    If (Not colLayers Is Nothing) AndAlso colLayers.Count > 0 Then
                        For Each iplayer As ESRI.ArcGIS.Carto.ILayer In colLayers
                            'Check to see if layer is valid 
                            Try
                                Dim bLayerIsValid As Boolean = iplayer.Valid
                                If bLayerIsValid AndAlso TypeOf iplayer Is IFeatureLayer AndAlso CType(iplayer, IFeatureLayer).FeatureClass Is Nothing Then
                                    bLayerIsValid = False
                                End If
                                ' Layer keys are lowercased, so names that differ only in case
                                ' are treated as one layer. A found layer is recorded under its
                                ' LayerInfo's name, which a search by feature class may not share.
                                sKey = iplayer.Name.ToLower
                                If Not bLayerIsValid Then
                                    If Not invalidLayers.ContainsKey(sKey) Then
                                        invalidLayers.Add(sKey, My.Resources.sLayerBroken2)
                                    End If
                                Else
                                    If Not foundLayers.Contains(pStepLayerInfo.Name.ToLower) Then
                                        foundLayers.Add(pStepLayerInfo.Name.ToLower, sKey)
                                    End If
                                    bAllEnumsAreFound = True
                                End If
                            Catch ex As Exception
                                LogException("Exception accessing layer in 1st enumeration for '" & pStepLayerInfo.Name & "'", ex)
                            End Try
                        Next
                    End If
                    colLayers = Nothing

                    ' The second search feeds the same tables as the first, but does not change
                    ' bAllEnumsAreFound, which is only read before it runs.
                    If mpLayerSearchOption2 <> enumLayerSearchOption.None Then
                        If mpLayerResults = enumLayerSearchResults.First Then
                            'In this case, execute a 2nd search only when bAllEnumIsFound = False and all Enum options are not tried
                            If Not bAllEnumsAreFound Then
                                If mpLayerSearchOption2 = enumLayerSearchOption.byFeatureClass Then
                                    colLayers = SearchByFeatureClass(pStepLayerInfo, pMap)
                                ElseIf mpLayerSearchOption2 = enumLayerSearchOption.byLayerName Then
                                    colLayers = SearchByLayerName(pStepLayerInfo, pMap)
                                End If
                            End If
                        Else
                            'Do it as part1
                            If mpLayerSearchOption2 = enumLayerSearchOption.byFeatureClass Then
                                colLayers = SearchByFeatureClass(pStepLayerInfo, pMap)
                            ElseIf mpLayerSearchOption2 = enumLayerSearchOption.byLayerName Then
                                colLayers = SearchByLayerName(pStepLayerInfo, pMap)
                            End If
                        End If 'First/All

                        'In this case, the 2nd search's layers are recorded as in part1
                        If (Not colLayers Is Nothing) AndAlso colLayers.Count > 0 Then
                            For Each iplayer As ESRI.ArcGIS.Carto.ILayer In colLayers
                                'Check to see if layer is valid 
                                Try
                                    Dim bLayerIsValid As Boolean = iplayer.Valid
                                    If bLayerIsValid AndAlso TypeOf iplayer Is IFeatureLayer AndAlso CType(iplayer, IFeatureLayer).FeatureClass Is Nothing Then
                                        bLayerIsValid = False
                                    End If

                                    sKey = iplayer.Name.ToLower
                                    If Not bLayerIsValid Then
                                        If Not invalidLayers.ContainsKey(sKey) Then
                                            invalidLayers.Add(sKey, My.Resources.sLayerBroken2)
                                        End If
                                    Else
                                        If Not foundLayers.Contains(pStepLayerInfo.Name.ToLower) Then
                                            foundLayers.Add(pStepLayerInfo.Name.ToLower, sKey)
                                        End If
                                    End If
                                Catch ex As Exception
                                    LogException("Exception accessing layer in 2nd enumeration for '" & pStepLayerInfo.Name & "'", ex)
                                End Try
                            Next
                        End If 'count
                    End If 'SearchOption2 <> enumLayerSearchOption.None
                Else
                    Log("Layer '" & pStepLayerInfo.Name & "' has been marked as invalid. Skipped.")
                End If 'bLayerHashtable
                ' A LayerInfo with no found layer, whose name matches no invalid layer,
                ' counts as not found.
                sKey = pStepLayerInfo.Name.ToLower
                ' Example: LayerInfo "Roads" whose only match has no feature class is recorded in
                ' invalidLayers as "roads", so it is not also reported as not found. A LayerInfo
                ' "Rivers" with no match at all goes into notFoundLayers.
                If Not foundLayers.Contains(sKey) And Not invalidLayers.Contains(sKey) AndAlso _
                    Not notFoundLayers.Contains(sKey) Then
                    notFoundLayers.Add(sKey, pStepLayerInfo.Name)
                End If
            Next pStepLayerInfo

            ' When both kinds exist, only the invalid layers are reported. The Substring call
            ' trims the trailing ", ". Example: keys roads and rivers give "<sLayerInvalidSource>
            ' - roads, rivers", in the Hashtable's unspecified key order.
            If invalidLayers.Count > 0 Then
                sMsg = My.Resources.sLayerInvalidSource & " - "

                For Each sKey In invalidLayers.Keys
                    sMsg &= sKey & ", "
                Next
                sMsg = sMsg.Substring(0, sMsg.Length - 2)
                Return False
            ElseIf notFoundLayers.Count > 0 Then 'Not invalid Layers neither found layers
                sMsg = My.Resources.sLayerNotFound & " - "
                For Each sKey In notFoundLayers.Keys
                    sMsg &= sKey & ", "
                Next
                sMsg = sMsg.Substring(0, sMsg.Length - 2)
                Return False
            End If

            ' bNoneFound is never changed in this function, so reaching this line returns True. An
            ' exception falls to the empty Catch, and the function then returns its default,
            ' False, with sMsg possibly unchanged.
            Return bNoneFound

        Catch ex As Exception
        Finally
            foundLayers = Nothing
            notFoundLayers = Nothing
            invalidLayers = Nothing
        End Try

    End Function

    ''' <summary>
    ''' FireAllLayers is somewhat laborious, but does the following:
    '''   - Takes a list of layerNames and turns visibility on/off
    '''   - Takes a list of layers and set selectibility on/off
    '''   - Takes a list of layers and specify on/off TOC highlight
    ''' </summary>
    ''' <param name="layerInfoList">a collection of LayerInfo objects</param>
    ''' <param name="bUsingClassicSnapping">whether the classic snapping environment is used</param>
    ''' <returns>False when a layer's settings cannot be applied</returns>
    ''' <remarks>
    ''' This makes several refresh calls.
    ''' </remarks>
    Private Function FireAllLayers(ByVal layerInfoList As IList, ByVal bUsingClassicSnapping As Boolean) As Boolean
        ' These four lists collect layers whose TOC highlight or visibility was set, so that
        ' highlighting and contents refresh happen once after all LayerInfos are processed.
        Dim lyrsToggleTocOn As New ArrayList
        Dim lyrsToggleTocOff As New ArrayList
        Dim lyrsToggleOn As New ArrayList
        Dim lyrsToggleOff As New ArrayList

        Log("FireAllLayers")
        Dim pLayers As FindLayersInMap
        ' Layers are searched in the focus map, which FireActivateDataFrame has just set for the
        ' step.
        pLayers = New FindLayersInMap(mApp.FocusMap, False)

        Dim pStepLayerInfo As LayerInfo
        Dim iplayer As ESRI.ArcGIS.Carto.ILayer
        ' bNoneFound stays True unless ApplyStepSettingsTolayer fails. It is the function's
        ' result, so True means every layer's settings were applied. bLayerFound tracks whether
        ' the first search reached a valid layer for the current LayerInfo.
        Dim bNoneFound As Boolean = True
        Dim bLayerFound As Boolean = False

        'Go thru and handle each Layer in the collection of PaletteLayerInfo,
        '   one at a time, setting the various aspects.
        For Each pStepLayerInfo In layerInfoList
            ' NOTE: Important to check mhtInvalidLayers only here and not within following loop.
            If Not mhtInvalidLayers.ContainsKey(pStepLayerInfo.Name) Then
                bLayerFound = False

                Dim colLayers As IList
                If mpLayerSearchOption1 = enumLayerSearchOption.byFeatureClass Then
                    colLayers = SearchByFeatureClass(pStepLayerInfo)
                ElseIf mpLayerSearchOption1 = enumLayerSearchOption.byLayerName Then
                    colLayers = SearchByLayerName(pStepLayerInfo)
                Else
                    colLayers = Nothing
                End If
                If (Not colLayers Is Nothing) AndAlso colLayers.Count > 0 Then
                    For Each iplayer In colLayers
                        'Check to see if layer is valid
                        Try
                            If iplayer.Valid Then
                                ' ApplyStepSettingsTolayer returns False only when it needed an
                                ' edit session for classic snapping and the user did not start
                                ' one. That ends both loops, and the step fails.
                                If Not ApplyStepSettingsTolayer(pStepLayerInfo, iplayer, bUsingClassicSnapping, lyrsToggleTocOn, lyrsToggleTocOff, lyrsToggleOn, lyrsToggleOff) Then
                                    bNoneFound = False
                                    Exit For
                                End If
                                bLayerFound = True
                            Else
                                ' An invalid layer is recorded under its own name, so a later
                                ' LayerInfo with that exact name is skipped by the check at the
                                ' top of the outer loop.
                                If Not mhtInvalidLayers.ContainsKey(iplayer.Name) Then
                                    mhtInvalidLayers.Add(iplayer.Name, My.Resources.sLayerBroken2)
                                End If
                            End If
                        Catch ex As Exception
                            LogException("Exception accessing layer in 1st enumeration for '" & pStepLayerInfo.Name & "'", ex)
                        End Try
                    Next iplayer
                    ' Leaves the outer loop too, so no further LayerInfos are processed after a
                    ' failure. The highlight and refresh below still run for the layers already
                    ' changed.
                    If Not bNoneFound Then Exit For
                End If
                colLayers = Nothing

                If mpLayerSearchOption2 <> enumLayerSearchOption.None Then
                    ' In First mode, the second search option runs only while no layer has
                    ' been found for this LayerInfo. In other modes, both options run. Either
                    ' way, the layers the second search finds get the step's settings.
                    If mpLayerResults = enumLayerSearchResults.First Then
                        'In this case, execute a 2nd search only when no layer has been found yet
                        If Not bLayerFound Then
                            If mpLayerSearchOption2 = enumLayerSearchOption.byFeatureClass Then
                                colLayers = SearchByFeatureClass(pStepLayerInfo)
                            ElseIf mpLayerSearchOption2 = enumLayerSearchOption.byLayerName Then
                                colLayers = SearchByLayerName(pStepLayerInfo)
                            End If
                        End If
                    Else
                        'Do it as part1
                        If mpLayerSearchOption2 = enumLayerSearchOption.byFeatureClass Then
                            colLayers = SearchByFeatureClass(pStepLayerInfo)
                        ElseIf mpLayerSearchOption2 = enumLayerSearchOption.byLayerName Then
                            colLayers = SearchByLayerName(pStepLayerInfo)
                        End If
                    End If 'First/All

                    'In this case, the 2nd search's layers are processed as in part1
                    If (Not colLayers Is Nothing) AndAlso colLayers.Count > 0 Then
                        For Each iplayer In colLayers
                            'Check to see if layer is valid
                            Try
                                If iplayer.Valid Then
                                    If Not ApplyStepSettingsTolayer(pStepLayerInfo, iplayer, bUsingClassicSnapping, lyrsToggleTocOn, lyrsToggleTocOff, lyrsToggleOn, lyrsToggleOff) Then
                                        bNoneFound = False
                                        Exit For
                                    End If
                                Else
                                    If Not mhtInvalidLayers.ContainsKey(iplayer.Name) Then
                                        mhtInvalidLayers.Add(iplayer.Name, My.Resources.sLayerBroken2)
                                    End If
                                End If
                            Catch ex As Exception
                                LogException("Exception accessing layer in 2nd enumeration for '" & pStepLayerInfo.Name & "'", ex)
                            End Try
                        Next iplayer
                        ' Same early exit after a failure in the second search.
                        If Not bNoneFound Then Exit For
                    End If 'count
                End If 'SearchOption2 <> enumLayerSearchOption.None
            Else
                Log("Layer '" & pStepLayerInfo.Name & "' has been marked as invalid. Skipped.")

            End If 'bLayerHashtable

        Next pStepLayerInfo

        Try
            'Toggle Highlights: First On, then Off:

            'Refresh the TOC
            Dim contentsView As DorvitoContentsView
            contentsView = New DorvitoContentsView(mApp.Document)
            ' Highlights are added first and removed afterwards. A layer that is in both lists
            ' therefore ends up not highlighted.
            If lyrsToggleTocOn.Count > 0 Then
                contentsView.AddToSelectedItems(lyrsToggleTocOn, True)
            End If
            If lyrsToggleTocOff.Count > 0 Then
                contentsView.RemoveFromSelectedItems(lyrsToggleTocOff, True)
            End If
            'Toggle visibility
            If lyrsToggleOn.Count > 0 Then
                ' Only layers whose visibility actually changed are refreshed in the contents
                ' view. The map itself is redrawn later through mbRefreshMap.
                contentsView.Refresh(lyrsToggleOn)
            End If
            If lyrsToggleOff.Count > 0 Then
                contentsView.Refresh(lyrsToggleOff)
            End If

        Catch ex As Exception
        End Try

        ' False only when a layer's settings could not be applied. Missing or broken layers do not
        ' fail the step here. They are reported through mhtInvalidLayers.
        Return bNoneFound
    End Function 'FireAllLayers

    ''' <summary>
    ''' Only snap agents the step turns Off must exist in MakeSnapAgent.SnapAgents. Agents turned On
    ''' and unchanged ones are not checked. An exception fails the check without a message.
    ''' </summary>
    Private Function CanFireSetSnapping(ByVal snappingList As IList, ByRef sMsg As String) As Boolean
        Log("CanFireSetSnapping")
        Dim pSnapAgentMaker As Editing.MakeSnapAgent
        Dim pSnapInfo As SnapAgentInfo
        Try
            pSnapAgentMaker = New Editing.MakeSnapAgent
            For Each pSnapInfo In snappingList
                If pSnapInfo.Snap <> StepInfo.enumChangeState.UNCHANGED Then
                    If pSnapInfo.Snap = StepInfo.enumChangeState.Off Then
                        If Not pSnapAgentMaker.SnapAgents.Contains(pSnapInfo.SnapAgent) Then
                            sMsg = String.Format(My.Resources.sSnapping, pSnapInfo.SnapAgent)
                            Return False
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            LogException("FireSetSnapping, exception:", ex)
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Adds or removes classic snap agents by name. It needs an edit session, which is only asked
    ''' for when at least one agent is not UNCHANGED. A list of unchanged agents succeeds without
    ''' prompting.
    ''' </summary>
    Private Function FireSetSnapping(ByVal snappingList As IList) As Boolean
        Log("FireSetSnapping")
        Dim pSnapInfo As SnapAgentInfo
        Try
            For Each pSnapInfo In snappingList
                If pSnapInfo.Snap <> StepInfo.enumChangeState.UNCHANGED Then
                    Dim sMsg As String = My.Resources.sSnappingStartEditing
                    ' After the user agrees once, editing is running, so later agents in the list
                    ' pass this check without another prompt.
                    If Not IsEditing(sMsg) Then
                        Return False
                    End If
                    If pSnapInfo.Snap = StepInfo.enumChangeState.Off Then
                        mpSnapping.RemoveSnapAgent(pSnapInfo.SnapAgent)
                        mbUpdateSnap = True
                    ElseIf pSnapInfo.Snap = StepInfo.enumChangeState.[On] Then
                        mpSnapping.AddSnapAgent(pSnapInfo.SnapAgent)
                        mbUpdateSnap = True
                    End If
                End If
            Next
            ' Also true when ApplyStepSettingsTolayer set the flag earlier in DoIt. The refresh is
            ' done here and the flag cleared, so DoIt's Finally block does not refresh again.
            If mbUpdateSnap Then
                '   Making a call to update the snapping window (Update simply forces the SnapAgents to be added to the Shadow Object Library(SOL):
                mpBaseEditor.SnappingWindow.RefreshContents()
                mbUpdateSnap = False
            End If
        Catch ex As Exception
            LogException("FireSetSnapping, exception:", ex)
            Return False
        End Try
        Return True
    End Function

    ''' <param name="snappingList">the step's snapping commands</param>
    ''' <returns>False when a snapping command fails</returns>
    Private Function FireSnappingCmdItems(ByVal snappingList As IList) As Boolean
        ' Runs the step's snapping commands so that each command's checked state matches its On or
        ' Off setting. The command whose guid matches snapVertexGUID is ordered specially: turned
        ' on before all others, or turned off after all others. The first command that fails stops
        ' the rest.
        Log("FireSnappingCmdItems")
        Try
            Dim pSnapInfo As SnapCommandItem
            Dim manipulateCmdItem As New ManipulateCommandItems(mApp.Application)
            ' The guid is compared without regard to case against each command's SnapGuid. Only
            ' the first match is treated specially.
            Dim snapVertexGUID As String = "805415a1-3ff2-4134-a81c-9e3796d22d60"
            Dim snapVertexCmd As SnapCommandItem = Nothing
            For Each pSnapInfo In snappingList
                If pSnapInfo.SnapGuid.ToLower.CompareTo(snapVertexGUID.ToLower) = 0 Then
                    snapVertexCmd = pSnapInfo
                    Exit For
                End If
            Next
            If Not (snapVertexCmd Is Nothing) Then
                If snapVertexCmd.Snap = StepInfo.enumChangeState.[On] Then
                    If Not ExecuteSnapCommand(snapVertexCmd, manipulateCmdItem) Then
                        Return False
                    End If
                End If
            End If
            ' Every other command is toggled in list order, skipping UNCHANGED ones. snapVertexCmd
            ' is excluded here because it is handled before or after this loop.
            For Each pSnapInfo In snappingList
                If Not pSnapInfo Is snapVertexCmd Then
                    If pSnapInfo.Snap <> StepInfo.enumChangeState.UNCHANGED Then
                        If Not ExecuteSnapCommand(pSnapInfo, manipulateCmdItem) Then
                            Return False
                        End If
                    End If
                End If
            Next
            ' snapVertexCmd, when set to Off, is toggled only after all other commands have run.
            If Not (snapVertexCmd Is Nothing) Then
                If snapVertexCmd.Snap = StepInfo.enumChangeState.Off Then
                    If Not ExecuteSnapCommand(snapVertexCmd, manipulateCmdItem) Then
                        Return False
                    End If
                End If
            End If
        Catch ex As Exception
            LogException("FireSnappingCmdItems, exception:", ex)
            Return False
        End Try
        Return True
    End Function

    ''' <param name="pSnapCmd">the snapping command to toggle</param>
    ''' <param name="pFireCmds">reference to a ManipulateCommandItems</param>
    ''' <returns>False when the command could not be executed</returns>
    Private Function ExecuteSnapCommand(ByVal pSnapCmd As SnapCommandItem, ByVal pFireCmds As ManipulateCommandItems) As Boolean
        ' Executes the command only when its checked state differs from the wanted state, so a
        ' command already in that state is not run again. An unknown guid or an exception leaves
        ' the result True.
        Dim bRet As Boolean = True
        Try
            Dim theICmdItem As ICommandItem = Nothing
            theICmdItem = pFireCmds.GetCommandItem(pSnapCmd.SnapGuid)
            Dim bExecute As Boolean = False
            If Not theICmdItem Is Nothing Then
                ' Example: Snap = On while the command is unchecked → execute. Snap = On while it
                ' is already checked → nothing. UNCHANGED never executes.
                If pSnapCmd.Snap = StepInfo.enumChangeState.Off And theICmdItem.Command.Checked Then
                    bExecute = True
                ElseIf pSnapCmd.Snap = StepInfo.enumChangeState.[On] And (Not theICmdItem.Command.Checked) Then
                    bExecute = True
                End If
            End If
            If bExecute Then
                bRet = pFireCmds.ExecuteCommandItem(theICmdItem, "",
                                                    My.Resources.sExecuteSnapping,
                                                    My.Resources.sExecuteSnappingCaption)

            End If
        Catch ex As Exception
        End Try
        Return bRet
    End Function


    ''' <summary>
    ''' All code within has been moved to FireCmdItem() method
    ''' </summary>
    ''' <param name="cmdItems">the step's command items</param>
    ''' <param name="bExecute">when False, only check that the commands can be fired</param>
    ''' <param name="sMsg">set to the reason when a command cannot be fired</param>
    Private Function FireAllCmdItems(ByVal cmdItems As IList, Optional ByVal bExecute As Boolean = True, Optional ByRef sMsg As String = "") As Boolean
        ' Fires, or in check mode validates, every command of the step in order and stops at the
        ' first failure. sMsg, which FireCmdItem fills, holds the reason when checking.
        Try
            Log("FireAllCmdItems")
            If cmdItems.Count = 0 Then
                Return True
            End If
            Dim currentTool As ICommandItem = mApp.Application.CurrentTool
            Dim theICmdInfo As ArcCommandItemConfig
            Dim manipulateCmdItem As New ManipulateCommandItems(mApp.Application)
            '1st iteration
            For Each theICmdInfo In cmdItems
                If (Not FireCmdItem(theICmdInfo, manipulateCmdItem, bExecute, sMsg)) Then
                    Return False
                End If
            Next
            ' Check mode ends after the first pass. Activating a tool only makes sense when the
            ' commands were actually run.
            If Not bExecute Then
                Return True
            End If
            '2nd iteration
            If cmdItems.Count > 1 Then
                ' With several commands, the first one in list order that SetActiveTool accepts
                ' becomes the active tool. With a single command, its execution in the first pass
                ' stands alone.
                For Each theICmdInfo In cmdItems
                    If manipulateCmdItem.SetActiveTool(mApp.Application, theICmdInfo.msProgId) Then
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            LogException("FireAllCmdItems, exception:", ex)
            Return False
        End Try
        Return True
    End Function 'FireAllCmdItems

    ''' <param name="pCmdInfo">current CommandInfo from the collection</param>
    ''' <param name="pFireCmds">reference to a ManipulateCommandItems</param>
    ''' <param name="bExecute">boolean value if <> False then EXECUTE the tool, else simply confirm that it can be set</param>
    ''' <param name="sMsg">string message passed by reference to be set if the tool cannot be set</param>
    ''' <returns>false when the tool cannot be set or executed</returns>
    Private Function FireCmdItem(ByVal pCmdInfo As ArcCommandItemConfig,
                                 ByVal pFireCmds As ManipulateCommandItems,
                                 ByVal bExecute As Boolean,
                                 Optional ByRef sMsg As String = "") As Boolean
        ' Looks up the command item by ProgID. In execute mode it passes the configured parameters
        ' and runs it. In check mode it only requires the command to be enabled. A command that
        ' cannot be found fails in both modes with sMsg set.
        Dim theICmdItem As ICommandItem = Nothing
        Dim bRet As Boolean = False
        theICmdItem = pFireCmds.GetCommandItem(pCmdInfo.msProgId)
        If Not theICmdItem Is Nothing Then
            If bExecute Then
                '04-Jul-2011: set params .. 
                Dim commandParams As Dorvito.Apps.TaskAssistantSDK.ArcGIS.ICommandParams = Nothing
                ' Commands that do not implement ICommandParams cannot be cast. They run without
                ' parameters, and the failed cast is not an error.
                Try
                    commandParams = CType(theICmdItem.Command, Dorvito.Apps.TaskAssistantSDK.ArcGIS.ICommandParams)
                Catch ex As Exception
                    commandParams = Nothing
                End Try
                If Not commandParams Is Nothing Then
                    Try
                        ' Parameters are cleared even when msParams is empty, so values set for a
                        ' command by an earlier step or palette click are not reused.
                        commandParams.ClearParameters()
                    Catch ex As Exception
                        LogException("Warning: '" & pCmdInfo.msProgId & "' cannot clear ICommandParams interface: ", ex)
                    End Try
                    If Not pCmdInfo.msParams Is Nothing AndAlso pCmdInfo.msParams.Length > 0 Then
                        Log("FireCmdItem: '" & pCmdInfo.msProgId & "' has parameters: " & pCmdInfo.msParams)
                        Try
                            commandParams.SetParameters(pCmdInfo.msParams)
                        Catch ex As Exception
                            LogException("Warning: '" & pCmdInfo.msProgId & "' cannot set ICommandParams interface: ", ex)
                        End Try
                    End If
                End If
                bRet = pFireCmds.ExecuteCommandItem(theICmdItem, "", My.Resources.sExecuteCommand, My.Resources.sExecuteCommandCaption)
            Else
                ' In check mode a disabled command fails the evaluation. Its ProgID goes into the
                ' message.
                If theICmdItem.Command.Enabled Then
                    bRet = True
                Else
                    sMsg = String.Format(My.Resources.sExecuteCommand1, pCmdInfo.msProgId)
                End If
            End If
        Else
            sMsg = String.Format(My.Resources.sExecuteCommand2, pCmdInfo.msProgId)
        End If
        Return bRet
    End Function

    ''' <summary>
    ''' Runs, or in check mode looks up, each GP item by name in the document's folder and stops at
    ''' the first failure. An empty list succeeds at once. Any exception is logged and returns
    ''' False.
    ''' </summary>
    Private Function FireAllGPItems(ByVal gpItems As IList, Optional ByVal bExecute As Boolean = True, Optional ByRef sMsg As String = "") As Boolean
        Try
            Log("FireAllGPItems")
            'This iterates thru all step's GP items and executes them (by names).
            If gpItems.Count = 0 Then
                Return True
            End If
            Dim theGPInfo As GPItemConfig
            Dim gpManipulator As New ManipulateGPItems(mApp.Application)


            ' The folder is resolved as in the palette click handler: the document's folder, or
            ' the Personal folder plus "\ArcGIS" when the document has none.
            Dim folder As String = ""
            Try
                Dim pDocInfo As IDocumentInfo2 = CType(mApp.Document, IDocumentInfo2)
                folder = pDocInfo.Folder
                If folder Is Nothing Then
                    folder = ""
                End If
                If folder.Length = 0 Then
                    folder = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

                    folder += "\ArcGIS"
                End If
            Catch ex As Exception
            End Try

            For Each theGPInfo In gpItems
                If bExecute Then
                    If Not gpManipulator.ExecuteGPItem(theGPInfo.msName, folder, My.Resources.sExecuteGP, My.Resources.sExecuteGPCaption) Then
                        Return False
                    End If
                Else
                    ' In check mode an item that ManipulateGPItems cannot find fails the
                    ' evaluation, and the item's ToString text goes into the message.
                    If gpManipulator.GetGPItem(theGPInfo.msName, folder) Is Nothing Then
                        sMsg = String.Format(My.Resources.sExecuteGPTool, theGPInfo.ToString())
                        Return False
                    End If
                End If

            Next
        Catch ex As Exception
            LogException("FireAllGPItems, exception:", ex)
            Return False
        End Try

        Return True
    End Function


#End Region 'Fire all...

    ''' <summary>
    ''' Returns True when an edit session is running. Otherwise it shows sMsg and asks the user to
    ''' start editing. Yes runs the Start Editing command, while No or Cancel start nothing. The
    ''' result is whether editing is running afterwards, so a start that failed or was cancelled
    ''' still returns False.
    ''' </summary>
    Private Function IsEditing(ByVal sMsg As String) As Boolean
        If mpBaseEditor.IsEditing Then
            Return True
        Else
            If MsgBox(sMsg & " " & My.Resources.sStartEditing, MsgBoxStyle.YesNoCancel Or _
                                                                MsgBoxStyle.ApplicationModal Or _
                                                                MsgBoxStyle.Information, _
                      My.Resources.sStartEditingCaption) = MsgBoxResult.Yes Then
                mpFireCmds.ExecuteCommandItem("esriEditor.StartEditingCommand.1", _
                                              My.Resources.sStartEditingError1, _
                                              My.Resources.sStartEditingError2 & vbNewLine & My.Resources.sStartEditingError3, _
                                              My.Resources.sStartEditingErrorCaption)
            End If
            ' The editor is asked again, not the dialog's answer, because Start Editing can fail
            ' or ask the user for a workspace.
            Return mpBaseEditor.IsEditing
        End If
    End Function

    ''' <summary>
    ''' iterates thru the collection of CommandItemConfigs (StepInfo's collection) and adds
    ''' an ArcCommandItemConfig for each one to the TaskAssistant's collection
    ''' </summary>
    ''' <param name="cmdList">StepInfo's CommandItems collection of CommandItemConfigs</param>
    ''' <param name="gpList">StepInfo's GPItems collection</param>
    ''' <remarks>Called only by DoIt</remarks>
    Private Sub AttachPaletteItems(ByVal cmdList As IList, ByVal gpList As IList)

        ' The palette always starts empty, so it never keeps items of the previous step, even when
        ' this step has no commands.
        mpTaskAssistant.ResetPalette()

        ' With mbIncludeGPItemsOnPalette False, the second condition is always true, so only an
        ' empty command list causes the early return.
        If cmdList.Count = 0 AndAlso (gpList.Count = 0 OrElse Not mbIncludeGPItemsOnPalette) Then
            Return
        End If

        'The CommandItem object allows access to the Command's bitmaps, command name, tooltip message, etc.
        Dim pCmd As ICommandItem
        Dim pItemCfg As ArcCommandItemConfig
        Dim manipulateCmdItem As New ManipulateCommandItems(mApp.Application)
        For Each pItemCfg In cmdList
            ' Commands whose ProgID cannot be resolved are left off the palette without a message.
            ' FireAllCmdItems reports them separately when the step runs.
            pCmd = manipulateCmdItem.GetCommandItem(pItemCfg.msProgId)
            If Not pCmd Is Nothing Then
                Dim bmpTooltip As Bitmap = Nothing
                Try
                    If TypeOf pCmd Is ESRI.ArcGIS.esriSystem.ICommand Then
                        ' The command's bitmap handle is converted to a GDI+ Bitmap for the
                        ' palette. Items that do not implement ICommand, or whose conversion
                        ' throws, get no bitmap.
                        bmpTooltip = Esri.Dorvito.Common.BitmapConverter.CreateGdiplusBitmapFromHBITMAP(CType(pCmd, ESRI.ArcGIS.esriSystem.ICommand).Bitmap)
                    Else
                        bmpTooltip = Nothing
                    End If
                Catch ex As Exception
                    bmpTooltip = Nothing
                End Try

                'Pass the real category instead of "<Workflow Command>"
                mpTaskAssistant.AddItemToPalette(New ArcCommandItemConfig(pItemCfg.msProgId,
                                                                          pCmd.Category(),
                                                                          pCmd.Caption(),
                                                                          "",
                                                                          pCmd.Name(),
                                                                          pCmd.Tooltip(),
                                                                          pItemCfg.msParams,
                                                                          bmpTooltip))
            End If
        Next

        ' The palette is redrawn once, after all items have been added.
        mpTaskAssistant.UpdatePalette(Nothing)

    End Sub

    ''' <summary>
    ''' Returns a new list that may be empty but is never Nothing: either the single first feature
    ''' layer matching the LayerInfo name, or all matching layers, depending on mpLayerResults.
    ''' Without a map, the focus map is searched.
    ''' </summary>
    Private Function SearchByFeatureClass(ByVal pLayerInfo As LayerInfo, Optional ByVal ipMap As IMap = Nothing) As IList
        Dim pFindLayers As FindFeatureLayersInMap
        Dim bSearchByFeatureClassName As Boolean
        ' If(ipMap, …) returns the focus map only when ipMap is Nothing. CanFireAllLayers passes
        ' the step's data frame, and FireAllLayers passes no map.
        pFindLayers = New FindFeatureLayersInMap(If(ipMap, mApp.FocusMap))
        bSearchByFeatureClassName = True

        Dim theFeatureLayer As IFeatureLayer
        Dim colLayers As ArrayList = New ArrayList
        If mpLayerResults = enumLayerSearchResults.First Then
            theFeatureLayer = pFindLayers.FindFeatureLayer(pLayerInfo.Name, bSearchByFeatureClassName)
            If Not theFeatureLayer Is Nothing Then
                colLayers.Add(theFeatureLayer)
            End If
        Else
            Dim pList As IList = pFindLayers.FindFeatureLayers(pLayerInfo.Name, bSearchByFeatureClassName)
            If (Not pList Is Nothing) AndAlso pList.Count > 0 Then
                colLayers.AddRange(pList)
            End If
        End If
        Return colLayers
    End Function

    Private Function SearchByLayerName(ByVal pLayerInfo As LayerInfo, Optional ByVal ipMap As IMap = Nothing) As IList
        Dim pFindLayers As FindLayersInMap
        ' FindLayersInMap is created with False, as in FireAllLayers and CanFireAllLayers, so both
        ' searches match layers the same way.
        pFindLayers = New FindLayersInMap(If(ipMap, mApp.FocusMap), False)

        Dim layerFound As ILayer
        Dim colLayers As ArrayList = New ArrayList
        ' The same First or All rule as SearchByFeatureClass applies, but the layer is matched
        ' by its name in the given map, or else in the focus map.
        If mpLayerResults = enumLayerSearchResults.First Then
            layerFound = pFindLayers.FindLayer(pLayerInfo.Name)
            If Not layerFound Is Nothing Then
                colLayers.Add(layerFound)
            End If
        Else
            Dim pList As IList = pFindLayers.FindLayers(pLayerInfo.Name)
            If (Not pList Is Nothing) AndAlso pList.Count > 0 Then
                colLayers.AddRange(pList)
            End If
        End If
        Return colLayers
    End Function


    ''' <summary>
    ''' Applies the step's visibility, TOC highlight, selectability and snapping settings to a layer.
    ''' </summary>
    ''' <param name="playerInfo">the step's settings for the layer</param>
    ''' <param name="iplayer">the layer found in the map</param>
    ''' <param name="bUsingClassicSnapping">whether the classic snapping environment is used</param>
    ''' <param name="colTOCOn">collects the layers to highlight in the TOC</param>
    ''' <param name="colTOCOff">collects the layers to unhighlight in the TOC</param>
    ''' <param name="colLayerOn">collects the layers turned visible</param>
    ''' <param name="colLayerOff">collects the layers turned invisible</param>
    ''' <returns>False when the snapping settings need an edit session that was not started.
    ''' A layer with an invalid source (FeatureClass = Nothing) is recorded as invalid.</returns>
    ''' <remarks>Called only by FireAllLayers</remarks>
    Private Function ApplyStepSettingsTolayer(ByVal playerInfo As LayerInfo,
                                              ByVal iplayer As ESRI.ArcGIS.Carto.ILayer,
                                              ByVal bUsingClassicSnapping As Boolean,
                                              ByVal colTOCOn As ArrayList,
                                              ByVal colTOCOff As ArrayList,
                                              ByVal colLayerOn As ArrayList,
                                              ByVal colLayerOff As ArrayList) As Boolean
        'Turn on or off the layer's visibility depending upon the LayerInfo settings
        If playerInfo.Visibility = StepInfo.enumChangeState.Off Then
            ' Visibility is only changed, and the layer only queued for refresh, when it differs
            ' from the wanted state. A layer that is already right causes no redraw.
            If iplayer.Visible = True Then
                iplayer.Visible = False
                colLayerOff.Add(iplayer)
                mbRefreshMap = True
            End If
        ElseIf playerInfo.Visibility = StepInfo.enumChangeState.[On] Then
            If iplayer.Visible = False Then
                iplayer.Visible = True
                colLayerOn.Add(iplayer)
                mbRefreshMap = True
            End If
        End If
        'Check TOC Highlight, if changed add it to list of layers to change
        If playerInfo.TOCHighlight = StepInfo.enumChangeState.Off Then
            ' Highlight changes are always queued, whatever the current highlight, because
            ' FireAllLayers applies them in one pass after all layers are processed.
            colTOCOff.Add(iplayer)

        ElseIf playerInfo.TOCHighlight = StepInfo.enumChangeState.[On] Then
            colTOCOn.Add(iplayer)
        End If


        If TypeOf iplayer Is IFeatureLayer Then
            'Then set the selectibility
            Dim theFLayer As ESRI.ArcGIS.Carto.IFeatureLayer
            theFLayer = CType(iplayer, IFeatureLayer)
            ' A feature layer without a feature class keeps the visibility and highlight changes
            ' already made, but skips selectability and snapping. It is recorded for DoIt's
            ' broken-layer message, and the result is still True.
            If theFLayer.FeatureClass Is Nothing Then
                mhtInvalidLayers.Add(playerInfo.Name, My.Resources.sLayerBroken)
                Log("ApplyStepSettingsTolayer: " & playerInfo.Name & " has a null feature class")

            Else
                If playerInfo.Selectable = StepInfo.enumChangeState.Off Then
                    If theFLayer.Selectable Then
                        theFLayer.Selectable = False
                        mbUpdateSelect = True
                    End If
                ElseIf playerInfo.Selectable = StepInfo.enumChangeState.[On] Then
                    If Not theFLayer.Selectable Then
                        theFLayer.Selectable = True
                        mbUpdateSelect = True
                    End If
                End If
                ' Per-layer snapping is only applied in the classic environment and only when one
                ' of edge, vertex or end is not UNCHANGED. Turning it on needs an edit session, so
                ' declining that prompt fails the whole step.
                If bUsingClassicSnapping AndAlso (Not (playerInfo.Edge = StepInfo.enumChangeState.UNCHANGED) Or _
                                                  Not (playerInfo.Vertex = StepInfo.enumChangeState.UNCHANGED) Or _
                                                  Not (playerInfo.[End] = StepInfo.enumChangeState.UNCHANGED)) Then
                    Dim sMsg As String = My.Resources.sLayerSnappingStartEditing
                    If Not IsEditing(sMsg) Then
                        Return False
                    End If
                    DoFeatureSnapping(theFLayer, playerInfo.Vertex, playerInfo.Edge, playerInfo.[End])
                    mbUpdateSnap = True
                End If
            End If
        End If
        Return True

    End Function 'ApplyStepSettingsTolayer

    ''' <summary>
    ''' See ArcMap's SnappingEnvironmentMenu class and ArcGISSDK examples:
    '''   SetupSnapping and ResetFeatureSnapping helper functions
    ''' </summary>
    ''' <param name="ipFLayer">the feature layer for which to set snapping to the feature</param>
    ''' <param name="tsVertex">the SnapInfo.bVertex setting</param>
    ''' <param name="tsEdge">the SnapInfo.bEdge setting</param>
    ''' <param name="tsEnd">the SnapInfo.bEnd setting</param>
    Private Sub DoFeatureSnapping(ByVal ipFLayer As IFeatureLayer, ByVal _
            tsVertex As StepInfo.enumChangeState, ByVal tsEdge As StepInfo.enumChangeState, ByVal tsEnd As StepInfo.enumChangeState)

        ' Changes the hit type of the layer's feature snap agent, or creates the agent when the
        ' layer has none.
        Dim pFSnapAgent As IFeatureSnapAgent
        Dim eHitType As esriGeometryHitPartType
        pFSnapAgent = mpSnapping.FeatureSnapAgent(ipFLayer)
        ' An existing agent keeps every bit whose setting is UNCHANGED. A new agent starts from
        ' esriGeometryPartNone, so only the bits set On appear. Example: no agent, vertex On, edge
        ' UNCHANGED, end On gives 0 + 1 + 16 = 17.
        If Not pFSnapAgent Is Nothing Then
            With pFSnapAgent
                eHitType = .HitType
                eHitType = ModifyHitType(eHitType, tsVertex, tsEdge, tsEnd)
                .HitType = eHitType
            End With
        Else

            eHitType = esriGeometryHitPartType.esriGeometryPartNone
            eHitType = ModifyHitType(eHitType, tsVertex, tsEdge, tsEnd)
            mpSnapping.AddFeatureSnapAgent(ipFLayer, eHitType)
        End If

    End Sub

    ''' <summary>
    ''' Modifies the arangement of bits in an Enum.
    ''' From StepInfo view: UNCHANGED = leave it as is, SETOFF = remove the bit, SETON = include it.
    ''' </summary>
    ''' <param name="eHitType">existing make-up of enumerated constant (ESRI)</param>
    ''' <param name="tsVertex">the vertex setting</param>
    ''' <param name="tsEdge">the edge setting</param>
    ''' <param name="tsEnd">the end vertex setting</param>
    ''' <returns>eHitType combined with new specifications</returns>
    ''' <remarks>
    '''  "include Vertex" = 1, "include Edge" = 4, "include Begin/End Vertex" = 16</remarks>
    Private Function ModifyHitType(ByVal eHitType As ESRI.ArcGIS.Geometry.esriGeometryHitPartType, ByVal tsVertex As StepInfo.enumChangeState,
                                   ByVal tsEdge As StepInfo.enumChangeState, ByVal tsEnd As StepInfo.enumChangeState) As ESRI.ArcGIS.Geometry.esriGeometryHitPartType

        ' Each part is subtracted only when its bit is set and added only when its bit is clear,
        ' so the arithmetic acts as a bit clear or set and never carries into another part.
        ' Example: start 5 (vertex + edge), vertex Off, edge UNCHANGED, end On gives 5 − 1 = 4,
        ' then 4 + 16 = 20.
        ModifyHitType = eHitType

        'Vertex = 1
        If CBool(ModifyHitType And esriGeometryHitPartType.esriGeometryPartVertex) Then 'VB: And op
            If tsVertex = StepInfo.enumChangeState.Off Then
                ModifyHitType = CType(ModifyHitType - esriGeometryHitPartType.esriGeometryPartVertex, esriGeometryHitPartType)
            End If
        Else
            If tsVertex = StepInfo.enumChangeState.[On] Then
                ModifyHitType = CType(ModifyHitType + esriGeometryHitPartType.esriGeometryPartVertex, esriGeometryHitPartType)
            End If
        End If

        'Edge = 4
        If CBool(ModifyHitType And esriGeometryHitPartType.esriGeometryPartBoundary) Then 'VB:And op
            If tsEdge = StepInfo.enumChangeState.Off Then
                ModifyHitType = CType(ModifyHitType - esriGeometryHitPartType.esriGeometryPartBoundary, esriGeometryHitPartType)
            End If
        Else
            If tsEdge = StepInfo.enumChangeState.[On] Then
                ModifyHitType = CType(ModifyHitType + esriGeometryHitPartType.esriGeometryPartBoundary, esriGeometryHitPartType)
            End If
        End If

        'End Vertex = 16
        If CBool(ModifyHitType And esriGeometryHitPartType.esriGeometryPartEndpoint) Then 'VB:And op
            If tsEnd = StepInfo.enumChangeState.Off Then
                ModifyHitType = CType(ModifyHitType - esriGeometryHitPartType.esriGeometryPartEndpoint, esriGeometryHitPartType)
            End If
        Else
            If tsEnd = StepInfo.enumChangeState.[On] Then
                ModifyHitType = CType(ModifyHitType + esriGeometryHitPartType.esriGeometryPartEndpoint, esriGeometryHitPartType)
            End If
        End If

    End Function

    ''' <summary>
    ''' Overridable so that a subclass can redirect the handler's logging. By default messages and
    ''' exceptions go to the default logger.
    ''' </summary>
    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub
End Class 'StepInfoExecuteHandler
