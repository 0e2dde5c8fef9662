Imports System.ComponentModel
Imports System.IO
Imports Esri.Dorvito.Common.IO
Imports Esri.Dorvito.Windows
Imports System.Drawing.Design
Imports System.Reflection

Public Class frmStyleManager

    Private WithEvents mpManager As StyleManager
    Private mpResetStyles As StyleResetProvider
    ''' <summary>
    ''' Gates StylesLoaded so the combo is reloaded only after the form has loaded.
    ''' </summary>
    Private mbLoaded As Boolean
    Private mbIgnoreEvents As Boolean
    Private mbNameWasChanged As Boolean
    ''' <summary>
    ''' Set by non-name grid edits and cleared on each new selection. It decides whether a reverted
    ''' reserved rename also clears the dirty flag.
    ''' </summary>
    Private mbStylePropertiesChanged As Boolean

    ''' <summary>
    ''' Creates and initializes its own manager after the reset provider exists.
    ''' </summary>
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        mbLoaded = False
        mpManager = New StyleManager
        Log("Initializing the style manager.")
        mpResetStyles = New StyleResetProvider
        mpManager.Initialize(False)
    End Sub

    ''' <summary>
    ''' The passed manager is shared and is not initialized here.
    ''' </summary>
    Sub New(ByVal pStyleManager As StyleManager)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        mbLoaded = False
        mpManager = pStyleManager
        mpResetStyles = New StyleResetProvider
    End Sub


    ''' <summary>
    ''' LoadStyles selects the first style, which fills the grid. mbLoaded is set only afterwards,
    ''' so StylesLoaded events raised before Load are ignored.
    ''' </summary>
    Private Sub frmStyleManager_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        LoadStyles()
        mbLoaded = True
        mbNameWasChanged = False

        Me.Text = My.Resources.sStyleManager

        'auto-size the splitter based on the longest name
        AutoSizeSplitter(70)
    End Sub

    ''' <summary>
    ''' Loads the style combo. 
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' [10/7/2004]   Created 9.0
    ''' </history>
    Private Sub LoadStyles()
        Dim alISArray As IList
        alISArray = mpManager.StepInfoStyles
        Me.cmbStyleList.BeginUpdate()
        If cmbStyleList.Items.Count > 0 Then
            cmbStyleList.Items.Clear()
        End If

        ' Sorted is set after the items are added, so they are sorted once. Selecting index 0
        ' fires SelectedIndexChanged and binds the grid; an empty list leaves nothing selected.
        If alISArray.Count > 0 Then
            cmbStyleList.Items.AddRange(New ArrayList(alISArray).ToArray)
        End If

        cmbStyleList.Sorted = True
        cmbStyleList.EndUpdate()
        If cmbStyleList.Items.Count > 0 Then
            cmbStyleList.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Closes the form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' [10/7/2004]   Created 9.0
    ''' </history>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub frmStyleManager_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' Runs for every close path, including btnClose, Escape through CancelButton, and the
        ' title bar. When SaveAllStyles returns False the form stays open.
        Dim bDoClose As Boolean = mpManager.SaveAllStyles(True)
        If Not bDoClose Then
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Handles style list change.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' [10/7/2004]   Created 9.0
    ''' </history>
    Private Sub cmbStyleList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles cmbStyleList.SelectedIndexChanged
        Dim pCurrentStyle As StepInfoStyle
        'don't handle events when we are manipulating the combo...
        If mbIgnoreEvents Then
            Exit Sub
        End If

        If cmbStyleList.SelectedItem Is Nothing Then
            Exit Sub
        End If

        pCurrentStyle = cmbStyleList.SelectedItem

        'if the style came from a file, build in-memory row to reset the style..
        If pCurrentStyle.Reserved Or pCurrentStyle.FileName.Length > 0 Then
            mpResetStyles.AddStyleToReset(pCurrentStyle)
        End If

        Me.btnSave.Enabled = Not pCurrentStyle.Reserved
        Me.btnDelete.Enabled = Not pCurrentStyle.Reserved
        ' Reset is offered only for a dirty style. A new style is created dirty, so Reset is
        ' available for it at once.
        Me.btnReset.Enabled = pCurrentStyle.IsDirty  'only let user reset if the style is dirty...
        ' Attributes are updated before the style is assigned, so the grid reads the current
        ' attributes. Assigning SelectedObject fires SelectedObjectsChanged.
        pCurrentStyle.UpdatePropertyGridAttributes()
        Me.PropertyGrid1.SelectedObject = cmbStyleList.SelectedItem
        'try refresh of the grid...
        Me.PropertyGrid1.Refresh()
        Me.cmbStyleList.Refresh()

    End Sub

    ''' <summary>
    ''' Handles deletion of a style from the combo.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' [10/7/2004]   Created 9.0
    ''' </history>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim pStyle As StepInfoStyle = PropertyGrid1.SelectedObject
        Dim iRet As MsgBoxResult

        'shield reserved styles from being deleted
        If StyleManager.IsReservedStyleName(pStyle.Name) Then
            MsgBox(String.Format(My.Resources.sDeleteStyleReservedError, pStyle.Name), MsgBoxStyle.Information, My.Resources.sDeleteStyleCaption)
        Else
            iRet = MsgBox(String.Format(My.Resources.sDeleteStyle, pStyle.Name), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, My.Resources.sDeleteStyleCaption)

            If iRet = MsgBoxResult.No Then
                Exit Sub
            End If

            ' The style is removed from its file before it is removed from memory. Removal from
            ' the manager happens only when a style of that name is still listed there.
            ReadWriteStepInfoStyle.RemoveStyleFromFile(pStyle)

            If mpManager.StyleExists(pStyle.Name) Then
                mpManager.Remove(pStyle)
            End If

            PropertyGrid1.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Handles save style click.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>After an attempted save, style combo is updated...</remarks>
    ''' <history>
    ''' [10/7/2004]   Created 9.0
    ''' </history>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim pStyle As StepInfoStyle = PropertyGrid1.SelectedObject
        Dim sComboName As String = Me.cmbStyleList.Text
        Dim sName As String = pStyle.Name


        'make sure we don't save a default the user set...
        If sName.ToLower.CompareTo("new style") = 0 Then
            MsgBox(My.Resources.sStyleName, MsgBoxStyle.Information, My.Resources.sNewStyleCaption)
            Return
        End If

        'don't let them save to any reserved names
        If StyleManager.IsReservedStyleName(sComboName) Then
            'unless they are just saving their changes...
            If sComboName.ToLower.CompareTo(sName.ToLower) <> 0 Then
                MsgBox(My.Resources.sReservedStyle & vbNewLine & vbNewLine & My.Resources.sStyleNameChangeError, MsgBoxStyle.Information, My.Resources.sSaveStyleCaption)
                Return
            End If

        ElseIf StyleManager.IsReservedStyleName(sName) Then
            'if the user typed in a reserved style try again!
            MsgBox(My.Resources.sReservedStyleName & vbNewLine & vbNewLine & My.Resources.sStyleNameChangeError2, MsgBoxStyle.Information, My.Resources.sSaveStyleCaption)
            Return

        End If

        ' On a successful save the reset snapshot is replaced, so a later reset returns to the
        ' saved state rather than the state when first selected.
        If mpManager.SaveStyle(Me.PropertyGrid1.SelectedObject, False) Then
            'refresh style provider...
            mpResetStyles.UpdateStyleReset(Me.PropertyGrid1.SelectedObject)
            Me.btnReset.Enabled = False
        End If

        ' Runs whether or not the save succeeded, so a pending rename is still re-sorted.
        PropertyGrid1.Refresh()
        RefreshNameChange()
    End Sub

    ''' <summary>
    ''' Handles creating a new in-memory style which is added to combo.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' [10/7/2004]   Created 9.0
    ''' </history>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnNew.Click
        Dim pNewStyle As StepInfoStyle = New StepInfoStyle("New Style")
        pNewStyle.IsDirty = True
        mpManager.Add(pNewStyle)
    End Sub

    ''' <summary>
    ''' Handles reset of styles.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>If style was opened from a file or is reserved, the reset provider is used as
    ''' a source to copy the properties from. Otherwise the style is removed
    ''' through the style manager, which removes it from the combo... </remarks>
    ''' <history>
    ''' [10/7/2004]   Created 9.0
    ''' </history>
    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        If PropertyGrid1.SelectedObject Is Nothing Then
            Exit Sub
        End If
        Dim pCurrentStyle As StepInfoStyle = cmbStyleList.SelectedItem
        'if the style came from a file, or is reserved find the in-memory row to reset the style..
        If (pCurrentStyle.Reserved) Or (pCurrentStyle.FileName.Length > 0) Then
            PropertyGrid1.SelectedObject = mpResetStyles.DoStyleReset(pCurrentStyle)
        Else
            mpManager.Remove(pCurrentStyle)
        End If

        PropertyGrid1.Refresh()
        ' A reset can revert a name, so the combo is re-sorted on the next selection change or
        ' save.
        mbNameWasChanged = True
        btnReset.Enabled = False    'reset is disabled after a reset...
    End Sub

    Private Sub mpManager_StylesLoaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles mpManager.StylesLoaded
        'if form is loaded(custom or system style file loaded) take action...
        If mbLoaded Then
            LoadStyles()
        End If
    End Sub

    Private Sub mpManager_StyleAdded(ByVal sender As Object, ByVal e As StepInfoStyleEventArgs) Handles mpManager.StyleAdded
        Dim iIndex As Integer
        ' With Sorted set, Add returns the item's sorted position. Selecting that index shows the
        ' new style and fires SelectedIndexChanged.
        iIndex = cmbStyleList.Items.Add(e.StepInfoStyle)
        cmbStyleList.SelectedIndex = iIndex
    End Sub

    Private Sub mpManager_StyleRemoved(ByVal sender As Object, ByVal e As StepInfoStyleEventArgs) Handles mpManager.StyleRemoved
        Dim iIndex As Integer = cmbStyleList.Items.IndexOf(e.StepInfoStyle)
        ' The combo entry is removed only when the removed style is the one selected. The first
        ' entry is then selected.
        If iIndex = cmbStyleList.SelectedIndex Then
            cmbStyleList.Items.Remove(e.StepInfoStyle)
            cmbStyleList.SelectedIndex = 0
        End If
    End Sub

    Private Sub mpManager_StyleReset(ByVal sender As Object, ByVal e As StepInfoStyleEventArgs) Handles mpManager.StyleReset

        ' While the form is hidden nothing reads the reset snapshots, so the reset is skipped.
        If Me.Visible Then
            'Note nothing using form until it becomes visible...does not need any update!
            mpResetStyles.DoStyleReset(e.StepInfoStyle)
        End If

    End Sub

    ''' <summary>
    ''' Tests mbNameWasChanged and calls refresh if true and resets to false. Should be called
    ''' after refreshing the combo for whatever reason.
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' [3/16/2005]   Created 9.0
    ''' </history>
    Private Sub RefreshNameChange()
        ' The flag is cleared on both paths, so one pending rename causes at most one re-sort.
        If mbNameWasChanged Then
            mbNameWasChanged = False
            RefreshCombo()
        End If
        mbNameWasChanged = False
    End Sub

    ''' <summary>
    ''' Resorts combo. 
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' [10/7/2004]   Created 9.0
    ''' </history>
    Private Sub RefreshCombo()

        'prevent combo events for selection change during work...
        mbIgnoreEvents = True
        mbNameWasChanged = False


        If Me.cmbStyleList.Items.Count > 0 Then
            ' Copies the items before Clear so they can be re-added and re-sorted. This also makes
            ' a renamed style show its new text in the combo.
            Dim oIntArray As New ArrayList(cmbStyleList.Items)
            Dim pCurrent As Object = cmbStyleList.SelectedItem

            cmbStyleList.BeginUpdate()
            cmbStyleList.Items.Clear()
            cmbStyleList.Items.AddRange(oIntArray.ToArray)
            cmbStyleList.Sorted = True
            cmbStyleList.EndUpdate()

            ' Turned back on before the selection is restored, so restoring it fires
            ' SelectedIndexChanged and rebinds the grid and buttons.
            mbIgnoreEvents = False
            'reset the selected item if it was not null...
            If Not pCurrent Is Nothing Then
                cmbStyleList.SelectedItem = pCurrent
            End If


        End If

    End Sub

    ''' <summary>
    ''' Handles the change event for the grid property values.
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="e"></param>
    ''' <remarks>Handles a change in style values so that when the name of the style changes, the 
    ''' combo sort is not invalidated(style mgr srot is callled). If a save action occurs style mgr
    ''' is also sorted. In addition to dirty flag check, to avoid messages when selectedobject is 
    ''' refreshed through style mgr, check for set to default. Once set to default
    ''' we have to set flag to make sure that groups that are set to same value nested underneath
    ''' are set. reset flag after name change resulting in fix name being called on selecting a new
    ''' style in the combo.
    ''' </remarks>
    ''' <history>
    ''' [3/16/2005]   Created 9.0.1
    ''' </history>
    Private Sub PropertyGrid1_PropertyValueChanged(ByVal s As System.Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropertyGrid1.PropertyValueChanged
        ' Starts from the combo text. When Name itself changed, the value before the edit is used
        ' instead, so the reserved test below checks the name the style had before this edit.
        Dim sOldName As String = Me.cmbStyleList.Text

        ' Matches the grid row label, case-sensitive. If the Name property is shown under another
        ' label, every rename is handled as an ordinary property change.
        If e.ChangedItem.Label.CompareTo("Name") = 0 Then
            sOldName = CStr(e.OldValue)
        End If

        ' A reserved style may not be edited at all. The change is undone by swapping in the reset
        ' snapshot and clearing the dirty flag. mbNameWasChanged makes the next selection change
        ' re-sort the combo.
        If StyleManager.IsReservedStyleName(sOldName) Then

            MsgBox(My.Resources.sReservedStyle & vbNewLine & vbNewLine & My.Resources.sReservedStyleEditError, MsgBoxStyle.Information, My.Resources.sSaveStyleCaption)
            Dim pStyle As StepInfoStyle = PropertyGrid1.SelectedObject
            PropertyGrid1.SelectedObject = mpResetStyles.DoStyleReset(pStyle)
            pStyle.IsDirty = False
            PropertyGrid1.Refresh()
            mbNameWasChanged = True

        ElseIf e.ChangedItem.Label.CompareTo("Name") = 0 Then
            'don't support another reserved name...
            If StyleManager.IsReservedStyleName(e.ChangedItem.Value.ToString) Then
                MsgBox(My.Resources.sReservedStyleName & vbNewLine & vbNewLine & My.Resources.sStyleNameChangeError2, MsgBoxStyle.Information, My.Resources.sSaveStyleCaption)
                Dim pStyle As StepInfoStyle = PropertyGrid1.SelectedObject
                pStyle.Name = sOldName
                PropertyGrid1.Refresh()

                'a very small fix...if the style was set before it got here then reset it for dirty compare purposes...
                'this to cover a name change, directly after setting, a style property.
                If Not mbStylePropertiesChanged Then
                    pStyle.IsDirty = False
                End If
            Else
                ' A rename only marks the combo for re-sorting. The re-sort happens on the next
                ' selection change or save, not while the user is typing in the grid.
                mbNameWasChanged = True
                btnReset.Enabled = True 'allow user to reset
            End If
        Else
            'property change source from PropertyGrid, or manual setting of prop+refresh...
            'activate reset if it is not already...
            mbStylePropertiesChanged = True
            btnReset.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Intended to handle resetting the combo sort and comparison after a selection change
    ''' in the combo. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Note: includes test for mod, part of work to ignore false positives caused by to system
    ''' related funnies!!!!</remarks>
    ''' <history>
    ''' [7/6/2005]   Modified 9.0.1
    ''' [3/16/2005]   Created 9.0.1
    ''' </history>
    Private Sub PropertyGrid1_SelectedObjectsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PropertyGrid1.SelectedObjectsChanged
        ' A new object is in the grid, so any pending rename is re-sorted and property edits from
        ' the previous style no longer count.
        RefreshNameChange()
        mbStylePropertiesChanged = False
    End Sub

    ''' <summary>
    ''' Loads styles from a folder. It will not overwrite any styles with the same name, but
    ''' will add the new ones to the combo as styles with the filename set to the custom style file...
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' [10/7/2004]   Created 9.0
    ''' </history>
    Private Sub btnLoadFolder_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnLoadFolder.Click
        Dim oCommonDialog As New System.Windows.Forms.FolderBrowserDialog
        Try
            oCommonDialog.SelectedPath = StyleManager.StepInfoStyleFolder
            If oCommonDialog.ShowDialog = DialogResult.OK Then

                ' Unsaved work is settled first; if the user cancels, nothing is loaded.
                If Not mpManager.SaveAllStyles(True) Then
                    Exit Sub
                End If

                'don't let people load system styles over again...to be fair to custom ones...!
                If oCommonDialog.SelectedPath.ToLower.CompareTo(StyleManager.SystemStylePath.ToLower) = 0 Then
                    MsgBox(String.Format(My.Resources.sLoadFolderError, oCommonDialog.SelectedPath), MsgBoxStyle.Exclamation, My.Resources.sImportStylesCaption)
                    Exit Sub
                End If

                Dim alStyles As IList = ReadWriteStepInfoStyle.ReadStylesFromFolder(oCommonDialog.SelectedPath)
                Dim bStyleNameExists As Boolean = False
                Dim bNewStyleAdded As Boolean = False

                If alStyles.Count = 0 Then
                    MsgBox(My.Resources.sStylesNoneFound, MsgBoxStyle.Exclamation, My.Resources.sImportStylesCaption)
                    Exit Sub
                End If

                Dim pStyle As StepInfoStyle
                For Each pStyle In alStyles
                    ' A style whose name already exists is skipped, never overwritten. New styles
                    ' are marked clean and assigned the custom style file. The whole custom list
                    ' is then written once.
                    If mpManager.StyleExists(pStyle.Name) Then
                        bStyleNameExists = True
                    Else
                        'set the filename to the default custom style file...
                        pStyle.IsDirty = False
                        pStyle.SetFileName(StyleManager.CustomStyleFile)

                        mpManager.Add(pStyle)
                        bNewStyleAdded = True
                    End If

                Next

                'save new styles to file
                If bNewStyleAdded Then
                    ReadWriteStepInfoStyle.SaveCustomStylesToFile(mpManager.StepInfoStyles)
                End If

                If bStyleNameExists Then
                    MsgBox(My.Resources.sStyleLoadError, MsgBoxStyle.Information, My.Resources.sImportStylesCaption)
                End If

                'set the default style folder
                StyleManager.StepInfoStyleFolder = oCommonDialog.SelectedPath
            End If
        Finally
            oCommonDialog = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Launches Export dialog.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' [10/7/2004]   Created 9.0
    ''' </history>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnExport.Click

        ' Saves first so the export dialog sees saved styles. Any exception from the dialog is
        ' swallowed.
        If Not mpManager.SaveAllStyles(True) Then
            Exit Sub
        End If

        Try
            Using pExportDlg As New frmImportExportStyles(mpManager)
                pExportDlg.ShowDialog()
            End Using
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Imports a style file and adds it to the combo. Does not replac existing styles.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>The style file must have the top level element(style) matching the Root Node Name
    ''' Constant and contain individula elements with the style properties contained within classes in the 
    ''' module,Satellites. By not using an editable ique ID, the styles will only live on this workstation
    ''' unless copied for use elsewhere!(Best option is to create on local machine and zip files up in the
    ''' help system!
    ''' </remarks>
    ''' <history>
    ''' [10/7/2004]   Created 9.0
    ''' </history>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnImport.Click

        Dim oCommonDialog As New CommonDlgSupport
        Dim sNewStyleFile As String
        Dim strStyleFileFilter As String = ReadWriteStepInfoStyle.TMSTYLEFILEFILTER
        CommonDlgSupport.msInitialFolder = StyleManager.StepInfoStyleFolder
        sNewStyleFile = CommonDlgSupport.OpenFile(Me, My.Resources.sNodeStyleFileOpenCaption, strStyleFileFilter)       'Returns either the path or "" if Cancel is hit


        ' An empty path means the user cancelled.
        If sNewStyleFile.Length = 0 Then Exit Sub

        If StyleManager.IsTAStyleFile(sNewStyleFile) Then
            MsgBox(String.Format(My.Resources.sImportStylesError2, sNewStyleFile), MsgBoxStyle.Exclamation, My.Resources.sImportStylesCaption)
            Exit Sub
        End If

        Dim pStyleList As IList = ReadWriteStepInfoStyle.ReadStylesFromFile(sNewStyleFile)

        Dim sError As String = ""
        If pStyleList Is Nothing Then
            sError = String.Format(My.Resources.sNodeStyleFileOpenError, sNewStyleFile)
        ElseIf pStyleList.Count = 0 Then
            sError = String.Format(My.Resources.sNodeStyleFileOpenError2, sNewStyleFile)
        Else
            'test for error in file
            Dim bEmptyFileCausedByError As Boolean = False
            Dim pIS As StepInfoStyle
            ' The file is rejected when it holds only reserved styles. Example: three reserved
            ' styles and no others gives error 3.
            For Each pIS In pStyleList
                If Not pIS.Reserved Then
                    bEmptyFileCausedByError = True
                End If
            Next
            If Not bEmptyFileCausedByError Then
                sError = String.Format(My.Resources.sNodeStyleFileOpenError3, sNewStyleFile)
            End If

        End If
        'report errors and exit if issue detected..
        If sError.Length > 0 Then
            MsgBox(sError, MsgBoxStyle.Exclamation, My.Resources.sNodeStyleFileOpenErrorCaption)
            Exit Sub
        End If

        Using pWFD As New frmImportExportStyles(pStyleList)
        pWFD.ShowDialog()
        Dim bStyleNameExists As Boolean = False


        ' SelectedStyles being Nothing means nothing was chosen; in that case the folder is not
        ' remembered.
        If Not pWFD.SelectedStyles Is Nothing Then

            'set the default style folder
            StyleManager.StepInfoStyleFolder = Esri.Dorvito.Common.IO.FileName.GetPathFromFile(sNewStyleFile, True)

            Dim pStyle As StepInfoStyle
            For Each pStyle In pWFD.SelectedStyles
                If mpManager.StyleExists(pStyle.Name) Then
                    bStyleNameExists = True
                Else
                    ' Each new style is written to file before it is added to the manager. Names
                    ' that already exist are skipped and reported once.
                    ReadWriteStepInfoStyle.WriteStyleToFile(pStyle)
                    mpManager.Add(pStyle)
                End If
            Next

            If bStyleNameExists Then
                MsgBox(My.Resources.sStyleLoadError, MsgBoxStyle.Information, My.Resources.sImportStylesCaption)
            End If

        End If
        End Using
    End Sub

    ''' <summary>
    ''' Autosize the splitter based on longest name length in property grid
    ''' </summary>
    ''' <param name="RightMargin"></param>
    ''' <remarks></remarks>
    Private Sub AutoSizeSplitter(Optional RightMargin As Integer = 24)
        'Get PropertyGridView object
        Dim oControls As System.Windows.Forms.Control.ControlCollection = DirectCast(PropertyGrid1.[GetType]().GetProperty("Controls").GetValue(PropertyGrid1, Nothing), Control.ControlCollection)
        For Each oControl As System.Windows.Forms.Control In oControls
            oControl.[GetType]()
        Next

        ' Mono's property grid has no such view, and its splitter keeps its place.
        If PropertyGrid1.[GetType]().GetField("gridView", System.Reflection.BindingFlags.NonPublic Or BindingFlags.[Instance]) Is Nothing Then Return
        Dim oPropertyGridView As Object = PropertyGrid1.[GetType]().InvokeMember("gridView", System.Reflection.BindingFlags.NonPublic Or BindingFlags.[Instance] Or BindingFlags.GetField, Nothing, PropertyGrid1, Nothing)
        'Get all Grid GridEntries
        Dim oGridEntries As System.Windows.Forms.GridItemCollection = DirectCast(oPropertyGridView.GetType().GetField("allGridEntries", BindingFlags.NonPublic Or BindingFlags.DeclaredOnly Or BindingFlags.[Instance]).GetValue(oPropertyGridView), System.Windows.Forms.GridItemCollection)
        Dim oGridEntry As System.Windows.Forms.GridItem = Nothing
        Dim oAncestor As System.Windows.Forms.GridItem = Nothing

        If oGridEntries IsNot Nothing Then
            ' Create graphics object for measuring text
            Using gfx As System.Drawing.Graphics = Graphics.FromHwnd(Handle)
            Dim iLevel As Integer = 0
            Dim iNameLength As Integer = 0
            Dim iMaxLength As Integer = 0
            'Determine longest name
            For Each oGridEntry In oGridEntries
                iLevel = 0
                oAncestor = oGridEntry.Parent
                While Not oAncestor Is Nothing
                    oAncestor = oAncestor.Parent
                    iLevel += 1
                End While
                ' Only property rows are measured; category rows are not counted.
                If oGridEntry.GridItemType = System.Windows.Forms.GridItemType.Property Then
                    ' Each nesting level adds one pixel. Example: a 100 pixel label on a property
                    ' inside a category has iLevel 2, so with RightMargin 70 the width is 100 + 70
                    ' + 1 = 171.
                    iNameLength = CInt(gfx.MeasureString(oGridEntry.Label, Font).Width + RightMargin + (iLevel - 1))
                    'Store the longest name length
                    If iNameLength > iMaxLength Then
                        iMaxLength = iNameLength
                    End If
                End If
            Next
            MoveSplitterTo(oPropertyGridView, iMaxLength)
            End Using
        End If
    End Sub

    Private Sub MoveSplitterTo(ByVal oPropertyGridView As Object, ByVal x As Integer)
        ' Calls the grid view's non-public MoveSplitterTo with x in pixels, so it depends on that
        ' private member.
        oPropertyGridView.GetType().InvokeMember("MoveSplitterTo", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.InvokeMethod Or System.Reflection.BindingFlags.[Instance], Nothing, oPropertyGridView, New Object() {x})
    End Sub
End Class
