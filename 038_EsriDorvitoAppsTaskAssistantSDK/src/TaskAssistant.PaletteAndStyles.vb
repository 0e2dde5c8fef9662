#Region "Imports statements"

Imports System.Collections
Imports System.Collections.Specialized
Imports System.Configuration
Imports System.IO
Imports System.Runtime.InteropServices
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports Esri.Dorvito.Windows
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel
Imports System.Security.Permissions
Imports Esri.Dorvito.Common.CommonUtils
#End Region

Partial Public Class TaskAssistant
    Inherits Esri.Dorvito.Windows.Controls.BaseControl

#Region "Private variables"

#End Region

#Region "Menus and other controls"

#End Region

#Region "Control Event Handler Code"

    ''' <summary>
    ''' Add item to control palette toolbar menu. 
    ''' </summary>
    ''' <param name="pCmdItemConfig">ArcCommandItemConfig definition of persisted item</param>
    ''' <remarks></remarks>
    Public Sub AddItemToPalette(ByVal pCmdItemConfig As ArcCommandItemConfig)
        Dim mnuItem As New ArcGISToolStripMenuItem(pCmdItemConfig.msProgId, pCmdItemConfig.msCaption, pCmdItemConfig.msMessage, pCmdItemConfig.msParams, True)
        AddHandler mnuItem.ArcGISToolStripMenuItemClicked, AddressOf Me.ContextPaletteToolStripItem_Click
        ' The item's position in the dropdown is recorded before it is added. With two items
        ' already present, the new item's Tag is 2. UpdatePalette copies this Tag onto
        ' tbtnPalette, so the button reports which item it stands for.
        mnuItem.Tag = tbtnPalette.DropDownItems.Count
        If Not (pCmdItemConfig.mBmpImage Is Nothing) Then mnuItem.Image = pCmdItemConfig.mBmpImage
        tbtnPalette.DropDownItems.Add(mnuItem)
        tbtnPalette.Enabled = True
        tbtnPalette.Visible = True
    End Sub

    ''' <summary>
    ''' Called by parent control to add an item to control palette.
    ''' </summary>
    ''' <param name="pGPItemConfig">GPItemConfig class definition of persisted configuration item.</param>
    ''' <remarks>Called by control host.</remarks>
    Public Sub AddItemToPalette(ByVal pGPItemConfig As GPItemConfig)
        Dim mnuItem As New ArcGISToolStripMenuItem(pGPItemConfig.msName, pGPItemConfig.msDisplayName,
                                                        pGPItemConfig.msDescription, "", False)
        AddHandler mnuItem.ArcGISToolStripMenuItemClicked, AddressOf Me.ContextPaletteToolStripItem_Click
        ' Same position rule as the command overload: the Tag is the count before the Add, which
        ' is the zero-based index this item will take.
        mnuItem.Tag = tbtnPalette.DropDownItems.Count
        Dim bmpAppToUse As Bitmap = Nothing
        ' ImageListGP holds one icon per tool type, at positions 0, 1 and 2. Any other tool type
        ' gets no image, and UpdatePalette then shows the empty button image.
        If pGPItemConfig.mToolType = GPItemConfig.GPToolType.GPFunctionTool Then
            bmpAppToUse = ImageListGP.Images(0)
        ElseIf pGPItemConfig.mToolType = GPItemConfig.GPToolType.GPModelTool Then
            bmpAppToUse = ImageListGP.Images(1)
        ElseIf pGPItemConfig.mToolType = GPItemConfig.GPToolType.GPScriptTool Then
            bmpAppToUse = ImageListGP.Images(2)
        End If

        If Not bmpAppToUse Is Nothing Then
            mnuItem.Image = bmpAppToUse
        End If
        tbtnPalette.DropDownItems.Add(mnuItem)

        tbtnPalette.Enabled = True
        tbtnPalette.Visible = True
    End Sub

    ''' <summary>
    ''' Called by parent control to reset the control palette
    ''' </summary>
    ''' <remarks>Need for Arcmap.</remarks>
    Public Sub ResetPalette()
        ' remove the event listeners first
        Dim eO As System.Collections.IEnumerator
        Dim mnuItem As ToolStripMenuItem
        Try
            ' Handlers are removed before the items are cleared, so no dropped item keeps a click
            ' delegate pointing back at this control.
            eO = tbtnPalette.DropDownItems.GetEnumerator()
            While eO.MoveNext
                mnuItem = CType(eO.Current(), ToolStripMenuItem)
                If TypeOf mnuItem Is ArcGISToolStripMenuItem Then RemoveHandler CType(mnuItem, ArcGISToolStripMenuItem).ArcGISToolStripMenuItemClicked, AddressOf Me.ContextPaletteToolStripItem_Click
            End While
        Finally
            ' If GetEnumerator throws, eO is still Nothing. TypeOf Nothing is False here, so the
            ' Finally block adds no second exception.
            If TypeOf eO Is IDisposable Then
                TryCast(eO, IDisposable).Dispose()
            End If
        End Try

        tbtnPalette.ToolTipText = ""
        ' mEmptyButtonIndex must be a valid position in ImageListTA. It is also used whenever a
        ' palette item has no image.
        tbtnPalette.Image = ImageListTA.Images(mEmptyButtonIndex)
        ' Clearing the items empties the drop-down (setting DropDown to Nothing throws under Mono).
        tbtnPalette.DropDownItems.Clear()
        tbtnPalette.Enabled = False
        tbtnPalette.Visible = False
    End Sub

    ''' <summary>
    ''' Update palette with current menu item for binding to replaceable ArcGIS UID.
    ''' </summary>
    ''' <param name="mnuItem"></param>
    ''' <remarks></remarks>
    Public Sub UpdatePalette(ByVal mnuItem As ArcGISToolStripMenuItem)

        ' use the first menu item if no items
        If (mnuItem Is Nothing) AndAlso (tbtnPalette.DropDownItems.Count > 0) Then
            ' This cast requires the first entry to be an ArcGISToolStripMenuItem. Both
            ' AddItemToPalette overloads add only that type.
            mnuItem = CType(tbtnPalette.DropDownItems(0), ArcGISToolStripMenuItem)
        End If

        If Not mnuItem Is Nothing Then
            tbtnPalette.ToolTipText = mnuItem.ToolTip
            If mnuItem.Image Is Nothing Then
                tbtnPalette.Image = ImageListTA.Images(mEmptyButtonIndex)
            Else
                tbtnPalette.Image = mnuItem.Image
            End If

            tbtnPalette.Tag = mnuItem.Tag

            RefreshControlForArcmap()
        End If
    End Sub

    ''' <summary>
    ''' The selected item in the control palette.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e">ArcGISToolStripMenuItemEventArgs for the time clicked.</param>
    ''' <remarks>Handles the click event for the palette.</remarks>
    Private Sub ContextPaletteToolStripItem_Click(ByVal sender As Object, ByVal e As ArcGISToolStripMenuItemEventArgs)
        UpdatePalette(e.ArcGISToolStripMenuItem)

        ' In ArcMap the click is not handled inline; it is queued for Timer1. Only one event is
        ' kept, so a second click before the timer fires replaces the first.
        If mbRunningInArcmap Then
            mePaletteItemEventForTimer = e
            mWorkForTimer = enumWorkForTimer.enumWorkCmdMenuItemClicked
            Timer1.Start()
        Else
            OnPaletteItemClicked(e)
        End If

    End Sub
