' Hosts a property grid that edits one task step at a time, with a context menu, shortcut keys,
' clipboard and drag-and-drop support, and loading and saving of the designer configuration file.
' Assigning SelectedStep is the main path. It chooses which step properties the grid shows, starts
' an undo session in mpTxEditor, keeps a snapshot in mpResetStep for Reset, and raises
' BeforeSelectedStepInfo and AfterSelectedStepInfo around the swap. Grid edits, clears and pastes
' reach listeners through UpdateStep, while the mbIgnoreEvents flag hides change events the
' control causes itself. Every IStepConfiguration member forwards to the shared
' StepConfiguration.Instance. Setup runs once from OnCreateControl, and the per-user configuration
' file is written when the handle is destroyed.
Imports Esri.Dorvito.Common.IO
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Common.Logging
Imports Esri.Dorvito.Windows.Controls.BaseControls
Imports System.Environment
Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports Esri.Dorvito.Common.ConfigFile
Imports Esri.Dorvito.Windows.Component

''' <summary>
''' DefaultProperty points the designer at SelectedStep. That property is itself hidden from
''' browsing and does nothing in design mode.
''' </summary>
<System.ComponentModel.DefaultProperty("SelectedStep")> Public Class StepPropertyGrid
    Implements IStepConfiguration

#Region "Declarations"
    Public Const EnableAutoSave As Boolean = False
    Private mbPromptToSaveChanges As Boolean
    ''' <summary>
    ''' While True, the On... raisers for InitStepDesigner, BeforeSelectedStepInfo,
    ''' AfterSelectedStepInfo, NewStep, ResetStepEdits and UpdateStep return without raising, and
    ''' grid value changes are not forwarded. Code sets it around its own grid changes and must
    ''' clear it again afterwards, including on exceptions, or listeners stop hearing about edits.
    ''' </summary>
    Private mbIgnoreEvents As Boolean
    ''' <summary>
    ''' Filled from StepDesignConfig.Instance.DefaultConfigFile during LoadConfigFileOnStartup and
    ''' tried before the per-user file.
    ''' </summary>
    Private msDefaultConfigFile As String
    Private mbAutoSave As Boolean = False
    Private mbAutoSavePropertyWasSet As Boolean = False

    ''' <summary>
    ''' Mouse-down point in grid client coordinates. Point.Empty means no pending press. MouseMove
    ''' clears it once the pointer leaves the drag rectangle around it.
    ''' </summary>
    Private mptInitial As Point
    ''' <summary>
    ''' When True, DragEnter and DragOver accept a Copy effect without checking the dragged data.
    ''' </summary>
    Private mbDragging As Boolean

    ''' <summary>
    ''' Raised at the end of InitControl, after the startup configuration load and the start of
    ''' clipboard monitoring.
    ''' </summary>
    Public Event InitStepDesigner(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised for the outgoing step before the grid is cleared, so handlers still see the old step
    ''' as the selected object.
    ''' </summary>
    Public Event BeforeSelectedStepInfo(ByVal sender As Object, ByVal e As StepEventArgs)
    Public Event AfterSelectedStepInfo(ByVal sender As Object, ByVal e As StepEventArgs)
    Public Event NewStep(ByVal sender As Object, ByVal e As StepEventArgs)
    Public Event ResetStepEdits(ByVal sender As Object, ByVal e As StepEditEventArgs)
    ''' <summary>
    ''' Carries the step, the changed property label and its new value. Whole-step changes use the
    ''' label "All" and a Nothing value.
    ''' </summary>
    Public Event UpdateStep(ByVal sender As Object, ByVal e As StepPropertyEventArgs)

    ''' <summary>
    ''' Enables or disables both paste menu items according to the DataOk flag of its
    ''' ClipboardChanged event.
    ''' </summary>
    Private WithEvents mClipboardMonitor As ClipboardMonitor
    ''' <summary>
    ''' Declared WithEvents, so assigning it in OnAfterSelectedStepInfo moves the BeforeEditingItem
    ''' handler onto the newly selected step.
    ''' </summary>
    Private WithEvents mpCurrentStep As StepInfo

    ''' <summary>
    ''' Copy of the step taken when it was selected. ResetStep copies it back, so it must stay
    ''' untouched by grid edits.
    ''' </summary>
    Private mpResetStep As StepInfo
    Private mbStepIsNew As Boolean
    ''' <summary>
    ''' Set to 1 in InitControl and used to name the next new step. It only grows.
    ''' </summary>
    Private miNewStepCounter As Integer
    Private msUserConfigFile As String
    Private mbLogEvents As Boolean
    ' The undo and redo stacks of the selected step's edits.
    Private mpTxEditor As New TxEditor
    ''' <summary>
    ''' Guard that makes InitControl run its body once, even if OnCreateControl fires again.
    ''' </summary>
    Private mbInitControl As Boolean
    ''' <summary>
    ''' Once True, LoadConfigFileOnStartup returns at once without reading any file.
    ''' </summary>
    Private mbConfigFileWasLoaded As Boolean
    Private mbRunningInArcmap As Boolean
    ''' <summary>
    ''' HandleKeyEvent does nothing unless this is True. Setting RunningInArcmap to True also sets
    ''' it.
    ''' </summary>
    Private mbHandleShortCutKeysManually As Boolean
    ''' <summary>
    ''' May be Nothing. Code that reads it then falls back to edit templates on and classic snapping
    ''' off.
    ''' </summary>
    Private mHost As ITaskAssistantControlHost

#End Region

#Region "Create / Destroy"

    ''' <summary>
    ''' Puts the control into a neutral state only. Menu states, drag state, the new-step counter,
    ''' config loading and clipboard monitoring are set up later in InitControl, once the control is
    ''' created.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        mpCurrentStep = Nothing
        mbPromptToSaveChanges = False

        ' The monitor is created here, but it starts watching only in InitControl, with
        ' CheckClipboardData as its test.
        mClipboardMonitor = New ClipboardMonitor(components)
        mbIgnoreEvents = False

        mbLogEvents = False
        msUserConfigFile = ""
        mbInitControl = False
        mbConfigFileWasLoaded = False
        mbRunningInArcmap = False
        mbHandleShortCutKeysManually = False

        mHost = Nothing

    End Sub 'New

#End Region

