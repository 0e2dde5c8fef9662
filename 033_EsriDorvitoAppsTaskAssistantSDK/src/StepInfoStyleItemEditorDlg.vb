' Provides a dialog for editing step-info styles: a combo box lists the styles from the shared
' style manager, and the selected style is shown in a property grid for editing. The dialog
' handles the manager's StylesLoaded, StyleAdded, StyleRemoved and StyleReset events, so the combo
' follows the adds, removes and reloads made through New, Delete, Reset and import. A reset
' provider keeps snapshots of reserved or file-backed styles, and those snapshots are used to undo
' edits. The flags mbIgnoreEvents, mbNameWasChanged and mbStylePropertiesChanged carry state
' between grid edits, combo re-sorting and selection changes. Closing without Cancel saves all
' styles, and Cancel asks the manager to reset every style.
Imports System.ComponentModel
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports Esri.Dorvito.Windows

Partial Public Class StepInfoStyleItemEditorDlg
    Inherits Esri.Dorvito.Windows.BaseForm

    ' Fields
    
    Private WithEvents mpLocalManager As StyleManager
    ''' <summary>
    ''' Holds per-style reset data: a style is registered when it is selected (if reserved or
    ''' file-backed), updated after a successful save, and restored through DoStyleReset.
    ''' </summary>
    Private mpResetStyles As StyleResetProvider
    ''' <summary>
    ''' While True, the combo's SelectedIndexChanged handler returns at once; RefreshCombo sets it
    ''' while it rebuilds the list.
    ''' </summary>
    Private mbIgnoreEvents As Boolean
    ''' <summary>
    ''' Set when a rename or reset may have changed a style's displayed name, so that
    ''' RefreshNameChange re-sorts the combo on save or when the grid gets a new object.
    ''' </summary>
    Private mbNameWasChanged As Boolean
    ''' <summary>
    ''' Records whether a property other than Name was edited on the current grid object; it is
    ''' cleared when the grid's selection changes and decides whether undoing a reserved rename may
    ''' also clear IsDirty.
    ''' </summary>
    Private mbStylePropertiesChanged As Boolean


    ' Methods

    Public Sub New()
        InitializeComponent()
        ' The dialog works on the shared manager instance itself, so adds and removes made here
        ' reach it at once and its events drive the combo.
        mpLocalManager = StepConfiguration.Instance.StyleManager
        mpResetStyles = New StyleResetProvider
    End Sub

    Public ReadOnly Property CurrentStepInfoStyle() As StepNodeStyleInfo
        Get
            ' The grid's object is cast directly, so this expects a StepInfoStyle to be loaded in
            ' the grid.
            Dim lStyle As StepInfoStyle = DirectCast(Me.PropertyGrid1.SelectedObject, StepInfoStyle)
            Return New StepNodeStyleInfo(lStyle)
        End Get
    End Property

    ''' <summary>
    ''' Selects the given style in the combo, adding it if no equal entry exists. An entry matches
    ''' when CompareTo returns 0 and either the style is reserved, or both file names are non-empty
    ''' and equal ignoring case. For example, a non-reserved style with an empty file name never
    ''' matches and is appended as a new item.
    ''' </summary>
    Public Sub LoadCurrentStyle(ByVal pStyle As StepNodeStyleInfo)
        Dim lIStyle As StepInfoStyle = pStyle.Style
        Dim lbCheckFilename As Boolean = False
        If lIStyle.FileName IsNot Nothing Then
            lbCheckFilename = lIStyle.FileName.Length > 0
        End If
        For Each lComboStyle As StepInfoStyle In cmbStyleList.Items
            If lComboStyle.CompareTo(lIStyle) = 0 Then
                ' found a match, check filename if not reserved
                If (lIStyle.Reserved = True) Then
                    cmbStyleList.SelectedItem = lComboStyle
                    Return
                Else
                    If (lComboStyle.FileName IsNot Nothing And lbCheckFilename) Then
                        If (String.Compare(lComboStyle.FileName, lIStyle.FileName, True) = 0) Then
                            cmbStyleList.SelectedItem = lComboStyle
                            Return
                        End If
                    End If
                End If
            End If
        Next
        'add to the combo box
        Dim liItem As Integer = cmbStyleList.Items.Add(lIStyle)
        ' Setting SelectedIndex raises SelectedIndexChanged, which loads the new item into the
        ' grid and sets the buttons.
        cmbStyleList.SelectedIndex = liItem
    End Sub

    ''' <summary>
    ''' Rebuilds the combo from the manager's list; it runs when the manager raises StylesLoaded.
    ''' </summary>
    Public Sub LoadStyles()
        Dim alStyles As System.Collections.IList = mpLocalManager.StepInfoStyles

        cmbStyleList.BeginUpdate()
        If (cmbStyleList.Items.Count > 0) Then
            cmbStyleList.Items.Clear()
        End If
        If (alStyles.Count > 0) Then
            ' Copying the IList into an ArrayList gives AddRange the object array it takes.
            cmbStyleList.Items.AddRange(New ArrayList(alStyles).ToArray)
        End If
        ' Sorting is switched on after the items are added, so the combo orders them by display
        ' text; selecting index 0 then picks the first sorted entry and fires
        ' SelectedIndexChanged.
        cmbStyleList.Sorted = True
        cmbStyleList.EndUpdate()
        If cmbStyleList.Items.Count > 0 Then
            cmbStyleList.SelectedIndex = 0
        End If
    End Sub
    Private Sub StepInfoStyleItemEditorDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.sNodeEditor
    End Sub

    ''' <summary>
    ''' Shows the chosen style in the grid and sets the button states: reserved styles can't be
    ''' saved or deleted, and Reset is enabled only when the style is already dirty.
    ''' </summary>
    Private Sub cmbStyleList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStyleList.SelectedIndexChanged
        If (mbIgnoreEvents) Then Return
        If (cmbStyleList.SelectedItem IsNot Nothing) Then
            Dim lIStyle As StepInfoStyle = DirectCast(cmbStyleList.SelectedItem, StepInfoStyle)
            ' Only reserved or file-backed styles get a reset snapshot; a style that exists only
            ' in memory is removed rather than restored by btnReset_Click.
            If (lIStyle.Reserved) Or (lIStyle.FileName.Length > 0) Then
                mpResetStyles.AddStyleToReset(lIStyle)
            End If
            btnSave.Enabled = Not lIStyle.Reserved
            btnDelete.Enabled = Not lIStyle.Reserved
            btnReset.Enabled = lIStyle.IsDirty
            ' Attributes are refreshed before the style is assigned, so the grid reads the updated
            ' attributes when it loads the object.
            lIStyle.UpdatePropertyGridAttributes()
            PropertyGrid1.SelectedObject = lIStyle
            PropertyGrid1.Refresh()
            cmbStyleList.Refresh()
        End If

        Log("cmbStyleList_SelectedIndexChanged")
    End Sub


    ''' <summary>
    ''' Imports styles from a chosen file. Task-assistant style files, unreadable files, empty files
    ''' and files in which the loop finds no non-reserved style are refused. The user then picks
    ''' styles in frmImportExportStyles, and each picked style whose name is not already in the
    ''' manager is written to file and added.
    ''' </summary>
    Private Sub btnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder.Click

        Dim lfrmCommonDlgSupport As New CommonDlgSupport
        ' msInitialFolder is shared, so the open dialog starts in the folder of the last accepted
        ' import.
        CommonDlgSupport.msInitialFolder = StyleManager.StepInfoStyleFolder

        Dim lsFilename As String = CommonDlgSupport.OpenFile(Me, My.Resources.sNodeStyleFileOpenCaption, ReadWriteStepInfoStyle.TMSTYLEFILEFILTER)
        ' An empty file name means the user cancelled the file dialog.
        If (lsFilename.Length = 0) Then Exit Sub

        If StyleManager.IsTAStyleFile(lsFilename) Then
            MsgBox(String.Format(My.Resources.sImportStylesError2, lsFilename), MsgBoxStyle.Exclamation, My.Resources.sImportStylesCaption)
            Exit Sub
        End If
        Dim palStyles As System.Collections.IList = ReadWriteStepInfoStyle.ReadStylesFromFile(lsFilename)

        Dim lbBadFile As Boolean = False, lsMessage As String = ""
        If (palStyles Is Nothing) Then
            lbBadFile = True
            lsMessage = String.Format(My.Resources.sNodeStyleFileOpenError, lsFilename)
        ElseIf (palStyles.Count = 0) Then
            lbBadFile = True
            lsMessage = String.Format(My.Resources.sNodeStyleFileOpenError2, lsFilename)
        Else
            'verify all reserved ~~ In the future we could have a default set checked by 
            'the app which could check if any/or all default styles have been imported
            Dim lbReserved As Boolean = False
            For Each lstyle As StepInfoStyle In palStyles
                If (lstyle.Reserved = False) Then
                    lbReserved = True
                End If
            Next
            If (lbReserved = False) Then
                lsMessage = String.Format(My.Resources.sNodeStyleFileOpenError3, lsFilename)
                lbBadFile = True
            End If
        End If
        If lbBadFile Then
            MsgBox(lsMessage, MsgBoxStyle.Exclamation, My.Resources.sNodeStyleFileOpenErrorCaption)
            Exit Sub
        End If
        Dim lfrm As New frmImportExportStyles(palStyles)
        lfrm.ShowDialog()
        ' A Nothing result from SelectedStyles is treated as the user cancelling the import, and
        ' nothing is added.
        If (lfrm.SelectedStyles() Is Nothing) Then
            lfrm.Dispose()
            lfrm = Nothing
            Return
        End If
        ' Remembers the folder of an accepted import for the next open dialog.
        StyleManager.StepInfoStyleFolder = Esri.Dorvito.Common.IO.FileName.GetPathFromFile(lsFilename, True)
        Dim lbSomeStyleWasNotCopied As Boolean = False
        For Each lstyle As StepInfoStyle In lfrm.SelectedStyles()
            ' directions mgr uses the style name for all dictionary lookups
            ' so only save a style name if it's not already used in the app
            If (mpLocalManager.StyleExists(lstyle.Name)) Then
                'warn user that the style was not imported
                lbSomeStyleWasNotCopied = True
            Else
                ' save them to file
                ReadWriteStepInfoStyle.WriteStyleToFile(lstyle)
                ' Adding raises StyleAdded, so each imported style is appended to the combo and
                ' selected in turn.
                mpLocalManager.Add(lstyle)
            End If
        Next
        lfrm.Dispose()
        lfrm = Nothing
        If lbSomeStyleWasNotCopied Then
            MsgBox(My.Resources.sStyleLoadError, MsgBoxStyle.Information, My.Resources.sExportStylesCaption)
        End If
    End Sub

    ''' <summary>
    ''' A close whose DialogResult is not Cancel saves every style; if SaveAllStyles returns False
    ''' the form stays open.
    ''' </summary>
    Private Sub StepInfoStyleItemEditDlg_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If (Me.DialogResult <> System.Windows.Forms.DialogResult.Cancel) Then
            If Not mpLocalManager.SaveAllStyles(True) Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the grid's style unless it still has the placeholder name "new style" (in any case),
    ''' its list entry has a reserved name that differs from the grid name, or the grid name has
    ''' become reserved. After a successful save the reset snapshot is updated, so Reset returns to
    ''' the saved state.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim lIStyle As StepInfoStyle = DirectCast(Me.PropertyGrid1.SelectedObject, StepInfoStyle)
        ' The combo text reflects the list entry rather than the edited grid object; comparing the
        ' two detects a rename of a reserved style.
        Dim lsListName As String = cmbStyleList.Text
        ' check for a style name in the list
        If (lIStyle.Name.ToLower.CompareTo("new style") = 0) Then
            'check for new uncommitted style
            MsgBox(My.Resources.sStyleName, MsgBoxStyle.Information, My.Resources.sNewStyleCaption)
            Exit Sub
        ElseIf (StyleManager.IsReservedStyleName(lsListName)) Then
            If (lsListName.ToLower.CompareTo(lIStyle.Name.ToLower) <> 0) Then
                MsgBox(My.Resources.sReservedStyle & vbCrLf & vbCrLf & My.Resources.sStyleNameChangeError, _
                 MsgBoxStyle.Information, My.Resources.sSaveStyleCaption)
                Exit Sub
            End If
        ElseIf (StyleManager.IsReservedStyleName(lIStyle.Name)) Then
            MsgBox(My.Resources.sReservedStyleName & vbCrLf & vbCrLf & My.Resources.sStyleNameChangeError2, _
                MsgBoxStyle.Information, My.Resources.sSaveStyleCaption)
            Exit Sub
        End If
        If (mpLocalManager.SaveStyle(DirectCast(Me.PropertyGrid1.SelectedObject, StepInfoStyle), False)) Then
            mpResetStyles.UpdateStyleReset(
             DirectCast(Me.PropertyGrid1.SelectedObject, StepInfoStyle))
            btnReset.Enabled = False
        End If
        Me.PropertyGrid1.Refresh()
        ' Re-sorts the combo if the name changed, so a renamed style moves to its sorted place.
        RefreshNameChange()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' btnSave_Click refuses to save while this placeholder name is unchanged.
        Dim lIStyle As New StepInfoStyle("New Style")
        'set it dirty which is for new style added 
        lIStyle.IsDirty = True
        ' Adding raises StyleAdded, which appends the style to the combo and selects it.
        mpLocalManager.Add(lIStyle)
        Log("btnNew_Click")
    End Sub

    ''' <summary>
    ''' Deletes the grid's style after the user confirms: it is removed from its file, then from the
    ''' manager if present, which raises StyleRemoved.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim lIStyle As StepInfoStyle = DirectCast(Me.PropertyGrid1.SelectedObject, StepInfoStyle)
        If (StyleManager.IsReservedStyleName(lIStyle.Name)) Then
            MsgBox(String.Format(My.Resources.sDeleteStyleReservedError, lIStyle.Name), MsgBoxStyle.Information, My.Resources.sDeleteStyleCaption)
            Exit Sub
        End If
        If (MsgBox(String.Format(My.Resources.sDeleteStyle, lIStyle.Name), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, My.Resources.sDeleteStyleCaption) = MsgBoxResult.No) Then Exit Sub
        ReadWriteStepInfoStyle.RemoveStyleFromFile(lIStyle)
        If (mpLocalManager.StyleExists(lIStyle.Name)) Then
            mpLocalManager.Remove(lIStyle)
        End If
        PropertyGrid1.Refresh()
    End Sub

    Private Sub mpManager_StylesLoaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles mpLocalManager.StylesLoaded
        ' A full reload in the manager replaces the whole combo list and selects the first style.
        LoadStyles()
    End Sub

    Private Sub mpManager_StyleAdded(ByVal sender As Object, ByVal e As StepInfoStyleEventArgs) Handles mpLocalManager.StyleAdded
        Dim liIndex As Integer = cmbStyleList.Items.Add(e.StepInfoStyle)
        cmbStyleList.SelectedIndex = liIndex
        Log("mpManager_StyleAdded")
    End Sub

    Private Sub mpLocalManager_StyleRemoved(ByVal sender As System.Object, _
            ByVal e As StepInfoStyleEventArgs) Handles mpLocalManager.StyleRemoved
        ' Removals are ignored once DialogResult is Cancel, so the resets done while cancelling
        ' don't alter the list.
        If (Me.DialogResult = System.Windows.Forms.DialogResult.Cancel) Then
            Return
        End If
        Dim liIndex As Integer = Me.cmbStyleList.Items.IndexOf(e.StepInfoStyle)
        ' The combo item is removed only when it is the selected one; the first entry is then
        ' selected, which reloads the grid through SelectedIndexChanged.
        If (cmbStyleList.SelectedIndex = liIndex) Then
            cmbStyleList.Items.Remove(e.StepInfoStyle)
            cmbStyleList.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The grid is cleared before the reset, and DialogResult is set to Cancel before Close, so
        ' that the Closing handler skips SaveAllStyles.
        Me.PropertyGrid1.SelectedObject = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        mpLocalManager.DoStyleResetForAll()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Restores a reserved or file-backed style from its snapshot into the grid; a style with
    ''' neither exists only in memory, so it is removed from the manager instead. mbNameWasChanged
    ''' is set because the restored name may differ.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        If (Me.PropertyGrid1.SelectedObject Is Nothing) Then Return
        Dim lIStyle As StepInfoStyle = DirectCast(Me.cmbStyleList.SelectedItem, StepInfoStyle)
        If (lIStyle.Reserved) Or (lIStyle.FileName.Length > 0) Then
            Me.PropertyGrid1.SelectedObject = mpResetStyles.DoStyleReset(lIStyle)
        Else
            mpLocalManager.Remove(lIStyle)
        End If
        PropertyGrid1.Refresh()
        mbNameWasChanged = True
        btnReset.Enabled = False
    End Sub

    Private Sub mpLocalManager_StyleReset(ByVal sender As System.Object, ByVal e As StepInfoStyleEventArgs) Handles mpLocalManager.StyleReset
        ' Forwards a reset raised by the manager to the reset provider; the returned style is not
        ' used here.
        mpResetStyles.DoStyleReset(e.StepInfoStyle)
    End Sub

    ''' <summary>
    ''' Re-sorts the combo at most once for each pending name change and always leaves the flag
    ''' cleared.
    ''' </summary>
    Private Sub RefreshNameChange()
        If (mbNameWasChanged) Then
            mbNameWasChanged = False
            RefreshCombo()
        End If
        mbNameWasChanged = False
    End Sub
    ''' <summary>
    ''' Rebuilds the combo from its own items to re-sort them after a rename, then selects the
    ''' previous item again. Events are suppressed during the clear and the add, so the grid is not
    ''' reloaded part way through.
    ''' </summary>
    Private Sub RefreshCombo()
        mbIgnoreEvents = True
        mbNameWasChanged = False
        If (cmbStyleList.Items.Count > 0) Then
            Dim lalItems As New ArrayList(cmbStyleList.Items), lSelectedItem As Object
            lSelectedItem = cmbStyleList.SelectedItem
            cmbStyleList.BeginUpdate()
            cmbStyleList.Items.Clear()
            cmbStyleList.Items.AddRange(lalItems.ToArray)
            cmbStyleList.Sorted = True
            cmbStyleList.EndUpdate()
            ' The flag is cleared before the selection is restored, so selecting again raises
            ' SelectedIndexChanged and reloads the grid normally.
            mbIgnoreEvents = False
            If lSelectedItem IsNot Nothing Then
                cmbStyleList.SelectedItem = lSelectedItem
            End If
        End If
    End Sub

    ''' <summary>
    ''' Guards edits made in the grid. If the style's name before this edit is reserved, the edit is
    ''' reverted through the reset provider. Otherwise a rename to a reserved name is undone, with
    ''' IsDirty cleared if nothing else changed, and any other change enables Reset and records a
    ''' name or property change.
    ''' </summary>
    Private Sub PropertyGrid1_PropertyValueChanged(ByVal s As Object, _
            ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropertyGrid1.PropertyValueChanged
        'make sure the style editor is not trying to change a reserved symbol
        Dim lsStyleName As String = cmbStyleList.Text
        ' For a rename the check uses the old value, so renaming a reserved style to "X" is still
        ' caught by its reserved original name.
        If (e.ChangedItem.Label.CompareTo("Name") = 0) Then
            ' use the old value
            lsStyleName = CStr(e.OldValue)
        End If
        If (StyleManager.IsReservedStyleName(lsStyleName)) Then
            MsgBox(My.Resources.sReservedStyle & vbCrLf & vbCrLf & My.Resources.sReservedStyleEditError, _
             MsgBoxStyle.Information, My.Resources.sSaveStyleCaption)
            Dim lIStyle As StepInfoStyle = DirectCast(Me.PropertyGrid1.SelectedObject, StepInfoStyle)
            Me.PropertyGrid1.SelectedObject = mpResetStyles.DoStyleReset(lIStyle)
            ' The reverted style is marked clean, so the refused edit doesn't leave it dirty.
            lIStyle.IsDirty = False
            PropertyGrid1.Refresh()
            mbNameWasChanged = True
            Exit Sub
        End If

        btnReset.Enabled = True

        If (e.ChangedItem.Label.CompareTo("Name") = 0) Then
            ' don't allow a reserved name
            If (StyleManager.IsReservedStyleName(e.ChangedItem.Value.ToString)) Then
                MsgBox(My.Resources.sReservedStyleName & vbCrLf & vbCrLf & My.Resources.sStyleNameChangeError2, _
                    MsgBoxStyle.Information, My.Resources.sSaveStyleCaption)
                Dim lIStyle As StepInfoStyle = DirectCast(Me.PropertyGrid1.SelectedObject, StepInfoStyle)
                'restore name
                lIStyle.Name = lsStyleName
                PropertyGrid1.Refresh()
                ' reset the dirty flag if it was a style create and nothing else has changed
                If (mbStylePropertiesChanged = False) Then
                    lIStyle.IsDirty = False
                End If
            Else
                'any other name is valid
                mbNameWasChanged = True
                btnReset.Enabled = True
            End If
        Else
            ' Marks a non-name edit, so that a later refused rename keeps the style dirty.
            mbStylePropertiesChanged = True
            btnReset.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A new grid object applies any pending combo re-sort and starts a fresh record of property
    ''' changes.
    ''' </summary>
    Private Sub PropertyGrid1_SelectedObjectsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PropertyGrid1.SelectedObjectsChanged

        RefreshNameChange()
        mbStylePropertiesChanged = False
    End Sub
End Class