#End Region

#Region "Form Helper Methods"

    ''' <summary>
    ''' enable the form
    ''' </summary>
    ''' <param name="bEnable"></param>
    ''' <remarks></remarks>
    Public Sub EnableForm(ByVal bEnable As Boolean)
        ' frmValidationItems is only touched while steps are being validated.
        If ValidatingSteps() Then
            frmValidationItems.Enabled = bEnable
        End If
        ' Disabling hides tooltips; enabling does not bring them back.
        If Not bEnable Then HideTooltips(True)
    End Sub

    ''' <summary>
    ''' Called by parent control to initialize the component
    ''' </summary>
    ''' <remarks>Called by control host.</remarks>
    Public Sub Init()
        InitControl()
    End Sub

    ''' <summary>
    ''' Called by parent control to initialize the component
    ''' </summary>
    ''' <remarks>Called by control host.</remarks>
    Public Sub Reset()
        ResetControl()
    End Sub

    ''' <summary>
    ''' Used at startup to set default values, etc.
    ''' </summary>
    ''' <remarks>Required for ArcMap module</remarks>
    Private Sub ResetControl()
        mStyleFileActionOnOpenWorkflow = enumStyleFileReadAction.ProcessSeparately

    End Sub

    ''' <summary>
    ''' Initialization code.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitControl()

        ' mbInitCalled is set before any setup work. A later call returns at once, even if an
        ' earlier run failed partway.
        If mbInitCalled Then
            Log("InitControl - already initialized. Done.")
            Exit Sub
        End If


        Log("Begin InitControl")
        mbInitCalled = True
        ' Make sure to do the styles here since all other methods depend on them.
        mStyleFileActionOnOpenWorkflow = enumStyleFileReadAction.ProcessSeparately

        ' determine the execute mode
        Dim bExec As Boolean
        ' In the designer, config is never read and the mode is always design.
        If Me.DesignMode Then
            bExec = False
        Else
            bExec = TAConfig.Instance.ExecuteOnlyMode
        End If
        If bExec Then
            Mode = enumTAMode.modeExecuteOnly
        Else
            Mode = enumTAMode.modeCustomize
        End If

        ' initialize all of the dragndrop-related info
        mptInitial = Nothing
        mptMouse = Nothing
        mptMouseLoc = Nothing
        tvwsteps.AllowDrop = True
        tvwsteps.HideSelection = False
        tvwsteps.LabelEdit = False
        mCurrentWorkflow.FileName = ""

        ' clear the clipboard objects
        mNodeCut = Nothing

        ' ready for events. yahoo!
        mbIgnoreEvents = False

        ' ensure toolbar items disabled until a workflow is open
        If Not Me.DesignMode Then
            RestrictGUIOpenCloseMode = TAConfig.Instance.RestrictGUIOpenClose
            ResetPalette()
        End If
        EnableToolbarButtons(Nothing)
        EnableWorkflowMenuItems(False)
        EnableStepMenuItems(Nothing)

        ' ensure paste option disabled until clipboard data read
        mnuPasteStep.Enabled = False
        mnuPasteStepChildren.Enabled = False
        mnuPasteWorkflow.Enabled = False

        ' read the default settings for these show/hide menu options
        If Not Me.DesignMode Then
            ShowCheckBoxes = TAConfig.Instance.ShowCheckBoxes
            ' When the auto-check menu is hidden, AutoCheckOnSelect is forced on and the config
            ' value is ignored.
            If Not ShowAutoCheckOnSelectMenu Then
                AutoCheckOnSelect = True
            Else
                AutoCheckOnSelect = TAConfig.Instance.AutoCheckOnSelect
            End If
        End If

        ' display correct option for hide/show checkboxes
        If ShowCheckBoxes Then
            mnuShowCheckboxes.Text = My.Resources.sHideCheckboxes
        Else
            mnuShowCheckboxes.Text = My.Resources.sShowCheckboxes
        End If

        ' done menu settings
        mnuAutoCheck.Checked = AutoCheckOnSelect
        mbShowStepState = True                      ' to show or not to show the state (IndI vs. executor app)

        ' start the clipboardmonitor to check for data -- if available enable paste 
        ' values on the treeview navigation menu.
        If Not Me.DesignMode Then
            mClipboardMonitor.StartMonitoring(AddressOf Me.CheckClipboardData)

            'ConfigFile stuff
            mWorkflowReader = New WorkflowReader(Me)

            ' setup the default workflow file auto-open value
            Try
                mbAutoLoadWorkflows = TAConfig.Instance.AutoLoadWorkflows
            Catch ex As Exception
                LogException("InitControl, exception reading config for AutoLoadWorkflows:", ex)
                ' If the setting cannot be read, workflows are auto-loaded by default.
                mbAutoLoadWorkflows = True
            End Try

            ' done configfile stuff

            'Get the style info from the config file or create them if
            ' not found.
            LoadNodeStyles()

            'hook the style manager to the ImageList box
            mStyleManager = StepConfiguration.Instance.StyleManager
            ' The ImageList is attached only once the tree handle exists.
            If tvwsteps.Created Then tvwsteps.ImageList = mStyleManager.ImageList

            ' set the global context menu
            If (tvwsteps.ContextMenu Is Nothing) Then tvwsteps.ContextMenu = ctxmenuWorkflow
            Log("Contextmenu is '" & tvwsteps.ContextMenu.ToString)

            ' timer stuff to handle activex embedding problem in Arcmap
            mWorkForTimer = enumWorkForTimer.enumWorkDoNothing
            ' The timer stays stopped until a palette click queues work for it.
            Timer1.Interval = mDefDelay
            Timer1.Stop()
        End If

        ' The dirty flag is cleared before OnInitTaskAssistant is raised.
        mbIsDirty = False
        OnInitTaskAssistant(EventArgs.Empty)

        Log("Done InitControl")
    End Sub

    ''' <summary>
    ''' Override to pop up context toolbar in the proper location for Arcmap.
    ''' </summary>
    ''' <param name="objToShow"></param>
    ''' <param name="ptLocation"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub ShowPopup(ByVal objToShow As Object, ByVal ptLocation As Point)
        ' do the default behavior
        Dim sizTextBox As Size = MeasureText(tvwsteps.SelectedNode.Text())
        MyBase.ShowPopup(objToShow, New Point(ptLocation.X + sizTextBox.Width, ptLocation.Y))

    End Sub

    Private Function MeasureText(ByVal sText As String) As Size
        ' Measured with the tree's font so the width matches the drawn label.
        Dim sizeText As Size
        Using g As Graphics = MyBase.CreateGraphics()
            sizeText = g.MeasureString(sText, tvwsteps.Font).ToSize()
        End Using
        Return sizeText
    End Function

    ''' <summary>
    ''' Refresh the Arcmap window.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshControlForArcmap()
        If mbRunningInArcmap Then
            ' Erase and paint are posted rather than sent, so the repaint happens later from the
            ' message queue, erase first. This only happens inside ArcMap.
            PostMessage(MyBase.Handle(), WM_ERASEBKGND, IntPtr.Zero, IntPtr.Zero)
            PostMessage(MyBase.Handle(), WM_PAINT, IntPtr.Zero, IntPtr.Zero)
        End If
    End Sub


    '''<summary>
    ''' Clear the cut node objects.
    '''</summary>
    Private Sub ClearCutNode()
        If Not mNodeCut Is Nothing Then
            ' The workflow is marked dirty only if a cut node was actually pending.
            mbIsDirty = True
            mNodeCut = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Adds the Tags of all descendants depth-first, parent before children. nodCurrent's own Tag
    ''' is not added. A node with no children adds nothing.
    ''' </summary>
    Private Sub CollectNodes(ByVal arrSteps As ArrayList, ByVal nodCurrent As TreeNode)
        Dim node As TreeNode
        For Each node In nodCurrent.Nodes
            arrSteps.Add(node.Tag)
            If node.Nodes.Count > 0 Then
                CollectNodes(arrSteps, node)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first with the parent before its children. The start step itself is not
    ''' added; only steps after it are. bStarted is ByRef so callers can carry it across sibling
    ''' roots. If the start step is never met, nothing is added.
    ''' </summary>
    Private Sub CollectNodes(ByVal arrSteps As ArrayList, ByVal nodCurrent As TreeNode, ByVal ipStartStep As StepInfo, ByRef bStarted As Boolean)
        If bStarted Then
            arrSteps.Add(nodCurrent.Tag)
        Else
            If nodCurrent.Tag Is ipStartStep Then
                bStarted = True
            End If
        End If
        Dim node As TreeNode
        For Each node In nodCurrent.Nodes
            CollectNodes(arrSteps, node, ipStartStep, bStarted)
        Next
    End Sub