#Region "Properties"
    ''' <summary>
    ''' Passes straight through to the inner grid's toolbar visibility.
    ''' </summary>
    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.Browsable(True), _
    System.ComponentModel.Description("Set whether to display the ToolBar at the top of the PropertyGrid.")> Public Property ToolbarVisible() As Boolean
        Get
            Return PropertyGrid1.ToolbarVisible
        End Get
        Set(ByVal Value As Boolean)
            PropertyGrid1.ToolbarVisible = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Public Property SelectedStep() As StepInfo
        Get
            ' SelectedObject is typed Object and is converted to StepInfo on return. Anything else
            ' placed in the grid directly would fail that conversion.
            Return PropertyGrid1.SelectedObject
        End Get
        Set(ByVal Value As StepInfo)
            ' In design mode the assignment is ignored entirely, so no events are raised and no
            ' undo session starts.
            If DesignMode = False Then
                If Not (PropertyGrid1.SelectedObject Is Nothing) Then
                    ' The Before event is raised while mbIgnoreEvents is still False. Setting the
                    ' flag first would silently drop it.
                    OnBeforeSelectedStepInfo(New StepEventArgs(PropertyGrid1.SelectedObject))
                    ' The flag hides any change events the grid raises while it lets go of the old
                    ' object.
                    mbIgnoreEvents = True
                    PropertyGrid1.SelectedObject = Nothing
                    mbIgnoreEvents = False
                End If
                ' The reset snapshot is dropped before the new value is checked, so assigning
                ' Nothing also leaves nothing to reset to.
                mbStepIsNew = False
                mpResetStep = Nothing

                If Not Value Is Nothing Then
                    With Value
                        Dim bUsingTemplates As Boolean = True
                        ' Without a host, template editing is assumed, the same default used by
                        ' WriteStepToString and BeforeEditingItem.
                        If Not mHost Is Nothing Then bUsingTemplates = mHost.UsingEditTemplates
                        Dim StepAttributes As System.ComponentModel.AttributeCollection

                        ' The attribute set decides which step properties the grid lists. A step
                        ' with no tree node, or a root node with no parent, shows only
                        ' always-visible properties. A child step shows template-editing or
                        ' task-editing properties depending on the host mode.
                        If .TreeNode Is Nothing Then
                            'keep at defaults because it hasn't initialized yet
                            StepAttributes = New System.ComponentModel.AttributeCollection(New Attribute() {New AlwaysVisibleAttribute() _
                        })
                        ElseIf .TreeNode.Parent Is Nothing Then
                            StepAttributes = New System.ComponentModel.AttributeCollection(New Attribute() {New AlwaysVisibleAttribute() _
                        })
                        Else
                            If bUsingTemplates Then
                                StepAttributes = New System.ComponentModel.AttributeCollection(New Attribute() {New TemplateEditingAttribute() _
                            })
                            Else
                                StepAttributes = New System.ComponentModel.AttributeCollection(New Attribute() {New TaskEditingAttribute() _
                            })
                            End If
                        End If
                        ' BrowsableAttributes must be set before SelectedObject is assigned, so
                        ' the grid builds its property list with the right filter.
                        PropertyGrid1.BrowsableAttributes = StepAttributes
                        .UpdatePropertyGridAttributes()
                    End With
                    PropertyGrid1.SelectedObject = Value
                    ' Starts a new undo and redo history for this step. The Undo and Redo menu
                    ' items then act on the selected step.
                    mpTxEditor.BeginEdit(Value)
                    ' The copy constructor snapshot taken here is what ResetStep restores. It
                    ' reflects the step as it was when selected, not as first created.
                    mpResetStep = New StepInfo(Value)
                    ' The refresh runs under the flag so values the grid re-reads do not reach
                    ' listeners as UpdateStep events.
                    mbIgnoreEvents = True
                    PropertyGrid1.Refresh()
                    If Not mpResetStep.Name Is Nothing Then
                        Log("SelectedStep - Name: '" & mpResetStep.Name & "'")
                    Else
                        Log("SelectedStep - Name: 'NOTHING'")
                    End If
                    Log("SelectedStep - Name: '" & mpResetStep.Name & "'")
                    mbIgnoreEvents = False
                    ' After the flag is cleared, OnAfterSelectedStepInfo enables Copy, rebinds
                    ' mpCurrentStep and disables Reset before raising the event.
                    OnAfterSelectedStepInfo(New StepEventArgs(Value))
                Else
                    ' Clearing the selection does not raise AfterSelectedStepInfo. Only the reset
                    ' item is disabled here.
                    EnableStepEditMenuItems(False)
                End If
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.Category("Internal"), System.ComponentModel.Description("Set at runtime to log events to the LogMonitor")> Public Property LogEvents() As Boolean
        Get
            Return mbLogEvents
        End Get
        Set(ByVal Value As Boolean)
            mbLogEvents = Value
        End Set
    End Property

    ''' <summary>
    ''' Used both for loading at startup and for writing on HandleDestroyed.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.Category("Internal"), System.ComponentModel.Description("Location of the local user designer configuration file")> Public ReadOnly Property LocalUserConfigFile() As String
        Get
            ' The path is worked out on first read and cached. HandleDestroyed reads this
            ' property, so the path is worked out before writing.
            If msUserConfigFile.Length = 0 Then
                msUserConfigFile = TAMCommon.CurrentUserXmlPath & "\" & StepDesignConfig.DefaultConfigFileName
            End If
            If msUserConfigFile.Length = 0 Then msUserConfigFile = Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location), StepDesignConfig.DefaultConfigFileName)
            Return msUserConfigFile
        End Get
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.Category("Internal"), System.ComponentModel.Description("Set a flag indicating whether the control is running in Arcmap or not.")> Public Property RunningInArcmap() As Boolean
        Get
            Return mbRunningInArcmap
        End Get
        Set(ByVal Value As Boolean)
            mbRunningInArcmap = Value
            ' Running inside ArcMap switches on manual shortcut handling. Setting the property
            ' back to False leaves that flag as it is.
            If mbRunningInArcmap Then mbHandleShortCutKeysManually = True
        End Set
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.Category("Internal"), System.ComponentModel.Description("Set the host for the control")> Public WriteOnly Property Host() As ITaskAssistantControlHost
        Set(ByVal value As ITaskAssistantControlHost)
            mHost = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.Category("Internal"), System.ComponentModel.Description("Flag to indicate if the key press 'logic' will be manual for menu shortcut keys")> Public Property HandleShortCutKeysManually() As Boolean
        Get
            Return mbHandleShortCutKeysManually
        End Get
        Set(ByVal Value As Boolean)
            mbHandleShortCutKeysManually = Value
        End Set
    End Property

#End Region

#Region "Event handlers"
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()

        ' InitControl guards itself with mbInitControl, so repeated create notifications do no
        ' further work.
        InitControl()

    End Sub

    Private Sub PropertyGrid1_SelectedGridItemChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.SelectedGridItemChangedEventArgs) Handles PropertyGrid1.SelectedGridItemChanged
        If mbLogEvents Then Log("StepDesigner.: PropertyGrid1_SelectedGridItemChanged. IgnoreEvents: " & mbIgnoreEvents)
        ' Only logs the old and new grid selections. The Try swallows any exception from a value's
        ' ToString, so logging cannot interrupt selection changes.
        Try
            If Not e.OldSelection Is Nothing And Not e.NewSelection Is Nothing Then
                If Not e.NewSelection.Value Is Nothing And Not e.OldSelection.Value Is Nothing Then
                    If mbLogEvents Then Log("StepDesigner.: " & e.NewSelection.Label & ": '" & e.NewSelection.Value.ToString & "', Old: " & e.OldSelection.Label & ": '" & e.OldSelection.Value.ToString & "'")
                ElseIf Not e.NewSelection.Value Is Nothing Then
                    If mbLogEvents Then Log("StepDesigner.: " & e.NewSelection.Label & ": '" & e.NewSelection.Value.ToString & ", Old:'" & e.OldSelection.Label & ": 'NOTHING'")
                ElseIf Not e.OldSelection.Value Is Nothing Then
                    If mbLogEvents Then Log("StepDesigner.: " & e.NewSelection.Label & ": 'NOTHING', Old: " & e.OldSelection.Label & ": '" & e.OldSelection.Value.ToString & "'")
                End If
            End If
        Catch Exc As Exception
        End Try
    End Sub

    Private Sub PropertyGrid1_PropertyValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropertyGrid1.PropertyValueChanged
        If mbLogEvents Then Log("StepDesigner.: PropertyGrid1_PropertyValueChanged. IgnoreEvents: " & mbIgnoreEvents)
        ' Changes the control makes itself under mbIgnoreEvents are neither logged further nor
        ' forwarded.
        If Me.mbIgnoreEvents Then Exit Sub
        If Not e.ChangedItem.Value Is Nothing Then
            If mbLogEvents Then Log("StepDesigner.: PropertyGrid1_PropertyValueChanged. " & e.ChangedItem.Label & ": '" & e.ChangedItem.Value.ToString & "'")
        Else
            If mbLogEvents Then Log("StepDesigner.: PropertyGrid1_PropertyValueChanged. " & e.ChangedItem.Label & ": 'NOTHING'")
        End If

        ' The label and value come from the changed grid item. For example, editing a property
        ' shown as "Name" to "Step 3" sends the selected step, "Name" and "Step 3".
        Dim eStep As StepPropertyEventArgs = New StepPropertyEventArgs(PropertyGrid1.SelectedObject, e.ChangedItem.Label, e.ChangedItem.Value)
        OnUpdateStep(eStep)
        ' Any forwarded edit makes Reset available. Selecting a step or resetting disables it
        ' again.
        EnableStepEditMenuItems(True)

    End Sub

    Protected Sub OnInitStepDesigner(ByVal e As System.EventArgs)
        If mbLogEvents Then Log("StepDesigner.: OnInitStepDesigner. IgnoreEvents: " & mbIgnoreEvents)
        If Me.mbIgnoreEvents Then Exit Sub
        RaiseEvent InitStepDesigner(Me, e)
    End Sub

    Protected Sub OnBeforeSelectedStepInfo(ByVal e As StepEventArgs)
        If mbLogEvents Then Log("StepDesigner.: OnBeforeSelectedStepInfo. IgnoreEvents: " & mbIgnoreEvents)
        If Me.mbIgnoreEvents Then Exit Sub
        RaiseEvent BeforeSelectedStepInfo(Me, e)
    End Sub

    Protected Sub OnAfterSelectedStepInfo(ByVal e As StepEventArgs)
        ' These three steps run before the mbIgnoreEvents check, so the Copy menu state and the
        ' bound step stay correct even when the event itself is suppressed.
        mnuCopyStep.Enabled = Not SelectedStep Is Nothing
        ' Rebinding here attaches BeforeEditingItem to the step now in the grid and detaches it
        ' from the previous one.
        mpCurrentStep = SelectedStep
        EnableStepEditMenuItems(False)

        If mbLogEvents Then Log("StepDesigner.: OnAfterSelectedStepInfo. IgnoreEvents: " & mbIgnoreEvents)
        If Me.mbIgnoreEvents Then Exit Sub
        RaiseEvent AfterSelectedStepInfo(Me, e)
    End Sub

    Protected Sub OnNewStep(ByVal e As StepEventArgs)
        ' mbStepIsNew is cleared before the event is raised, even when the event is then
        ' suppressed.
        mbStepIsNew = False
        If mbLogEvents Then Log("StepDesigner.: OnNewStep. IgnoreEvents: " & mbIgnoreEvents)
        If Me.mbIgnoreEvents Then Exit Sub
        RaiseEvent NewStep(Me, e)
    End Sub

    Protected Sub OnResetStepEdits(ByVal e As StepEditEventArgs)
        If mbLogEvents Then Log("StepDesigner.: OnResetStepEdits. IgnoreEvents: " & mbIgnoreEvents)
        If Me.mbIgnoreEvents Then Exit Sub
        RaiseEvent ResetStepEdits(Me, e)
    End Sub

    Protected Sub OnUpdateStep(ByVal e As StepPropertyEventArgs)
        If mbLogEvents Then Log("StepDesigner.: OnUpdateStep. IgnoreEvents: " & mbIgnoreEvents)
        If Me.mbIgnoreEvents Then Exit Sub
        RaiseEvent UpdateStep(Me, e)
    End Sub

    Private Sub PropertyGrid1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PropertyGrid1.MouseDown
        If Not SelectedStep Is Nothing Then
            ' Only the first press is recorded. Later presses keep the original point until
            ' MouseMove clears it.
            If mptInitial.IsEmpty Then
                mptInitial.X = e.X
                mptInitial.Y = e.Y
            End If
        Else
            ' With no step selected there is nothing to drag, so any pending press point is
            ' discarded.
            mptInitial = Point.Empty
        End If
        mbDragging = False
    End Sub

    Private Sub PropertyGrid1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PropertyGrid1.MouseMove
        ' Only a left-button move with a pending press point is checked, and only while no drag is
        ' in progress.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            If Not mptInitial.IsEmpty And Not mbDragging Then
                ' The drag rectangle is twice the system drag size and centred on the press point.
                ' If DragSize is 4 by 4, dragSize becomes 8 by 8. A press at (100, 50) gives a
                ' rectangle from (96, 46) to (104, 54). A move to (105, 50) falls outside it and
                ' clears mptInitial.
                Dim dragSize As Size = SystemInformation.DragSize + SystemInformation.DragSize
                Dim dragRect As New Rectangle(New Point(CInt(mptInitial.X - (dragSize.Width / 2)), CInt(mptInitial.Y - (dragSize.Height / 2))), dragSize)
                If Not dragRect.Contains(e.X, e.Y) Then
                    mptInitial = Point.Empty
                End If
            End If
        End If
    End Sub 'PropertyGrid_MouseMove

    Private Sub EnableStepMenuItems(ByVal bEnable As Boolean)
        Me.mnuNewStep.Enabled = bEnable
        Me.mnuClearStep.Enabled = bEnable
    End Sub

    ''' <summary>
    ''' Only the Reset item depends on whether the step has unsaved edits since selection.
    ''' </summary>
    Private Sub EnableStepEditMenuItems(ByVal bEnable As Boolean)
        mnuResetStep.Enabled = bEnable
    End Sub

    ''' <summary>
    ''' One handler serves every context menu item and dispatches on which MenuItem raised it. Each
    ''' branch is followed by a full repaint of the control and its children.
    ''' </summary>
    Private Sub ContextMenuWorkflowItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewStep.Click, mnuCopyStep.Click, mnuPasteStep.Click, mnuClearStep.Click, mnuResetStep.Click, mnuAutoSaveStep.Click, mnuSaveStep.Click, mnuSaveConfigFile.Click, mnuOpenConfigFile.Click, mnuAppendConfigFile.Click, mnuPasteNewStep.Click, mnuUndoEdit.Click, mnuRedoEdit.Click, mnuAboutSD.Click
        Dim mnuMenuItem As MenuItem = CType(sender, MenuItem)
        Log("ContextMenuWorkflowItem_Click menuitem: '" & mnuMenuItem.Text & "'")
        If mnuMenuItem Is mnuNewStep Then
            AddNewStep()
        ElseIf mnuMenuItem Is mnuOpenConfigFile Then
            ' An empty path makes OpenConfigFile ask for a file. The second argument chooses
            ' replace (False) or append (True), and True shows read errors.
            OpenConfigFile("", False, True)
        ElseIf mnuMenuItem Is mnuAppendConfigFile Then
            OpenConfigFile("", True, True)
        ElseIf mnuMenuItem Is mnuSaveConfigFile Then
            SaveConfigFile("")
        ElseIf mnuMenuItem Is mnuUndoEdit Then
            ' Undo and redo act on the selected step's history started in the SelectedStep setter.
            ' The grid is refreshed either way so it shows the restored values.
            If SelectedStep IsNot Nothing Then mpTxEditor.UndoEdit(SelectedStep)
            PropertyGrid1.Refresh()
        ElseIf mnuMenuItem Is mnuRedoEdit Then
            If SelectedStep IsNot Nothing Then mpTxEditor.RedoEdit(SelectedStep)
            PropertyGrid1.Refresh()

        ElseIf mnuMenuItem Is mnuClearStep Then
            ClearStep()
        ElseIf mnuMenuItem Is mnuResetStep Then
            ResetStep()
        ElseIf mnuMenuItem Is mnuCopyStep Then
            CopyStep()
        ElseIf mnuMenuItem Is mnuPasteStep Then
            PasteStep(False)
        ElseIf mnuMenuItem Is mnuPasteNewStep Then
            PasteStep(True)

        ElseIf mnuMenuItem Is mnuSaveStep Then
        ElseIf mnuMenuItem Is mnuAutoSaveStep Then
        ElseIf mnuMenuItem Is mnuAboutSD Then
            ' Builds the About dialog from the product version and build number held in the
            ' registry, plus resource strings.
            Dim aboutBox As New BaseAboutDialog(System.Reflection.Assembly.GetExecutingAssembly)

            Dim pRegHelper As New TAMRegistryHelper
            Dim sMajorVersion As String = pRegHelper.GetMajorMinorProductVersion()
            Dim sBuildNumber As String = pRegHelper.GetBuildNumber

            aboutBox.AboutTitle = String.Format(My.Resources.sStepDesignerVersion, sMajorVersion)
            aboutBox.AboutApplicationName = My.Resources.sAboutSD1 & "       " & String.Format(My.Resources.sAboutBuild, sBuildNumber)
            aboutBox.AboutText = vbCrLf & My.Resources.sAboutSD2 & vbCrLf & vbCrLf & My.Resources.sAboutSD3 & vbCrLf
            aboutBox.StartPosition = FormStartPosition.CenterParent

            Dim bm As Bitmap = GetBitmap("AboutStepDesigner32.png")
            ' The pixel at (1, 1) is taken as the background colour and made transparent for the
            ' header image.
            Dim col As Drawing.Color = bm.GetPixel(1, 1)
            bm.MakeTransparent(col)
            aboutBox.AboutHeaderImage = bm
            ' The dialog is modal over the parent form. It and the bitmap are disposed as soon as
            ' it closes.
            aboutBox.ShowDialog(ParentForm)
            aboutBox.Dispose()
            aboutBox = Nothing
            bm.Dispose()
            bm = Nothing
        End If
        Invalidate(True)
        Update()

    End Sub

    Private Sub AddNewStep()
        ' The name is formatted from the current counter. With the counter at 1 the step is named
        ' from "1", and the counter then becomes 2.
        Dim sStepName As String = String.Format(My.Resources.sStepNum, CStr(miNewStepCounter))
        Dim pNewStep As StepInfo = New StepInfo(sStepName)
        ' NewStep is raised before the step is selected, so listeners learn of it before
        ' BeforeSelectedStepInfo fires for the outgoing step.
        OnNewStep(New StepEventArgs(pNewStep))

        SelectedStep = pNewStep
        miNewStepCounter = miNewStepCounter + 1
    End Sub

    Private Sub ClearStep()
        If Not SelectedStep Is Nothing Then
            ' Clearing and refreshing run under the flag, then one UpdateStep with label "All"
            ' reports the whole change instead of one event per property.
            mbIgnoreEvents = True
            SelectedStep.Clear()
            PropertyGrid1.Refresh()
            mbIgnoreEvents = False
            OnUpdateStep(New StepPropertyEventArgs(SelectedStep, "All", Nothing))
            EnableStepEditMenuItems(True)
        End If
    End Sub

    Private Sub ResetStep()
        If Not SelectedStep Is Nothing Then
            ' edit name and shortcut of currently selected step
            Dim pOldStep As StepInfo = New StepInfo(SelectedStep)
            ' Relies on mpResetStep, which the SelectedStep setter fills whenever it places a
            ' non-Nothing step in the grid.
            SelectedStep.CopyStepInfo(mpResetStep)
            OnResetStepEdits(New StepEditEventArgs(pOldStep, SelectedStep, True))
            EnableStepEditMenuItems(False)
            PropertyGrid1.Refresh()
            Invalidate(True)
            Update()

        End If
    End Sub

    ' Refresh the property grid
    ' This is necessary occasionally to ensure it opens with the proper attributes visible
    Public Sub RefreshGrid()
        ' Reassigning the grid's object directly bypasses the SelectedStep setter. No selection
        ' events fire, no new undo session starts, and the reset snapshot is kept.
        Dim o As Object = PropertyGrid1.SelectedObject
        PropertyGrid1.SelectedObject = Nothing
        PropertyGrid1.SelectedObject = o
        PropertyGrid1.Refresh()
    End Sub

    Private Sub PropertyGrid1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PropertyGrid1.DragEnter

        Log("tvwSteps_DragEnter")
        ' The effect starts as None, so data that fails the checks shows a no-drop cursor.
        e.Effect = DragDropEffects.None

        If mbDragging Then
            e.Effect = DragDropEffects.Copy
            Exit Sub
        End If
        ' CheckDragDropData accepts a file whose name contains ".xml", or text containing an XML
        ' declaration.
        If CheckDragDropData(e) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub PropertyGrid1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PropertyGrid1.DragOver

        Log("PropertyGrid1_DragOver")
        e.Effect = DragDropEffects.None

        If mbDragging Then
            e.Effect = DragDropEffects.Copy
            Return
        End If
        If CheckDragDropData(e) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub PropertyGrid1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PropertyGrid1.DragDrop
        Log("PropertyGrid1_DragDrop")

        ' Dropped text is handled like a paste into the selected step. The "Copy" operation name
        ' selects the copy-related captions in PasteStepInternal.
        If e.Data.GetDataPresent(DataFormats.Text) Or e.Data.GetDataPresent(GetType(System.String)) Then
            Log("PropertyGrid1_DragDrop: text drop")
            PasteStepInternal(e.Data, "Copy", False)

        ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only the first dropped file is read. Passing True as the second ReadFile argument
            ' appends its content to what is already loaded, the same flag OpenConfigFile passes
            ' for append.
            Dim filenames() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            If filenames.Length > 0 Then
                Log("PropertyGrid1_DragDrop: reading '" & filenames(0) & "'")
                Dim reader As ConfigFileReader = New ConfigFileReader
                Try
                    ' A False return is reported as a version read error. An exception is logged
                    ' and reported as a general read error.
                    If Not reader.ReadFile(filenames(0), True, True) Then
                        MsgBox(String.Format(My.Resources.sConfigFileVersionReadError, filenames(0)), MsgBoxStyle.Exclamation, My.Resources.sConfigFileReadErrorCaption)
                    End If
                Catch exc As Exception
                    LogException("Exception reading dropped file. It may not be a configuration file:", exc)
                    MsgBox(String.Format(My.Resources.sConfigFileReadError, filenames(0)), MsgBoxStyle.Exclamation, My.Resources.sConfigFileReadErrorCaption)
                End Try
                reader = Nothing
            Else
                Log("PropertyGrid1_DragDrop: no filenames retrieved from FileDrop")
            End If
        Else
            Log("PropertyGrid1_DragDrop: not interested in format")
        End If
    End Sub

    Protected Sub CopyStep()
        ' Nothing is copied when no step is in the grid. The clipboard receives the step as an XML
        ' string built by WriteStepToString.
        If PropertyGrid1.SelectedObject Is Nothing Then Exit Sub
        Clipboard.SetDataObject(WriteStepToString(SelectedStep))
    End Sub

    Protected Sub PasteStep(ByVal bMakeNew As Boolean)
        ' The clipboard contents go through the same path as dropped text. The "Paste" operation
        ' name selects the paste captions.
        PasteStepInternal(Clipboard.GetDataObject, "Paste", bMakeNew)
    End Sub 'PasteStep

    Private Sub PasteStepInternal(ByVal Data As IDataObject, ByVal sOperation As String, ByVal bMakeNew As Boolean)
        Dim xmlNewDoc As XmlDocument = New XmlDocument
        ' With no resolver, the pasted text cannot make the document fetch external entities or
        ' DTDs while loading.
        xmlNewDoc.XmlResolver = Nothing

        ' The data is read as a plain String. Text that fails to parse as XML is logged and
        ' reported with a copy or paste error chosen by the operation name.
        Dim sData As String = Data.GetData(GetType(System.String))

        Try

            Try
                xmlNewDoc.LoadXml(sData)
            Catch exc As Exception
                LogException("PasteStep: bad xml on " & sOperation & ": ", exc)
                Dim sMsg, sMsgCap As String
                If sOperation.ToLower.StartsWith("copy") Then
                    sMsg = My.Resources.sStepCopyError
                    sMsgCap = My.Resources.sStepCopyErrorCaption
                Else
                    sMsg = My.Resources.sStepPasteError
                    sMsgCap = My.Resources.sStepPasteErrorCaption
                End If
                MsgBox(sMsg, MsgBoxStyle.Exclamation, sMsgCap)
                Exit Sub
            End Try

            ' A root_task node is preferred. A task_step node, the form written by
            ' WriteStepToString, is used only when no root_task is present.
            Dim stepNode As XmlNode = xmlNewDoc.DocumentElement.SelectSingleNode("/root/root_task")
            If stepNode Is Nothing Then stepNode = xmlNewDoc.DocumentElement.SelectSingleNode("/root/task_step")

            Dim pStep As StepInfo
            'check to see if step to paste into has already been defined
            If SelectedStep Is Nothing Or bMakeNew Then
                Dim sPastingMsg, sPastingMsgCap As String
                sPastingMsg = My.Resources.sStepCopyPasteMsg

                If sOperation.ToLower.StartsWith("copy") Then
                    sPastingMsgCap = My.Resources.sStepCopyCaption
                Else
                    sPastingMsgCap = My.Resources.sStepPasteCaption
                End If
                ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the Yes/No/Cancel button set, so
                ' the vbYes check can succeed. Any other answer leaves without pasting.
                Dim result As Integer = MsgBox(sPastingMsg, MsgBoxStyle.DefaultButton1 Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, sPastingMsgCap)
                If result = vbYes Then
                    If Not stepNode Is Nothing Then
                        ' The new step is built from the XML node and announced through NewStep
                        ' before it replaces the current selection.
                        pStep = New StepInfo(stepNode)
                        OnNewStep(New StepEventArgs(pStep))
                        SelectedStep = pStep
                    Else
                        MsgBox(My.Resources.sStepPasteError2, MsgBoxStyle.Exclamation, My.Resources.sStepPasteCaption2)
                    End If
                Else
                    Exit Sub
                End If
            Else
                'no switching step
                If Not stepNode Is Nothing Then
                    ' Populating under the flag keeps the grid's own change events from reaching
                    ' listeners. One UpdateStep with label "All" follows instead.
                    mbIgnoreEvents = True
                    SelectedStep.PopulateFromWorkflowXmlNode(stepNode)
                    PropertyGrid1.Refresh()
                    mbIgnoreEvents = False
                    OnUpdateStep(New StepPropertyEventArgs(SelectedStep, "All", Nothing))
                    EnableStepEditMenuItems(True)
                Else
                    MsgBox(My.Resources.sStepPasteError2, MsgBoxStyle.Exclamation, My.Resources.sStepPastePropertiesCaption)
                End If
            End If

            Invalidate(True)
            Update()

        Catch exc As Exception
            ' Clears the flag in case an exception came between setting and clearing it at the
            ' in-place paste. Otherwise later grid edits would never be forwarded.
            mbIgnoreEvents = False
            LogException("PasteStep: exception on " & sOperation & ": ", exc)
        Finally
            xmlNewDoc = Nothing
        End Try
    End Sub 'PasteStep

    ''' <summary>
    ''' Wraps one step in task_step elements between the shared header and footer. PasteStepInternal
    ''' looks for /root/task_step, so a copied step pastes back only if the header opens and the
    ''' footer closes a root element.
    ''' </summary>
    Private Function WriteStepToString(ByVal pStepInfo As StepInfo) As String
        Dim bUsingTemplatesDesired As Boolean = True
        ' The host's template mode decides which form of the step is written. Without a host,
        ' templates are assumed.
        If Not mHost Is Nothing Then bUsingTemplatesDesired = mHost.UsingEditTemplates

        Dim sb As Text.StringBuilder = New Text.StringBuilder(1024)
        sb.Append(StepInfoGlobal.sHEADER)
        sb.Append(StepInfoGlobal.sTab & "<task_step>" & vbCrLf)
        ' Step content is indented by StepInfoGlobal.Indent times two copies of the indent
        ' character, one level deeper than the task_step tags.
        pStepInfo.WriteToWorkflowXMLString(sb, bUsingTemplatesDesired, New String(StepInfoGlobal.sIndentChar, StepInfoGlobal.Indent * 2))

        sb.Append(StepInfoGlobal.sTab & "</task_step>" & vbCrLf)

        sb.Append(StepInfoGlobal.sFOOTER)
        Return sb.ToString
    End Function 'WriteStepToString

    Private Sub mClipboardMonitor_ClipboardChanged(ByVal sender As Object, ByVal e As ClipboardChangedEventArgs) Handles mClipboardMonitor.ClipboardChanged
        ' DataOk reflects CheckClipboardData, which the monitor was given in InitControl. Both
        ' paste items follow it together.
        mnuPasteStep.Enabled = e.DataOk
        mnuPasteNewStep.Enabled = e.DataOk
    End Sub

    'function passed to the clipboard monitor
    Protected Function CheckClipboardData() As Boolean
        Return CheckData(Clipboard.GetDataObject)
    End Function

    Protected Function CheckDragDropData(ByVal e As System.Windows.Forms.DragEventArgs) As Boolean
        Return CheckData(e.Data)
    End Function

    ''' <summary>
    ''' Returns True for a file drop whose first name contains ".xml" in any case, such as
    ''' "Steps.XML". It also returns True for string data containing "&lt;?xml version". Nothing,
    ''' other formats, missing names or failed conversions give False.
    ''' </summary>
    Private Function CheckData(ByVal Data As IDataObject) As Boolean
        If Data Is Nothing Then
            Log("CheckData: data does not exist")
            Return False
        End If

        If Data.GetDataPresent(DataFormats.FileDrop) = False And Data.GetDataPresent(DataFormats.Text) = False And Data.GetDataPresent(GetType(System.String)) = False Then
            Log("CheckData: data does not have proper format")
            Return False
        End If

        Dim sData As String
        If Data.GetDataPresent(DataFormats.FileDrop) Then
            Try
                Dim sFilenames() As String = Data.GetData(DataFormats.FileDrop, True)
                ' An empty file list makes this index throw. The Catch below turns that into
                ' False.
                Dim sFilename As String = sFilenames(0)
                If sFilename.ToLower.LastIndexOf(".xml") < 0 Then
                    Log("CheckData: file does not have xml suffix")
                    Return False
                End If
            Catch exc As Exception
                Log("CheckData: exception in DataFormats.FileDrop")
                Return False
            End Try

        ElseIf Data.GetDataPresent(DataFormats.Text) Or Data.GetDataPresent(GetType(System.String)) Then
            Try
                ' GetData with autoConvert True lets text stored in another text format come back
                ' as a String. The declaration check that follows is case-sensitive.
                sData = Data.GetData("System.String", True)
                If sData Is Nothing Then
                    Log("CheckData: conversion of data to String failed")
                    Return False
                End If
                If sData.IndexOf("<?xml version") = -1 Then
                    Log("CheckData: data is String but is not xml")
                    Return False
                End If
            Catch exc As Exception
                Log("CheckData: exception in DataFormats.Text")
                Return False
            End Try
        End If

        Return True

    End Function 'CheckData

    ''' <summary>
    ''' Returns True only when ReadFile succeeds. A cancelled or empty file choice, a declined
    ''' prompt or any read failure returns False.
    ''' </summary>
    Public Function OpenConfigFile(ByVal sConfigFile As String, ByVal bAppend As Boolean, ByVal bShowErrorMsg As Boolean) As Boolean
        OpenConfigFile = False

        Dim sOpeningMsg As String
        If bAppend Then
            sOpeningMsg = My.Resources.sConfigFileAppendMsg
        Else
            sOpeningMsg = My.Resources.sConfigFileOpenMsg
        End If
        ' An empty path opens a file dialog. A path given but missing triggers the prompt below.
        If sConfigFile.Length = 0 Then
            sConfigFile = CommonDlgSupport.OpenFile(ParentForm, sOpeningMsg, CommonDlgSupport.XMLFILEFILTER)
        Else
            If Not File.Exists(sConfigFile) Then
                ' The button bits combine as 1 Or 2 = 3 (YesNoCancel). Only Yes goes on to the
                ' browse dialog. No or Cancel returns False.
                Dim result As Integer = MsgBox(String.Format(My.Resources.sConfigFileBrowseMsg, sConfigFile), MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Critical, My.Resources.sConfigFileNotFoundError)
                If result <> MsgBoxResult.Yes Then Exit Function
                sConfigFile = CommonDlgSupport.OpenFile(ParentForm, sOpeningMsg, CommonDlgSupport.XMLFILEFILTER)
            End If
        End If
        If sConfigFile.Length > 0 Then
            Dim reader As ConfigFileReader = New ConfigFileReader
            Try

                ' The bAppend flag goes straight to the reader, so False replaces the loaded
                ' content and True adds to it.
                If reader.ReadFile(sConfigFile, bAppend, True) Then
                    OpenConfigFile = True
                Else
                    ' bShowErrorMsg silences only the version read error. An exception is always
                    ' logged and shown.
                    If bShowErrorMsg Then
                        MsgBox(String.Format(My.Resources.sConfigFileVersionReadError, sConfigFile), MsgBoxStyle.Exclamation, My.Resources.sConfigFileReadErrorCaption)
                    End If
                End If
            Catch exc As Exception
                LogException("Exception reading config file:", exc)
                MsgBox(String.Format(My.Resources.sConfigFileReadError, sConfigFile), MsgBoxStyle.Exclamation, My.Resources.sConfigFileReadErrorCaption)
            End Try
            reader = Nothing
        End If
    End Function

    ''' <summary>
    ''' An empty path asks for a save location. A chosen path has its folder created if needed.
    ''' Errors are logged and shown, and the caller gets no result value.
    ''' </summary>
    Public Sub SaveConfigFile(ByVal sConfigFile As String)
        If sConfigFile.Length = 0 Then
            sConfigFile = CommonDlgSupport.SaveFileAs(ParentForm, My.Resources.sConfigFileSaveCaption, CommonDlgSupport.XMLFILEFILTER)
        End If
        If sConfigFile.Length > 0 Then
            Dim writer As ConfigFileWriter = New ConfigFileWriter
            Try
                ' The folder part of the target path is created first, so saving into a new folder
                ' does not fail.
                Dim sDir As String = FileName.GetPathFromFile(sConfigFile, False)
                If Not Directory.Exists(sDir) Then
                    Directory.CreateDirectory(sDir)
                End If

                writer.WriteFile(sConfigFile)
            Catch exc As Exception
                LogException("Exception writing config file '" & sConfigFile & "' :", exc)
                MsgBox(String.Format(My.Resources.sConfigFileSaveError, sConfigFile), MsgBoxStyle.Exclamation, My.Resources.sConfigFileSaveErrorCaption)
            End Try
            writer = Nothing
        End If
    End Sub 'SaveConfigFile

    Public Sub Reset()
        ' Going through the setter raises BeforeSelectedStepInfo for the outgoing step and drops
        ' its reset snapshot. No AfterSelectedStepInfo is raised.
        SelectedStep = Nothing
        ' Unlike clearing the selection alone, Reset also disables New Step and Clear Step.
        EnableStepMenuItems(False)
        EnableStepEditMenuItems(False)
        PropertyGrid1.Refresh()
        Invalidate(True)
        Update()
    End Sub

    Private Sub InitControl()
        ' The guard is set at once, so re-entry during setup, for example from an InitStepDesigner
        ' handler, does nothing.
        If mbInitControl Then Exit Sub
        mbInitControl = True        'call InitControl only once '
        mbStepIsNew = False
        miNewStepCounter = 1

        EnableStepEditMenuItems(False)
        EnableStepMenuItems(True)
        ' Paste stays disabled until the clipboard monitor reports data that passes
        ' CheckClipboardData.
        mnuPasteStep.Enabled = False
        mnuPasteNewStep.Enabled = False

        mptInitial = Point.Empty
        mbDragging = False

        PropertyGrid1.AllowDrop = True
        ' Config loading and clipboard monitoring run only at runtime, never in the designer.
        If DesignMode = False Then
            LoadConfigFileOnStartup()
            mClipboardMonitor.StartMonitoring(AddressOf Me.CheckClipboardData)
        End If
        ' Raised last, so handlers see the loaded configuration and the initial menu states.
        OnInitStepDesigner(EventArgs.Empty)
    End Sub
