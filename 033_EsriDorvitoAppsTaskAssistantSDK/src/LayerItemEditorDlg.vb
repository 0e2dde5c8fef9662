' Runs a dialog in which the user picks a data frame, checks the layers that belong to a step and
' edits each layer's change states (visibility, selectability, TOC highlight, snapping) in a
' property grid, either one layer at a time or in bulk. The caller fills the data frame combo with
' AddDataFrameConfig, sets UsingClassicSnapping and may then pass an existing selection to
' InitializeStepLayerSelections, all before the form loads. Edited LayerInfo objects live in
' mdictSelLayerInfo, keyed by lowercase layer name, while mpOrigSelLayerInfo holds the baseline
' used by the reset buttons. Closing with OK gathers the checked layers into mpSelStepLayerInfo,
' and TAFormClosing is then raised with that value.
Option Strict On
Option Explicit On

Imports System.Collections.Specialized
Imports System.ComponentModel

Public Class LayerItemEditorDlg
    Inherits Esri.Dorvito.Windows.BaseForm

    ''' <summary>
    ''' Values match the item order of cmbSetting, because btnSet compares cmbSetting.SelectedIndex
    ''' against them; eSettingAllSnapping (3) is the item Load removes when classic snapping is off.
    ''' </summary>
    Private Enum enumSetting As Integer
        eSettingVisibility = 0
        eSettingSelectability = 1
        eSettingTOCHighlight = 2
        eSettingAllSnapping = 3
    End Enum

    ' Members for monitoring form state
    Private mbLoaded As Boolean = False
    ''' <summary>
    ''' Horizontal offset of Label5 from the splitter, measured in Load, so that resizing or
    ''' dragging keeps the label at the same distance.
    ''' </summary>
    Private mDiffX As Integer = 0
    ''' <summary>
    ''' -1 means no data frame has been accepted yet, so the next frame change skips the
    ''' confirmation prompt; it is also the index restored when the user rejects a switch.
    ''' </summary>
    Private miPrevDataFrameSelIndex As Integer = -1
    ''' <summary>
    ''' Set while code changes the data frame selection itself, so cmbDataFrame_SelectedValueChanged
    ''' neither prompts nor repopulates.
    ''' </summary>
    Private mbBusyWithEvent As Boolean

    ''' <summary>
    ''' Lowercase keys make names that differ only in case share one entry; entries survive data
    ''' frame switches and are dropped only by Init.
    ''' </summary>
    Private mdictSelLayerInfo As HybridDictionary
    ''' <summary>
    ''' Built only when the dialog closes with OK; Init resets it to Nothing.
    ''' </summary>
    Private mpSelStepLayerInfo As StepLayerInfo
    Private mpOrigSelLayerInfo As StepLayerInfo

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Init()

        ' The checkboxes mark which layers go into the result on OK; the single column starts at
        ' the list's current width.
        With lvwLayers
            .Items.Clear()
            .View = View.Details
            .FullRowSelect = True
            .HideSelection = False
            .Sorting = SortOrder.None
            .Columns.Add("Layer", .Width, HorizontalAlignment.Left)
            .CheckBoxes = True
            .MultiSelect = True
        End With

        mbUsingClassicSnapping = False
    End Sub

    Private mbUsingClassicSnapping As Boolean

    ''' <summary>
    ''' Must be set before the form loads: Load removes the snapping setting when it is False, and
    ''' the grid's attribute filter depends on it.
    ''' </summary>
    Public WriteOnly Property UsingClassicSnapping As Boolean
        Set(ByVal value As Boolean)
            mbUsingClassicSnapping = value
        End Set
    End Property

    Private Sub LayerItemEditorDlg_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Guard keeps Label5 from being moved with an unmeasured offset before Load has run.
        If mbLoaded Then
            Label5.Left = Splitter1.Left + mDiffX
        End If
    End Sub

    Private Sub LayerItemEditorDlg_Load(sender As Object, e As EventArgs) Handles Me.Load
        mbLoaded = True
        btnResetLayer.Enabled = False
        mDiffX = Label5.Left - Splitter1.Left

        ' Falls back to the first data frame if the caller selected none; mbBusyWithEvent is False
        ' here, so the change handler fills the layer list, and with miPrevDataFrameSelIndex at -1
        ' it does not prompt.
        If cmbDataFrame.Items.Count > 0 AndAlso cmbDataFrame.SelectedIndex < 0 Then
            cmbDataFrame.SelectedItem = cmbDataFrame.Items.Item(0)
        End If

        chkSetAll.Checked = False
        ' Called directly because setting an unchecked box to False raises no event, yet the
        ' bulk-set controls still need disabling.
        chkSetAll_CheckedChanged(Nothing, Nothing)

        cmbLayers.SelectedIndex = 0
        cmbSetting.SelectedIndex = 0
        cmbValue.SelectedIndex = 0

        If Not mbUsingClassicSnapping Then
            ' Removed after the selections above, so index 0 stays selected in cmbSetting.
            cmbSetting.Items.RemoveAt(3)
        End If

    End Sub

    Private Sub Splitter1_SplitterMoving(sender As Object, e As SplitterEventArgs) Handles Splitter1.SplitterMoving
        Label5.Left = e.SplitX + mDiffX
    End Sub

    Private Sub LayerItemEditorDlg_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' On Cancel the event carries whatever mpSelStepLayerInfo already holds, which is Nothing
        ' in a freshly constructed dialog.
        If DialogResult = DialogResult.OK Then
            PreserveSelectedInfo()
        End If
        OnTAFormClosing(New LayerInfoEventArgs(mpSelStepLayerInfo))
    End Sub

    Private Sub gridLayers_SelectedObjectsChanged(sender As Object, e As EventArgs) Handles gridLayers.SelectedObjectsChanged
        btnResetLayer.Enabled = gridLayers.SelectedObject IsNot Nothing
    End Sub

    Private Sub gridLayers_SelectedGridItemChanged(sender As Object, e As SelectedGridItemChangedEventArgs) Handles gridLayers.SelectedGridItemChanged
        btnResetLayer.Enabled = gridLayers.SelectedObject IsNot Nothing
    End Sub


    Private Sub chkSetAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSetAll.CheckedChanged
        UpdateSetAllControls(chkSetAll.Checked)
    End Sub

    ''' <summary>
    ''' One handler for all six buttons; it branches on the identity of the sender, and every branch
    ''' exits.
    ''' </summary>
    Private Sub btn_Click(sender As Object, e As EventArgs) Handles btnReset.Click, btnClearAll.Click, btnSet.Click, btnOk.Click, btnCancel.Click, btnResetLayer.Click

        Dim btn As Button = DirectCast(sender, Button)
        Dim siCurrent As LayerInfo = Nothing

        If btn Is btnReset Then
            If cmbDataFrame.Items.Count > 0 Then
                cmbDataFrame.SelectedIndex = 0
            End If
            If lvwLayers.Items.Count > 0 Then
                If lvwLayers.CheckedItems.Count > 0 Then
                    For Each idx As Integer In lvwLayers.CheckedIndices
                        lvwLayers.Items.Item(idx).Checked = False
                    Next
                End If
            End If
            gridLayers.SelectedObject = Nothing

            '3/2/16 
            Dim sliSave As StepLayerInfo = mpOrigSelLayerInfo
            Init()
            InitializeStepLayerSelections(sliSave)
            Invalidate()

            Exit Sub
        ElseIf btn Is btnResetLayer Then
            ' Restores the layer from the baseline by case-insensitive name match; a layer that is
            ' absent from the baseline has only AllSnapping and AllTOC reset to Unchanged.
            siCurrent = DirectCast(gridLayers.SelectedObject, LayerInfo)

            ' 3/2/16
            Dim slayerItemName As String = siCurrent.Name
            Dim siOrig As LayerInfo = Nothing
            If mpOrigSelLayerInfo IsNot Nothing Then
                For Each sliLayerItem As LayerInfo In mpOrigSelLayerInfo.GetItemInfo
                    If sliLayerItem.Name.ToLower.CompareTo(slayerItemName.ToLower) = 0 Then
                        siOrig = sliLayerItem
                        Exit For
                    End If
                Next
            End If

            If siOrig IsNot Nothing Then
                siCurrent.CopyStepInfo(siOrig)
            Else
                siCurrent.AllSnapping = StepInfo.enumChangeState.Unchanged
                siCurrent.AllTOC = StepInfo.enumChangeState.Unchanged
            End If
            ' Re-runs the selection handler so the grid rebinds to the updated LayerInfo.
            lvwLayers_SelectedIndexChanged(Me, EventArgs.Empty)
            Exit Sub
        ElseIf btn Is btnClearAll Then
            If cmbDataFrame.Items.Count > 0 Then
                cmbDataFrame.SelectedIndex = 0
            End If
            ' Unchecks every listed layer and resets its AllTOC and AllSnapping to Unchanged,
            ' creating a dictionary entry for layers that have none yet.
            With lvwLayers
                Dim i As Integer, iMax As Integer
                iMax = lvwLayers.Items.Count - 1
                For i = 0 To iMax
                    Dim lvItem As ListViewItem = lvwLayers.Items.Item(i)
                    Dim sName As String = lvItem.Text
                    lvItem.Checked = False

                    If Not mdictSelLayerInfo.Contains(sName.ToLower) Then
                        siCurrent = New LayerInfo(sName)
                        mdictSelLayerInfo.Add(sName.ToLower, siCurrent)
                    Else
                        siCurrent = DirectCast(mdictSelLayerInfo(sName.ToLower), LayerInfo)
                    End If
                    ' clear all the settings for the layer
                    siCurrent.AllTOC = StepInfo.enumChangeState.Unchanged
                    siCurrent.AllSnapping = StepInfo.enumChangeState.Unchanged
                Next
            End With
            gridLayers.SelectedObject = Nothing
            lvwLayers.SelectedItems.Clear()
            Invalidate()
            Exit Sub
        ElseIf btn Is btnSet Then
            ' Applies one change state to either the selected layers (cmbLayers index 0) or all
            ' listed layers, checking each one it touches. For example, with setting index 1 and
            ' value index 2, each affected layer gets Selectable = enumChangeState value 2, so
            ' cmbValue's items must follow the order of enumChangeState.
            With lvwLayers
                Dim i As Integer, iMax As Integer
                iMax = lvwLayers.Items.Count - 1
                For i = 0 To iMax
                    Dim bSet As Boolean = False
                    Dim lvItem As ListViewItem = lvwLayers.Items.Item(i)

                    If cmbLayers.SelectedIndex = 0 Then ' only selected?
                        bSet = lvItem.Selected
                    Else ' all layers
                        bSet = True
                    End If

                    If bSet Then
                        Dim sName As String = lvItem.Text
                        lvItem.Checked = True
                        If Not mdictSelLayerInfo.Contains(sName.ToLower) Then
                            siCurrent = New LayerInfo(sName)
                            mdictSelLayerInfo.Add(sName.ToLower, siCurrent)
                        Else
                            siCurrent = DirectCast(mdictSelLayerInfo(sName.ToLower), LayerInfo)
                        End If

                        With siCurrent
                            Select Case cmbSetting.SelectedIndex
                                Case enumSetting.eSettingVisibility
                                    .Visibility = CType(cmbValue.SelectedIndex, StepInfo.enumChangeState)

                                Case enumSetting.eSettingSelectability
                                    .Selectable = CType(cmbValue.SelectedIndex, StepInfo.enumChangeState)

                                Case enumSetting.eSettingTOCHighlight
                                    .TOCHighlight = CType(cmbValue.SelectedIndex, StepInfo.enumChangeState)

                                Case enumSetting.eSettingAllSnapping
                                    .AllSnapping = CType(cmbValue.SelectedIndex, StepInfo.enumChangeState)

                                Case Else

                            End Select
                        End With

                    End If

                Next
            End With
            lvwLayers_SelectedIndexChanged(Me, EventArgs.Empty)
            Exit Sub
        ElseIf btn Is btnOk Then
            ' Result capture happens in the Closing handler, which Close triggers.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        ElseIf btn Is btnCancel Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If

    End Sub

#Region "Custom events (Form closing)"

    ''' <summary>
    ''' Raised from the Closing handler on every close, whether the result was OK or not.
    ''' </summary>
    Public Event TAFormClosing(ByVal sender As Object, ByVal e As LayerInfoEventArgs)

    Protected Sub OnTAFormClosing(ByVal e As LayerInfoEventArgs)
        RaiseEvent TAFormClosing(Me, e)
    End Sub