#End Region

#Region "Node Prop and Style helper methods"

    '''<summary>
    ''' Load the specified image from the assembly.
    '''</summary>
    '''<remarks></remarks>
    Private Function GetBitmap(ByVal sBitmapName As String) As Bitmap
        Dim myBitmap As Bitmap

        Try
            ' Resource names are taken relative to this type's namespace unless already qualified.
            ' A missing resource ends up in the Catch, and the method returns Nothing.
            If sBitmapName.StartsWith(Me.GetType().Namespace) Then
                myBitmap = New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(sBitmapName))
            Else
                myBitmap = New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType().Namespace & "." & sBitmapName))
            End If
        Catch ex As Exception
            LogException("GetBitmap. Exception accessing '" & sBitmapName & "':", ex)
            myBitmap = Nothing
        End Try
        Return myBitmap
    End Function

    Private Sub LoadNodeStyles()
        ' have the style manager load the information from the config file

        'set up the styles if not present
        ' first load them from the styleinfo file
        'load the "default" images
        Dim colIndexBase As New HybridDictionary()
        ' Keys must match the names in StyleManager.msDefaultStyles. An unknown name returns
        ' Nothing and fails at imageBaseIndex(0).
        colIndexBase.Add("Root", mDefaultRootIndex)
        colIndexBase.Add("Parent", mDefaultParentIndex)
        colIndexBase.Add("Task", mDefaultTaskIndex)
        colIndexBase.Add("Help", mDefaultHelpIndex)
        colIndexBase.Add("Mandatory", mDefaultMandatoryIndex)
        colIndexBase.Add("Warning", mDefaultWarningIndex)
        colIndexBase.Add("Information", mDefaultInformationIndex)
        Dim defstyle As StepInfoStyle = Nothing
        Dim sBaseStyle As String
        Dim bStyle As Boolean
        Dim imageBaseIndex As Integer()

        For Each sBaseStyle In StyleManager.msDefaultStyles
            Log("LoadNodeStyles: processing '" & sBaseStyle & "'...")
            bStyle = False
            With StepConfiguration.Instance.StyleManager
                defstyle = .DefaultStyle(sBaseStyle)
                If Not defstyle Is Nothing Then
                    If Not defstyle.DefaultImage Is Nothing Then
                        ' A default style is accepted only with a default image and a non-negative
                        ' index. One attempt is made to recompute the indices before a new style
                        ' is built.
                        If defstyle.ImageIndex >= 0 Then
                            bStyle = True
                        Else
                            .UpdateStyleImageIndeces(defstyle)
                            If defstyle.ImageIndex >= 0 Then
                                bStyle = True
                            End If
                        End If
                    End If
                End If

                If Not bStyle Then
                    ' make new style
                    Log("Making default style '" & sBaseStyle & "'")

                    Try
                        ' The first three entries of the array index into ImageListTA. A missing
                        ' key or a shorter array throws, which is logged, and that default style
                        ' is left out.
                        imageBaseIndex = CType(colIndexBase.Item(sBaseStyle), Integer())
                        defstyle = ReadWriteStepInfoStyle.MakeStyle(sBaseStyle, True,
                                                                    ImageListTA.Images(imageBaseIndex(0)),
                                                                    ImageListTA.Images(imageBaseIndex(1)),
                                                                    ImageListTA.Images(imageBaseIndex(2)))
                        .Add(defstyle, True)
                    Catch ex As Exception
                        LogException("Exception creating default style '" & sBaseStyle & "': ", ex)
                    End Try
                Else
                    Log("Default style '" & sBaseStyle & "' checks ok")
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Method to handle updating the various style indeces on a specific node or it's children.
    ''' </summary>
    ''' <param name="tNode"></param>
    ''' <param name="bRecurse"></param>
    ''' <remarks></remarks>
    Private Sub UpdateNodeStyles(ByVal tNode As TreeNode, ByVal bRecurse As Boolean)

        ' is the style being used on this step removed? If so, switch to a default style
        Dim sinfo As StepInfo = CType(tNode.Tag, StepInfo)
        ' A step whose style was removed from the manager is given the structural default for its
        ' position: root, leaf task or parent.
        If (StepConfiguration.Instance.StyleManager.RemovedStyles.Count > 0) AndAlso
            (Not sinfo.NodeStyle Is Nothing) AndAlso
            (StepConfiguration.Instance.StyleManager.RemovedStyles.Contains(sinfo.NodeStyle.Name)) Then
            If tNode.Parent Is Nothing Then
                sinfo.NodeStyle = StepConfiguration.Instance.StyleManager.RootStyle
            ElseIf tNode.Nodes.Count = 0 Then
                sinfo.NodeStyle = StepConfiguration.Instance.StyleManager.TaskStyle
            Else
                sinfo.NodeStyle = StepConfiguration.Instance.StyleManager.ParentStyle
            End If
        End If

        ' now do the refresh of the nodestyles
        RefreshNodeStyles(tNode, False)

        If bRecurse Then
            ' update all of the child node styles
            Dim tChildNode As TreeNode
            For Each tChildNode In tNode.Nodes
                UpdateNodeStyles(tChildNode, True)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Set the image index, font and color of this node according to NodeStyle and bRecurse.
    ''' </summary>
    ''' <param name="tNode">The tree node to change.</param>
    ''' <param name="bRecurse">Boolean to recursively change the node properties.</param>
    ''' <remarks></remarks>
    Private Sub RefreshNodeStyles(ByVal tNode As TreeNode, ByVal bRecurse As Boolean)

        Dim sinfo As StepInfo = CType(tNode.Tag, StepInfo)

        ' first check to ensure the imageindeces are correct. 
        ' - Keep this here for call from other sub
        If Not sinfo.NodeStyle Is Nothing Then
            ' Update to the NodeStyle to the current object in the manager
            sinfo.NodeStyle = StepConfiguration.Instance.StyleManager.FindStyle(sinfo.NodeStyle.Name)
        End If

        If tNode.IsExpanded Then
            tNode.ImageIndex = GetStyleImage(sinfo, enumStyleImageType.OpenImage, ShowStepState)
        Else
            tNode.ImageIndex = GetStyleImage(sinfo, enumStyleImageType.DefaultImage, ShowStepState)
        End If

        tNode.SelectedImageIndex = GetStyleImage(sinfo, enumStyleImageType.SelectedImage, ShowStepState)

        ' With no style, Color Nothing is Color.Empty and NodeFont is Nothing, so the node takes
        ' the tree's own color and font.
        Dim fontColor As Color = Nothing
        Dim nodeFont As Font = Nothing
        If Not sinfo.NodeStyle Is Nothing Then
            fontColor = sinfo.NodeStyle.FontColor
            nodeFont = New Font(tvwsteps.Font, sinfo.NodeStyle.FontStyle)
        End If

        ' change font color if evaluation is invalid or status is executed
        If ShowStepState Then
            If sinfo.Evaluation = StepInfo.enumStepEvaluation.mInvalid Then
                fontColor = Color.Gray
            ElseIf sinfo.Evaluation = StepInfo.enumStepEvaluation.mMissingLayer Then
                fontColor = Color.Gray
            End If

            ' Executed steps are greyed only under LockSteps or EnforceStepOrder, the same
            ' condition that selects the executed image.
            If (sinfo.Status = StepInfo.enumStepStatus.Executed) And (LockSteps Or EnforceStepOrder) Then
                fontColor = Color.Gray
            End If

        End If

        tNode.ForeColor = fontColor
        Dim oldFont As Font = tNode.NodeFont
        tNode.NodeFont = nodeFont
        If Not oldFont Is Nothing AndAlso Not oldFont Is nodeFont AndAlso Not oldFont Is tvwsteps.Font Then
            oldFont.Dispose()
        End If


        If bRecurse Then
            ' update all of the child node styles
            Dim tChildNode As TreeNode
            For Each tChildNode In tNode.Nodes
                RefreshNodeStyles(tChildNode, True)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Get an image index from the style manager using the step info pstep.
    ''' </summary>
    ''' <param name="pStep">The StepInfo object to check</param>
    ''' <param name="enumImageType">DEfaultImage, OpenImage, SelectedImage</param>
    ''' <param name="bInclStatusEval">Include the status and evaluation images, or the base only</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetStyleImage(ByVal pStep As StepInfo, ByVal enumImageType As enumStyleImageType, ByVal bInclStatusEval As Boolean) As Integer
        Dim iImageIndex As Integer
        ' With no step there is no tree position to go by, so the task style image is used, or 0
        ' if there is no task style.
        If pStep Is Nothing Then
            If Not mStyleManager.TaskStyle Is Nothing Then
                iImageIndex = mStyleManager.TaskStyle.ImageIndex
            Else
                iImageIndex = 0
            End If
            Return iImageIndex
        End If

        Dim tNode As TreeNode = pStep.TreeNode
        iImageIndex = -1
        If Not pStep.NodeStyle Is Nothing Then
            Select Case enumImageType
                Case enumStyleImageType.DefaultImage
                    iImageIndex = pStep.NodeStyle.ImageIndex
                    If bInclStatusEval Then
                        ' An executed step shows its executed image only while LockSteps or
                        ' EnforceStepOrder is set. That case wins over an invalid evaluation or a
                        ' missing layer, which share the invalid image.
                        If (pStep.Status = StepInfo.enumStepStatus.Executed) And (LockSteps Or EnforceStepOrder) Then
                            iImageIndex = pStep.NodeStyle.ExecutedImageIndex
                        ElseIf pStep.Evaluation = StepInfo.enumStepEvaluation.mInvalid Then
                            iImageIndex = pStep.NodeStyle.InvalidEvaluatedImageIndex
                        ElseIf pStep.Evaluation = StepInfo.enumStepEvaluation.mMissingLayer Then
                            iImageIndex = pStep.NodeStyle.InvalidEvaluatedImageIndex
                        End If
                    End If
                Case enumStyleImageType.OpenImage
                    iImageIndex = pStep.NodeStyle.OpenImageIndex
                    ' A negative index means the style has no image of that kind. Open and
                    ' selected images fall back to the base image. Each state variant falls back
                    ' to the base image of that state.
                    If iImageIndex < 0 Then iImageIndex = pStep.NodeStyle.ImageIndex
                    If bInclStatusEval Then
                        If (pStep.Status = StepInfo.enumStepStatus.Executed) And (LockSteps Or EnforceStepOrder) Then
                            iImageIndex = pStep.NodeStyle.ExecutedOpenImageIndex
                            If iImageIndex < 0 Then iImageIndex = pStep.NodeStyle.ExecutedImageIndex
                        ElseIf pStep.Evaluation = StepInfo.enumStepEvaluation.mInvalid Then
                            iImageIndex = pStep.NodeStyle.InvalidEvaluatedOpenImageIndex
                            If iImageIndex < 0 Then iImageIndex = pStep.NodeStyle.InvalidEvaluatedImageIndex
                        ElseIf pStep.Evaluation = StepInfo.enumStepEvaluation.mMissingLayer Then
                            iImageIndex = pStep.NodeStyle.InvalidEvaluatedOpenImageIndex
                            If iImageIndex < 0 Then iImageIndex = pStep.NodeStyle.InvalidEvaluatedImageIndex
                        End If
                    End If
                Case enumStyleImageType.SelectedImage
                    iImageIndex = pStep.NodeStyle.SelectedImageIndex
                    If iImageIndex < 0 Then iImageIndex = pStep.NodeStyle.ImageIndex
                    If bInclStatusEval Then
                        If (pStep.Status = StepInfo.enumStepStatus.Executed) And (LockSteps Or EnforceStepOrder) Then
                            iImageIndex = pStep.NodeStyle.ExecutedSelectedImageIndex
                            If iImageIndex < 0 Then iImageIndex = pStep.NodeStyle.ExecutedImageIndex
                        ElseIf pStep.Evaluation = StepInfo.enumStepEvaluation.mInvalid Then
                            iImageIndex = pStep.NodeStyle.InvalidEvaluatedSelectedImageIndex
                            If iImageIndex < 0 Then iImageIndex = pStep.NodeStyle.InvalidEvaluatedImageIndex
                        ElseIf pStep.Evaluation = StepInfo.enumStepEvaluation.mMissingLayer Then
                            iImageIndex = pStep.NodeStyle.InvalidEvaluatedSelectedImageIndex
                            If iImageIndex < 0 Then iImageIndex = pStep.NodeStyle.InvalidEvaluatedImageIndex
                        End If
                    End If
            End Select
        End If

        ' When the step's own style gives no image, the structural default style for its place in
        ' the tree is used instead.
        If iImageIndex < 0 Then
            iImageIndex = GetDefaultStyleImage(pStep, enumImageType, bInclStatusEval)
        End If
        Return iImageIndex
    End Function

    Private Function GetDefaultStyleImage(ByVal pStep As StepInfo, ByVal enumImageType As enumStyleImageType, ByVal bInclStatusEval As Boolean) As Integer
        Dim tNode As TreeNode = pStep.TreeNode
        Dim style As StepInfoStyle = Nothing
        Dim imageIndex As Integer = -1
        ' Root means no parent, Parent means it has children, and anything else is a Task.
        ' UpdateNodeStyles uses the same split, so a childless root still counts as Root.
        If tNode.Parent Is Nothing Then
            style = StepConfiguration.Instance.StyleManager.RootStyle
        ElseIf tNode.Nodes.Count > 0 Then
            style = StepConfiguration.Instance.StyleManager.ParentStyle
        Else
            style = StepConfiguration.Instance.StyleManager.TaskStyle
        End If

        If Not style Is Nothing Then
            Select Case enumImageType
                Case enumStyleImageType.DefaultImage
                    imageIndex = style.ImageIndex
                    If bInclStatusEval Then
                        If (pStep.Status = StepInfo.enumStepStatus.Executed) And (LockSteps Or EnforceStepOrder) Then
                            imageIndex = style.ExecutedImageIndex
                        ElseIf pStep.Evaluation = StepInfo.enumStepEvaluation.mInvalid Then
                            imageIndex = style.InvalidEvaluatedImageIndex
                        ElseIf pStep.Evaluation = StepInfo.enumStepEvaluation.mMissingLayer Then
                            imageIndex = style.InvalidEvaluatedImageIndex
                        End If
                    End If
                Case enumStyleImageType.OpenImage
                    imageIndex = style.OpenImageIndex
                    If imageIndex < 0 Then imageIndex = style.ImageIndex
                    If bInclStatusEval Then
                        If (pStep.Status = StepInfo.enumStepStatus.Executed) And (LockSteps Or EnforceStepOrder) Then
                            imageIndex = style.ExecutedOpenImageIndex
                            If imageIndex < 0 Then imageIndex = style.ExecutedImageIndex
                        ElseIf pStep.Evaluation = StepInfo.enumStepEvaluation.mInvalid Then
                            imageIndex = style.InvalidEvaluatedOpenImageIndex
                            If imageIndex < 0 Then imageIndex = style.InvalidEvaluatedImageIndex
                        ElseIf pStep.Evaluation = StepInfo.enumStepEvaluation.mMissingLayer Then
                            imageIndex = style.InvalidEvaluatedOpenImageIndex
                            If imageIndex < 0 Then imageIndex = style.InvalidEvaluatedImageIndex
                        End If
                    End If
                Case enumStyleImageType.SelectedImage
                    imageIndex = style.SelectedImageIndex
                    If imageIndex < 0 Then imageIndex = style.ImageIndex
                    If bInclStatusEval Then
                        If (pStep.Status = StepInfo.enumStepStatus.Executed) And (LockSteps Or EnforceStepOrder) Then
                            imageIndex = style.ExecutedSelectedImageIndex
                            If imageIndex < 0 Then imageIndex = style.ExecutedImageIndex
                        ElseIf pStep.Evaluation = StepInfo.enumStepEvaluation.mInvalid Then
                            imageIndex = style.InvalidEvaluatedSelectedImageIndex
                            If imageIndex < 0 Then imageIndex = style.InvalidEvaluatedImageIndex
                        ElseIf pStep.Evaluation = StepInfo.enumStepEvaluation.mMissingLayer Then
                            imageIndex = style.InvalidEvaluatedSelectedImageIndex
                            If imageIndex < 0 Then imageIndex = style.InvalidEvaluatedImageIndex
                        End If
                    End If
            End Select
        End If
        ' The final fallback is 0, so callers never receive a negative ImageIndex.
        If imageIndex < 0 Then imageIndex = 0
        Return imageIndex
    End Function