#End Region

#Region "IStepConfiguration interface"

    ''' <summary>
    ''' Each IStepConfiguration member is a private forwarder to the shared
    ''' StepConfiguration.Instance. Callers reach these members only through the interface, and
    ''' every control shares one configuration store.
    ''' </summary>
    Private Sub AddCompositeTemplate(ByVal sDataFrameName As String, ByVal template As CompositeTemplateItemConfig) Implements IStepConfiguration.AddCompositeTemplate
        StepConfiguration.Instance.AddCompositeTemplate(sDataFrameName, template)
    End Sub

    Private Sub AddDataframe(ByVal configDataFrame As DataFrameConfig) Implements IStepConfiguration.AddDataframe
        StepConfiguration.Instance.AddDataframe(configDataFrame)
    End Sub

    Private Sub AddLayerItem(ByVal sDataFrameName As String, ByVal itemLayer As LayerItemConfig) Implements IStepConfiguration.AddLayerItem
        StepConfiguration.Instance.AddLayerItem(sDataFrameName, itemLayer)
    End Sub

    Private Sub AddSnapAgentCategory(ByVal configSnapAgentCat As SnapAgentCategoryConfig) Implements IStepConfiguration.AddSnapAgentCategory
        StepConfiguration.Instance.AddSnapAgentCategory(configSnapAgentCat)
    End Sub

    Private Sub AddSnapAgentItem(ByVal sSnapAgentCategory As String, ByVal sSnapAgentItem As String) Implements IStepConfiguration.AddSnapAgentItem
        StepConfiguration.Instance.AddSnapAgentItem(sSnapAgentCategory, sSnapAgentItem)
    End Sub

    Private Sub AddSnapCmdItem(ByVal snapCmdItem As SnapCommandItemConfig) Implements IStepConfiguration.AddSnapCmdItem
        StepConfiguration.Instance.AddSnapCmdItem(snapCmdItem)
    End Sub

    Private Sub AddEditTaskCategory(ByVal configEditTaskCat As EditTaskCategoryConfig) Implements IStepConfiguration.AddEditTaskCategory
        StepConfiguration.Instance.AddEditTaskCategory(configEditTaskCat)
    End Sub

    Private Sub AddEditTaskItem(ByVal sEditTaskCategory As String, ByVal sEditTaskItem As String) Implements IStepConfiguration.AddEditTaskItem
        StepConfiguration.Instance.AddEditTaskItem(sEditTaskCategory, sEditTaskItem)
    End Sub

    Private Sub AddCmdItemCategory(ByVal configCmdItemCat As ArcCommandItemCategoryConfig) Implements IStepConfiguration.AddCmdItemCategory
        StepConfiguration.Instance.AddCmdItemCategory(configCmdItemCat)
    End Sub

    Private Sub AddArcCommandItem(ByVal sCommandItemCategory As String, ByVal configCmdItem As ArcCommandItemConfig) Implements IStepConfiguration.AddArcCommandItem
        StepConfiguration.Instance.AddArcCommandItem(sCommandItemCategory, configCmdItem)
    End Sub

    Private Sub AddGPToolbox(ByVal toolboxConfigItem As GPItemToolboxConfig) Implements IStepConfiguration.AddGPToolbox
        StepConfiguration.Instance.AddGPToolbox(toolboxConfigItem)
    End Sub

    Private Sub AddGPTool(ByVal sToolboxName As String, ByVal toolConfigItem As GPItemConfig) Implements IStepConfiguration.AddGPTool
        StepConfiguration.Instance.AddGPTool(sToolboxName, toolConfigItem)
    End Sub

    Private Sub AddConstructionTool(ByVal sConstructionToolCategory As String, ByVal constructionTool As ConstructionToolItemConfig) Implements IStepConfiguration.AddConstructionTool
        StepConfiguration.Instance.AddConstructionTool(sConstructionToolCategory, constructionTool)
    End Sub

    ''' <summary>
    ''' RemoveLayerItem has two overloads, by configuration object and by layer name. Both forward
    ''' to the matching overload on the shared instance.
    ''' </summary>
    Private Sub RemoveLayerItem(ByVal sDataFrameName As String, ByVal itemLayer As LayerItemConfig) Implements IStepConfiguration.RemoveLayerItem
        StepConfiguration.Instance.RemoveLayerItem(sDataFrameName, itemLayer)
    End Sub

    Private Sub RemoveLayerItem(ByVal sDataFrameName As String, ByVal sLayerName As String) Implements IStepConfiguration.RemoveLayerItem
        StepConfiguration.Instance.RemoveLayerItem(sDataFrameName, sLayerName)
    End Sub

    Private Sub RemoveDataFrame(ByVal sDataFrameName As String) Implements IStepConfiguration.RemoveDataFrame
        StepConfiguration.Instance.RemoveDataFrame(sDataFrameName)
    End Sub

    Private Function GetCompositeTemplate(ByVal sDataFrameName As String, ByVal sTemplateName As String) As CompositeTemplateItemConfig Implements IStepConfiguration.GetCompositeTemplate
        Return StepConfiguration.Instance.GetCompositeTemplate(sDataFrameName, sTemplateName)
    End Function

    Private Function GetCompositeTemplates(ByVal sDataFrameName As String) As System.Collections.IList Implements IStepConfiguration.GetCompositeTemplates
        Return StepConfiguration.Instance.GetCompositeTemplates(sDataFrameName)
    End Function

    Private Function GetAllCompositeTemplates() As System.Collections.IList Implements IStepConfiguration.GetAllCompositeTemplates
        Return StepConfiguration.Instance.GetAllCompositeTemplates()
    End Function

    Private Function GetAllDataFrames() As System.Collections.IList Implements IStepConfiguration.GetAllDataFrames
        Return StepConfiguration.Instance.GetAllDataFrames()
    End Function

    Private Function GetDataFrameNames() As System.Collections.IList Implements IStepConfiguration.GetDataFrameNames
        Return StepConfiguration.Instance.GetDataFrameNames()
    End Function

    Private Function GetDataFrame(ByVal sDataFrameName As String) As DataFrameConfig Implements IStepConfiguration.GetDataFrame
        Return StepConfiguration.Instance.GetDataFrame(sDataFrameName)
    End Function

    Private Function GetAllLayerItems() As System.Collections.IList Implements IStepConfiguration.GetAllLayerItems
        Return StepConfiguration.Instance.GetAllLayerItems
    End Function

    Private Function GetLayerItems(ByVal sDataFrameName As String) As System.Collections.IList Implements IStepConfiguration.GetLayerItems
        Return StepConfiguration.Instance.GetLayerItems(sDataFrameName)
    End Function

    Private Function GetLayerItem(ByVal sDataFrameName As String, ByVal sLayername As String) As LayerItemConfig Implements IStepConfiguration.GetLayerItem
        Return StepConfiguration.Instance.GetLayerItem(sDataFrameName, sLayername)
    End Function

    Private Function GetAllSnapAgentCategories() As System.Collections.IList Implements IStepConfiguration.GetAllSnapAgentCategories
        Return StepConfiguration.Instance.GetAllSnapAgentCategories()
    End Function

    Private Function GetAllSnapAgentCategoryNames() As System.Collections.IList Implements IStepConfiguration.GetAllSnapAgentCategoryNames
        Return StepConfiguration.Instance.GetAllSnapAgentCategoryNames()
    End Function

    ''' <summary>
    ''' These two properties are public on the class as well as on the interface, and they return
    ''' the shared instance's objects as they are.
    ''' </summary>
    Public ReadOnly Property StepInfoStyles() As System.Collections.IList Implements IStepConfiguration.StepInfoStyles
        Get
            Return StepConfiguration.Instance.StepInfoStyles
        End Get
    End Property

    Public ReadOnly Property StyleManager() As StyleManager Implements IStepConfiguration.StyleManager
        Get
            Return StepConfiguration.Instance.StyleManager
        End Get
    End Property

    Private Function GetSnapAgents(ByVal sSnapAgentCategory As String) As System.Collections.IList Implements IStepConfiguration.GetSnapAgents
        Return StepConfiguration.Instance.GetSnapAgents(sSnapAgentCategory)
    End Function

    Private Function GetAllSnapAgents() As System.Collections.IList Implements IStepConfiguration.GetAllSnapAgents
        Return StepConfiguration.Instance.GetAllSnapAgents()
    End Function

    Private Function GetAllSnapCmds() As System.Collections.IList Implements IStepConfiguration.GetAllSnapCmds
        Return StepConfiguration.Instance.GetAllSnapCmds()
    End Function

    Private Function GetAllEditTaskCategories() As System.Collections.IList Implements IStepConfiguration.GetAllEditTaskCategories
        Return StepConfiguration.Instance.GetAllEditTaskCategories()
    End Function

    Private Function GetAllEditTaskCategoryNames() As System.Collections.IList Implements IStepConfiguration.GetAllEditTaskCategoryNames
        Return StepConfiguration.Instance.GetAllEditTaskCategoryNames()
    End Function

    Private Function GetEditTasks(ByVal sEditTaskCategory As String) As System.Collections.IList Implements IStepConfiguration.GetEditTasks
        Return StepConfiguration.Instance.GetEditTasks(sEditTaskCategory)
    End Function

    Private Function GetAllCommandItemCategories() As System.Collections.IList Implements IStepConfiguration.GetAllCommandItemCategories
        Return StepConfiguration.Instance.GetAllCommandItemCategories()
    End Function

    Private Function GetAllCommandItemCategoryNames() As System.Collections.IList Implements IStepConfiguration.GetAllCommandItemCategoryNames
        Return StepConfiguration.Instance.GetAllCommandItemCategoryNames()
    End Function

    Private Function GetAllCommandItems() As System.Collections.IList Implements IStepConfiguration.GetAllCommandItems
        Return StepConfiguration.Instance.GetAllCommandItems()
    End Function

    Private Function GetCommandItems(ByVal sCommandItemCategory As String) As System.Collections.IList Implements IStepConfiguration.GetCommandItems
        Return StepConfiguration.Instance.GetCommandItems(sCommandItemCategory)
    End Function

    Private Function GetAllToolboxes() As System.Collections.IList Implements IStepConfiguration.GetAllToolboxes
        Return StepConfiguration.Instance.GetAllToolboxes()
    End Function

    Private Function GetAllToolboxNames() As System.Collections.IList Implements IStepConfiguration.GetAllToolboxNames
        Return StepConfiguration.Instance.GetAllToolboxNames()
    End Function

    Private Function GetAllGPItems() As System.Collections.IList Implements IStepConfiguration.GetAllGPItems
        Return StepConfiguration.Instance.GetAllGPItems()
    End Function

    Private Function GetGPItems(ByVal sToolbox As String) As System.Collections.IList Implements IStepConfiguration.GetGPItems
        Return StepConfiguration.Instance.GetGPItems(sToolbox)
    End Function

    Private Function GetGPItem(ByVal sToolbox As String, ByVal sName As String) As GPItemConfig Implements IStepConfiguration.GetGPItem
        Return StepConfiguration.Instance.GetGPItem(sToolbox, sName)
    End Function

    Private Function GetAllConstructionToolCategories() As System.Collections.IList Implements IStepConfiguration.GetAllConstructionToolCategories
        Return StepConfiguration.Instance.GetAllConstructionToolCategories()
    End Function

    Private Function GetAllConstructionToolCategoryNames() As System.Collections.IList Implements IStepConfiguration.GetAllConstructionToolCategoryNames
        Return StepConfiguration.Instance.GetAllConstructionToolCategoryNames()
    End Function

    Private Function GetAllConstructionTools() As System.Collections.IList Implements IStepConfiguration.GetAllConstructionTools
        Return StepConfiguration.Instance.GetAllConstructionTools()
    End Function

    Private Function GetConstructionTools(ByVal sConstructionToolCategory As String) As System.Collections.IList Implements IStepConfiguration.GetConstructionTools
        Return StepConfiguration.Instance.GetConstructionTools(sConstructionToolCategory)
    End Function

    ''' <summary>
    ''' Clears the shared configuration store, so the change is seen by every user of
    ''' StepConfiguration.Instance, not just this control.
    ''' </summary>
    Private Sub ClearAllContent() Implements IStepConfiguration.ClearAllContent
        StepConfiguration.Instance.ClearAllContent()
    End Sub

    Private Sub ClearAllDataFrames() Implements IStepConfiguration.ClearAllDataFrames
        StepConfiguration.Instance.ClearAllDataFrames()
    End Sub

    Private Sub ClearAllSnapAgents() Implements IStepConfiguration.ClearAllSnapAgents
        StepConfiguration.Instance.ClearAllSnapAgents()
    End Sub

    Private Sub ClearAllSnapCmds() Implements IStepConfiguration.ClearAllSnapCmds
        StepConfiguration.Instance.ClearAllSnapCmds()
    End Sub

    Private Sub ClearAllEditTasks() Implements IStepConfiguration.ClearAllEditTasks
        StepConfiguration.Instance.ClearAllEditTasks()
    End Sub

    Private Sub ClearAllCommandItems() Implements IStepConfiguration.ClearAllCommandItems
        StepConfiguration.Instance.ClearAllCommandItems()
    End Sub

    Private Sub ClearAllGPItems() Implements IStepConfiguration.ClearAllGPItems
        StepConfiguration.Instance.ClearAllGPItems()
    End Sub

    Private Sub ClearAllConstructionTools() Implements IStepConfiguration.ClearAllConstructionTools
        StepConfiguration.Instance.ClearAllConstructionTools()
    End Sub
#End Region

    ''' <summary>
    ''' Writes the configuration content to the per-user file whenever the control's window handle
    ''' goes away. Failures are only logged.
    ''' </summary>
    Private Sub StepPropertyGrid_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleDestroyed
        'Write the current user config file
        Dim writer As ConfigFileWriter = New ConfigFileWriter
        Try
            ' Reading LocalUserConfigFile here fills msUserConfigFile, so the exception message
            ' below can use the field.
            writer.WriteFile(LocalUserConfigFile)
        Catch exc As Exception
            LogException("Exception writing config file '" & msUserConfigFile & "' :", exc)
        End Try
        writer = Nothing
    End Sub

    Public Function LoadConfigFileOnStartup() As Boolean
        ' A successful load is cached. Later calls return True without touching any file.
        If mbConfigFileWasLoaded Then Return True 'already done

        'load previously edited configuration
        If StepDesignConfig.Instance.LoadConfigFileOnStartup Then
            msDefaultConfigFile = StepDesignConfig.Instance.DefaultConfigFile
            If msDefaultConfigFile.Length > 0 Then
                If File.Exists(msDefaultConfigFile) Then
                    ' The loaded flag is set only when OpenConfigFile succeeds. Otherwise the
                    ' per-user file is tried next.
                    mbConfigFileWasLoaded = OpenConfigFile(msDefaultConfigFile, False, False)
                Else
                    Log("The file '" & msDefaultConfigFile & "' was not found. It may be missing a path component??")
                End If
            End If
            ' The per-user file is the fallback when the default file is unset, missing or
            ' unreadable.
            If Not mbConfigFileWasLoaded Then
                Dim sUserConfigFile As String = LocalUserConfigFile
                If File.Exists(sUserConfigFile) Then
                    ' This reads with append False, so on success the per-user content replaces
                    ' whatever was loaded before.
                    If (OpenConfigFile(sUserConfigFile, False, False)) Then
                        mbConfigFileWasLoaded = True
                    Else
                        Log("the default config file '" & msUserConfigFile & "' could not be loaded - version match?")
                    End If
                Else
                    Log("The default config file '" & msUserConfigFile & "' was not found - it cannot be loaded.")
                End If
            End If
        End If
        Return mbConfigFileWasLoaded
    End Function

    Private Function GetBitmap(ByVal sBitmapName As String) As Bitmap
        Try
            ' Names that already start with the control's namespace are used as given. Otherwise
            ' the namespace and a dot are prefixed, so "AboutStepDesigner32.png" becomes
            ' "<namespace>.AboutStepDesigner32.png".
            If sBitmapName.StartsWith(Me.GetType().Namespace) Then
                Return New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(sBitmapName))
            Else
                Return New Bitmap(Me.GetType().Assembly.GetManifestResourceStream(Me.GetType().Namespace & "." & sBitmapName))
            End If
        Catch exc As Exception
            LogException("GetBitmap. Exception accessing '" & sBitmapName & "':", exc)
            ' A missing resource makes the Bitmap constructor throw. The error is logged and
            ' Nothing is returned.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shortcut handling for hosts where the menu shortcuts do not reach the control. Most keys act
    ''' only with Ctrl held.
    ''' </summary>
    Public Sub HandleKeyEvent(ByVal e As System.Windows.Forms.KeyEventArgs)
        If (mbHandleShortCutKeysManually = False) Then Exit Sub

        Select Case e.KeyCode
            Case Keys.B
            Case Keys.O
                If (e.Control = False) Then Exit Sub
                OpenConfigFile("", False, True)

            Case Keys.A
                If (e.Control = False) Then Exit Sub
                OpenConfigFile("", True, True)

            Case Keys.Insert
                ' Insert adds a new step with no modifier needed.
                AddNewStep()

            Case Keys.C
                If (e.Control = False) Then Exit Sub
                CopyStep()

            Case Keys.V
                If (e.Control = False) Then Exit Sub
                ' Ctrl+V pastes only when the clipboard monitor last judged the clipboard data
                ' usable.
                If (mnuPasteStep.Enabled = False) Then Exit Sub
                PasteStep(False)

            Case Keys.D
                If (e.Control = False) Then Exit Sub
                ClearStep()

            Case Keys.S
                If (e.Control = False) Then Exit Sub

            Case Keys.Z
                If (e.Control = True) And (e.Shift = True) Then
                ElseIf (e.Control = True) Then
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs before the bound step edits an item. It copies the host's snapping and template modes
    ''' onto the step. Without a host, classic snapping is off and templates are on.
    ''' </summary>
    Private Sub mpCurrentStep_BeforeEditingItem(ByVal sender As Object) Handles mpCurrentStep.BeforeEditingItem
        If Not sender Is Nothing Then
            Dim pStep As StepInfo = DirectCast(sender, StepInfo)
            If Not mHost Is Nothing Then
                pStep.UsingClassicSnapping = mHost.UsingClassicSnapping
                pStep.UsingEditTemplates = mHost.UsingEditTemplates
            Else
                pStep.UsingClassicSnapping = False
                pStep.UsingEditTemplates = True
            End If
        End If
    End Sub


End Class