#End Region

#Region "Dialog control"
    ''' <summary>
    ''' An empty list is ignored; items are appended, so repeated calls accumulate. Other methods
    ''' DirectCast these items to DataFrameConfig.
    ''' </summary>
    Public Sub AddDataFrameConfig(ByVal dfcList As IList)
        If dfcList.Count = 0 Then Exit Sub

        cmbDataFrame.Items.AddRange(New ArrayList(dfcList).ToArray)

    End Sub

    ''' <summary>
    ''' Selects the data frame whose name matches sli's ignoring case, adding a new DataFrameConfig
    ''' for an unknown non-empty name, or using the first combo item when the name is empty (which
    ''' needs at least one item).
    ''' </summary>
    Public Sub InitializeStepLayerSelections(sli As StepLayerInfo)
        If sli Is Nothing Then Exit Sub

        Dim dfc As DataFrameConfig = Nothing
        Dim foundDataFrame As Boolean = False
        For Each dfc In cmbDataFrame.Items
            If dfc.DataFrameName.ToLower.CompareTo(sli.DataFrameName.ToLower) = 0 Then
                foundDataFrame = True
                Exit For
            End If
        Next
        If Not foundDataFrame Then
            If sli.DataFrameName.Length > 0 Then
                dfc = New DataFrameConfig(sli.DataFrameName)
                cmbDataFrame.Items.Add(dfc)
            Else
                dfc = DirectCast(cmbDataFrame.Items(0), DataFrameConfig)
            End If
        End If

        ' Busy flag suppresses the change handler, so the list is populated explicitly and the
        ' previous index is recorded here.
        mbBusyWithEvent = True
        cmbDataFrame.SelectedItem = dfc
        PopulateLayerListWithLayers()
        miPrevDataFrameSelIndex = cmbDataFrame.SelectedIndex
        mbBusyWithEvent = False

        ' When the chosen frame lists no layers, for example one just created from sli's name, the
        ' list is filled from sli's own items instead.
        Dim bInitializedList As Boolean = (lvwLayers.Items.Count > 0)
        For Each li As LayerInfo In sli.GetItemInfo
            If Not bInitializedList Then
                lvwLayers.Items.Add(New ListViewItem(li.Name))
            End If

            ' Existing entries win, so edits already made in this dialog are not overwritten by
            ' sli's values.
            If Not mdictSelLayerInfo.Contains(li.Name.ToLower) Then
                mdictSelLayerInfo.Add(li.Name.ToLower, New LayerInfo(li))
            End If
        Next li

        For i As Integer = 0 To lvwLayers.Items.Count - 1
            Dim lvItem As ListViewItem = lvwLayers.Items.Item(i)
            If sli.ContainsLayerName(lvItem.Text) Then
                lvItem.Checked = True
            End If
        Next

        ' The Clone result becomes the baseline used by Reset and Reset Layer.
        mpOrigSelLayerInfo = sli.Clone
    End Sub

    ''' <summary>
    ''' Returns a Clone of the result built on OK, or Nothing if the dialog has not closed with OK.
    ''' </summary>
    Public Function GetSelectedStepLayerInfo() As StepLayerInfo
        If Not mpSelStepLayerInfo Is Nothing Then
            Return mpSelStepLayerInfo.Clone
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' The result names the selected frame through ToString, so a frame must be selected; it holds
    ''' only checked layers, in list order, each with its dictionary LayerInfo or a new default one.
    ''' </summary>
    Protected Sub PreserveSelectedInfo()
        mpSelStepLayerInfo = New StepLayerInfo(cmbDataFrame.SelectedItem.ToString)
        For Each lvItem As ListViewItem In lvwLayers.CheckedItems
            Dim li As LayerInfo
            If mdictSelLayerInfo.Contains(lvItem.Text.ToLower) Then
                li = DirectCast(mdictSelLayerInfo(lvItem.Text.ToLower), LayerInfo)
            Else
                li = New LayerInfo(lvItem.Text)
            End If
            mpSelStepLayerInfo.AddItem(li)
        Next
    End Sub

    Private Sub cmbDataFrame_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbDataFrame.SelectedValueChanged
        If mbBusyWithEvent Then Exit Sub

        ' The prompt appears only after a frame has been accepted and some layers are checked; any
        ' answer other than Yes restores the previous frame under the busy flag.
        If miPrevDataFrameSelIndex > -1 Then
            If lvwLayers.CheckedItems.Count > 0 Then
                Dim iResult As MsgBoxResult
                iResult = MsgBox(My.Resources.sLayerEditorSwitchDataFrame, CType(MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, MsgBoxStyle), My.Resources.sLayerEditorSwitchDataFrameCaption)
                If iResult <> MsgBoxResult.Yes Then
                    mbBusyWithEvent = True
                    cmbDataFrame.SelectedIndex = miPrevDataFrameSelIndex
                    mbBusyWithEvent = False
                    cmbDataFrame.Invalidate()
                    Exit Sub
                End If
            End If
        End If

        ' Repopulating clears the checks, but the dictionary keeps the edits made for layers of
        ' the previous frame.
        PopulateLayerListWithLayers()
        miPrevDataFrameSelIndex = cmbDataFrame.SelectedIndex
    End Sub

    Private Sub lvwLayers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwLayers.SelectedIndexChanged
        ' Also called directly after Set and Reset Layer to rebind the grid.
        If lvwLayers.SelectedItems Is Nothing OrElse lvwLayers.SelectedItems.Count = 0 Then Exit Sub

        Dim atts As System.ComponentModel.AttributeCollection
        ' BrowsableAttributes limits which LayerInfo properties the grid shows, depending on the
        ' snapping mode.
        If mbUsingClassicSnapping Then
            atts = New System.ComponentModel.AttributeCollection(New Attribute() {New ClassicSnappingAttribute()})
        Else
            atts = New System.ComponentModel.AttributeCollection(New Attribute() {New AlwaysVisibleAttribute()})
        End If

        ' With several layers selected, the grid keeps the layer it already shows, refetched from
        ' the dictionary and rebound with the current filter; if the grid shows nothing, it stays
        ' empty.
        If lvwLayers.SelectedItems.Count > 1 Then
            'set acetate layer info to display
            Dim li As LayerInfo = DirectCast(gridLayers.SelectedObject, LayerInfo)
            If li Is Nothing Then Exit Sub
            gridLayers.SelectedObject = Nothing
            gridLayers.BrowsableAttributes = atts
            gridLayers.SelectedObject = DirectCast(mdictSelLayerInfo(li.Name.ToLower), LayerInfo)
        Else
            Dim li As LayerInfo
            Dim lvItem As ListViewItem = lvwLayers.SelectedItems(0)
            Dim sName As String = lvItem.Text
            ' Selecting a single layer also checks it, so that layer is included on OK.
            lvItem.Checked = True

            If Not mdictSelLayerInfo.Contains(sName.ToLower) Then
                li = New LayerInfo(sName)
                mdictSelLayerInfo.Add(sName.ToLower, li)
            Else
                li = DirectCast(mdictSelLayerInfo(sName.ToLower), LayerInfo)
            End If
            gridLayers.BrowsableAttributes = atts
            gridLayers.SelectedObject = li
            gridLayers.Refresh()
        End If
    End Sub

    Private Sub LayerItemEditorDlg_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' 2 pens to simulate a groove
        Dim pen As Pen = New Pen(Color.Gray, 1)
        Dim xLow As Integer

        ' Inset is the larger of 5 pixels and DockPadding.Left; for example, with padding 8 the
        ' line runs from x=8 to Width-8.
        If 5 > DockPadding.Left Then
            xLow = 5
        Else
            xLow = DockPadding.Left
        End If

        ' A gray line with a white line one pixel below it, drawn along Panel1's bottom edge, to
        ' look like a groove.
        Dim y As Integer = Panel1.Top + Panel1.Height

        e.Graphics.DrawLine(pen, xLow, y, ClientRectangle.Width - xLow, y)
        pen.Dispose()
        pen = Nothing

        pen = New Pen(Color.White, 1)
        e.Graphics.DrawLine(pen, xLow, y + 1, ClientRectangle.Width - xLow, y + 1)
        pen.Dispose()
        pen = Nothing
    End Sub