#End Region

#Region "Style Manager Event Handler"

    ''' <summary>
    ''' Handle the update all node styles event.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mStyleManager_StylesUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mStyleManager.StylesUpdated
        ' update the style -- this also gets called when the dialog is cancelled so 
        ' don't refresh the nodes if the list has not changed
        If (StepConfiguration.Instance.StyleManager.SavedStyles.Count > 0) Or (StepConfiguration.Instance.StyleManager.RemovedStyles.Count > 0) Then
            Dim tNode As TreeNode
            For Each tNode In tvwsteps.Nodes
                UpdateNodeStyles(tNode, True)
            Next

            ' Only a real style change marks the workflow dirty.
            mbIsDirty = True
        End If
        MyBase.Invalidate(True)
        MyBase.Update()
    End Sub

#End Region

#Region "Other Event Handlers"
    ''' <summary>
    ''' TaskAssistant GotFocus event handler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TaskAssistant_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        If LogEvents Then Log("TaskAssistant_GotFocus: give focus to the treeview")
        Dim bFocused As Boolean = False
        ' The description tooltip and the validation form take focus before the tree. If both are
        ' shown, the validation form is focused last and keeps focus. The tree is focused only if
        ' neither is shown.
        If Not frmDescTooltip Is Nothing AndAlso frmDescTooltip.Visible Then
            frmDescTooltip.BringToFront()
            frmDescTooltip.Focus()
            bFocused = True
        End If
        If ValidatingSteps Then
            frmValidationItems.BringToFront()
            frmValidationItems.Focus()
            bFocused = True
        End If
        If Not bFocused AndAlso (Not tvwsteps.Focused) Then
            tvwsteps.Focus()
        End If
    End Sub
#End Region


End Class