#End Region

#Region "Private methods"
    ''' <summary>
    ''' Requires a selected DataFrameConfig; clearing the items also drops any checks.
    ''' </summary>
    Private Sub PopulateLayerListWithLayers()
        Dim dfc As DataFrameConfig = DirectCast(cmbDataFrame.SelectedItem, DataFrameConfig)
        lvwLayers.Items.Clear()
        For Each layerConfig As LayerItemConfig In dfc.Layers
            Dim item As New ListViewItem(layerConfig.LayerName)
            lvwLayers.Items.Add(item)
        Next
        lvwLayers.Invalidate()
    End Sub

    ''' <summary>
    ''' Discards all edits, the baseline and the result, and resets the previous index so the next
    ''' frame change does not prompt.
    ''' </summary>
    Private Sub Init()
        If Not mdictSelLayerInfo Is Nothing Then
            mdictSelLayerInfo.Clear()
            mdictSelLayerInfo = Nothing
        End If
        mdictSelLayerInfo = New HybridDictionary
        mpOrigSelLayerInfo = Nothing
        mpSelStepLayerInfo = Nothing

        miPrevDataFrameSelIndex = -1
    End Sub

    ''' <summary>
    ''' The bulk-set controls are usable only while chkSetAll is checked.
    ''' </summary>
    Private Sub UpdateSetAllControls(ByVal bValue As Boolean)
        cmbLayers.Enabled = bValue
        cmbSetting.Enabled = bValue
        cmbValue.Enabled = bValue
        btnSet.Enabled = bValue
    End Sub
#End Region

End Class
