' A dialog for building an ordered list of command items picked from a catalog of categories. The
' host must call AddCmdItemCategoriesForSelection before AddCmdItemsPreSelected, because filling
' in pre-selected items looks commands up in that catalog. On load, the categories are listed,
' filtered by the search box, and the category saved in the registry is selected again.
' Double-clicking a catalog command appends it to the list view, where the buttons delete, move,
' reset or edit the parameters of entries. On close, the list view's tags are captured (none if
' cancelled), raised through TAFormClosing and then returned by GetCommandItemsSelected.
Imports System.ComponentModel

Imports Esri.Dorvito.Common
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Windows.Controls.BaseControls
Imports Esri.Dorvito.Windows.Controls.RichTextBoxExtended

''' <summary>
''' this class implements an editor for contributed task buttons in the
''' task assistant general panel
''' </summary>
Public Class CmdItemEditorDlg
    Inherits Esri.Dorvito.Windows.BaseForm
#Region "member-vars"
    ''' <summary>
    ''' Catalog of categories keyed by category name. GetConfigCmdItem and
    ''' RefreshCategoriesAndCommands read it; adding a category name twice makes
    ''' HybridDictionary.Add throw.
    ''' </summary>
    Private mdictCommandItems As Specialized.HybridDictionary
    ''' <summary>
    ''' Stays Nothing until the form closes, so GetCommandItemsSelected reads the list view live
    ''' before then and this snapshot afterwards.
    ''' </summary>
    Private marrSelectedCommands As ArrayList
    ''' <summary>
    ''' Pre-selected items as given to AddCmdItemPreSelected, after caption and category fill-in;
    ''' Reset rebuilds the list view from these.
    ''' </summary>
    Private marrOrigSelectedCommands As ArrayList
    ''' <summary>
    ''' Set to True only by the Cancel button, so closing the window any other way keeps the list
    ''' view contents as the result.
    ''' </summary>
    Private mbCancelled As Boolean = False
    Private mpRegHelper As RegistryHelper
    Private ReadOnly msRegistryKeyName As String = StepInfoGlobal.DEFREGISTRYKEY & "\CommandItemEditor"
    Private ReadOnly msCatNameValue As String = "LastCategory"
    ''' <summary>
    ''' Horizontal offset of Label2 from Splitter1, measured at load so the label can follow the
    ''' splitter.
    ''' </summary>
    Private mDiffX As Integer = 0
    ''' <summary>
    ''' Resize can fire before Load, when mDiffX is still 0; this flag keeps the label from moving
    ''' then.
    ''' </summary>
    Private mbLoaded As Boolean = False
    Private mbUsingEditTemplates As Boolean
#End Region
#Region "consructor"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        mdictCommandItems = New Specialized.HybridDictionary()
        marrSelectedCommands = Nothing
        marrOrigSelectedCommands = Nothing
        ' These buttons act on a selection, so they start disabled; the selection handlers enable
        ' them.
        btnDescription.Enabled = False
        btnDown.Enabled = False
        btnUp.Enabled = False
        btnDelete.Enabled = False
        btnParam.Enabled = False

        With lvwCommands
            .Items.Clear()
            .View = View.Details
            .FullRowSelect = True
            .HideSelection = False
            .Sorting = System.Windows.Forms.SortOrder.None
            ' Each column gets a third of the list view width, and the last one is 20 narrower,
            ' e.g. a width of 300 gives 100, 100 and 80.
            .Columns.Add(My.Resources.Resources.sCommandEditorColumnTitle1, CInt(.Width / 3), HorizontalAlignment.Left)
            .Columns.Add(My.Resources.Resources.sCommandEditorColumnTitle2, CInt(.Width / 3), HorizontalAlignment.Left)
            .Columns.Add(My.Resources.Resources.sCommandEditorColumnTitle3, CInt(.Width / 3) - 20, HorizontalAlignment.Left)
        End With

        ' Opens the key that holds the last used category; Load and Closing check IsInitialized
        ' before reading or writing it.
        If mpRegHelper Is Nothing Then
            mpRegHelper = New RegistryHelper(msRegistryKeyName)
            mpRegHelper.Open(True, True)
        End If
    End Sub
#End Region

#Region "Events"
    Public Event TAFormClosing(ByVal sender As Object, ByVal e As CmdItemEventArgs)
#End Region
#Region "properties"
    Public WriteOnly Property UsingEditTemplates() As Boolean
        Set(ByVal value As Boolean)
            mbUsingEditTemplates = value
        End Set
    End Property
#End Region
#Region "Methods"
    Protected Sub OnTAFormClosing(ByVal e As CmdItemEventArgs)
        RaiseEvent TAFormClosing(Me, e)
    End Sub
#End Region
#Region "event handlers"
    Private Sub CommandItemEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mbLoaded = True
        edtCommandShow.Text = ""
        Dim sCatName As String = ""
        If mpRegHelper.IsInitialized Then
            If mpRegHelper.HasValue(msCatNameValue) Then
                sCatName = CStr(mpRegHelper.GetValue(msCatNameValue))
                ' Trimmed and lower-cased because RefreshCategoriesAndCommands compares it with
                ' category names normalized the same way.
                sCatName = sCatName.Trim().ToLower()
                Log("Read category '" & sCatName & "' from registry")
            End If
        End If
        RefreshCategoriesAndCommands(edtCommandShow.Text, sCatName)
        mbCancelled = False
        ' The splitter has its design position at this point, so this gap is the one kept by the
        ' splitter and resize handlers.
        mDiffX = Label2.Left - Splitter1.Left
    End Sub
    Private Sub CommandItemEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Remembers the current category for the next time the dialog opens, whether or not it was
        ' cancelled.
        If Not (lstCategories.SelectedItem Is Nothing) Then
            Dim pcmdItemCat As ArcCommandItemCategoryConfig = DirectCast(lstCategories.SelectedItem, ArcCommandItemCategoryConfig)
            Log("Selected category is: '" & pcmdItemCat.Category & "'")
            If mpRegHelper.IsInitialized Then
                Log("Saving category name to registry...")
                mpRegHelper.SetValue(msCatNameValue, pcmdItemCat.Category)
            End If
        End If

        ' Built again on every close; when cancelled it stays empty and is raised together with
        ' the cancel flag.
        marrSelectedCommands = New ArrayList()
        If mbCancelled = False Then
            For Each value As ListViewItem In lvwCommands.Items
                marrSelectedCommands.Add(value.Tag)
            Next

        End If

        OnTAFormClosing(New CmdItemEventArgs(marrSelectedCommands, mbCancelled))
    End Sub
    Private Sub Splitter1_SplitterMoving(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter1.SplitterMoving
        Label2.Left = e.SplitX + mDiffX
    End Sub
    Private Sub CmdItemEditorDlg_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If mbLoaded Then
            Label2.Left = Splitter1.Left + mDiffX
        End If
    End Sub
    ''' <summary>
    ''' One handler serves every button and picks the action by comparing the sender with each
    ''' button reference.
    ''' </summary>
    Private Sub btnForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click, btnOk.Click, btnParam.Click, btnUp.Click, btnDown.Click, btnCancel.Click, btnDescription.Click, btnReset.Click
        Dim pButton As Button = DirectCast(sender, Button)

        ' now handle the command-list item operations
        Dim iSelectedIndex As Integer = -1
        Dim pListItem As ListViewItem = Nothing
        ' Only the first selected item is used; iSelectedIndex stays -1 when nothing is selected.
        If lvwCommands.SelectedItems.Count > 0 Then
            pListItem = lvwCommands.SelectedItems(0)
            iSelectedIndex = pListItem.Index
        End If

        If pButton Is btnDelete Then
            If pListItem Is Nothing = False Then
                lvwCommands.Items.RemoveAt(pListItem.Index)
                lvwCommands.Invalidate()
            End If
        ElseIf pButton Is btnUp Then
            ' Index 0 and -1 are skipped. For example, the item at index 2 of 4 is removed and
            ' inserted again at index 1.
            If (iSelectedIndex > 0) And (lvwCommands.Items.Count >= 2) Then
                lvwCommands.Items.RemoveAt(iSelectedIndex)
                lvwCommands.Items.Insert(iSelectedIndex - 1, pListItem)
                lvwCommands.Invalidate()
            End If
        ElseIf pButton Is btnDown Then
            ' The last item cannot move down, e.g. with 4 items, index 3 fails 3 < 3.
            If (iSelectedIndex < (lvwCommands.Items.Count - 1)) And (lvwCommands.Items.Count >= 2) Then
                lvwCommands.Items.RemoveAt(iSelectedIndex)
                lvwCommands.Items.Insert(iSelectedIndex + 1, pListItem)
                lvwCommands.Invalidate()

            End If
        ElseIf pButton Is btnDescription Then
            ' Places a 300-wide popup right-aligned with the button and just below it, e.g. Left
            ' 400 and Width 75 give iLeft = 400 - 225 = 175, so its right edge is at 475.
            Dim iWidth As Integer = 300
            Dim iLeft As Integer = (btnDescription.Left - (iWidth - btnDescription.Width))
            Dim locPoint As System.Drawing.Point = New System.Drawing.Point(iLeft, (btnDescription.Top + btnDescription.Height + 1))
            ' Shows the message of the command selected in the catalog list, not in the list view;
            ' the button is enabled only while lstCommands has a selection.
            ShowPopup(CType(lstCommands.SelectedItem, ArcCommandItemConfig).msMessage, locPoint, btnDescription.Text)
        ElseIf pButton Is btnReset Then
            ' Reset throws away all edits and rebuilds the list view from the pre-selected items,
            ' making new tags through MakeAndAddListViewItem.
            ClearSelectedCmds()
            ' With no pre-selected items, Reset leaves the list view empty.
            If marrOrigSelectedCommands Is Nothing Then
                marrOrigSelectedCommands = New ArrayList()
            End If

            For Each item As ArcCommandItemConfig In marrOrigSelectedCommands
                MakeAndAddListViewItem(item)
            Next
            lvwCommands.Invalidate()
        ElseIf pButton Is btnOk Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            mbCancelled = False
            Close()
        ElseIf pButton Is btnCancel Then
            ' The flag is set before Close so that the Closing handler sees it.
            mbCancelled = True
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            Close()
        ElseIf pButton Is btnParam AndAlso Not pListItem Is Nothing Then
            ' Parameters are edited on the list view item's tag, while the dialog's style, values
            ' and text come from the catalog entry with the same progid.
            Dim pArcItem As ArcCommandItemConfig = CType(pListItem.Tag, ArcCommandItemConfig)
            Dim pArcConfigItem As ArcCommandItemConfig = GetConfigCmdItem(pArcItem)
            Dim pCmdItemEditor As New CmdItemParams()
            pCmdItemEditor.Parameters = pArcItem.msParams
            pCmdItemEditor.UsingEditTemplates = mbUsingEditTemplates
            If Not pArcConfigItem Is Nothing Then
                pCmdItemEditor.Style = pArcConfigItem.mParamDlgStyle
                pCmdItemEditor.ParamValues = pArcConfigItem.msParamDlgValues
                ' The dialog keeps its own text unless the catalog supplies a non-empty one.
                If pArcConfigItem.msParamDlgText.Length > 0 Then
                    pCmdItemEditor.DialogText = pArcConfigItem.msParamDlgText
                End If
            End If

            If pCmdItemEditor.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Written back only on OK, so cancelling the parameter dialog leaves the item
                ' unchanged.
                pArcItem.msParams = pCmdItemEditor.Parameters
            End If
            pCmdItemEditor = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Every element must be an ArcCommandItemCategoryConfig, or the CType throws.
    ''' </summary>
    Public Sub AddCmdItemCategoriesForSelection(ByVal listCmdItemCat As IList)
        Dim myEnumerator As IEnumerator = listCmdItemCat.GetEnumerator()
        While myEnumerator.MoveNext()
            AddCmdItemCategoryForSelection(CType(myEnumerator.Current, ArcCommandItemCategoryConfig))
        End While
    End Sub
    Private Sub AddCmdItemCategoryForSelection(ByVal configCmdItemCat As ArcCommandItemCategoryConfig)
        mdictCommandItems.Add(configCmdItemCat.Category, configCmdItemCat)
    End Sub
    Public Sub AddCmdItemsPreSelected(ByVal listCmdItems As IList)
        Dim myEnumerator As IEnumerator = listCmdItems.GetEnumerator()
        While myEnumerator.MoveNext()
            AddCmdItemPreSelected(CType(myEnumerator.Current, ArcCommandItemConfig))
        End While
    End Sub
    Private Sub AddCmdItemPreSelected(ByVal cmdItem As ArcCommandItemConfig)
        If marrOrigSelectedCommands Is Nothing Then
            marrOrigSelectedCommands = New ArrayList()
        End If

        ' A caption or category that is empty or equals sNotAvailable is filled from the catalog
        ' entry. For example, an empty category with a caption of sNotAvailable makes
        ' GetConfigCmdItem search all categories by progid and copy both values. The caller's
        ' object is changed.
        If (cmdItem.msCategory.Length = 0) Or (cmdItem.msCaption.Length = 0) Or _
            (cmdItem.msCategory = My.Resources.Resources.sNotAvailable) Or _
            (cmdItem.msCaption = My.Resources.Resources.sNotAvailable) Then
            Dim configcmdItem As ArcCommandItemConfig = GetConfigCmdItem(cmdItem)
            If Not configcmdItem Is Nothing Then
                If (cmdItem.msCaption.Length = 0) Or (cmdItem.msCaption = My.Resources.Resources.sNotAvailable) Then
                    cmdItem.msCaption = configcmdItem.msCaption
                End If

                If (cmdItem.msCategory.Length = 0) Or (cmdItem.msCategory = My.Resources.Resources.sNotAvailable) Then
                    cmdItem.msCategory = configcmdItem.msCategory
                End If
            End If
        End If

        ' The object is kept as given, while the list view receives the result of Clone().
        marrOrigSelectedCommands.Add(cmdItem)
        MakeAndAddListViewItem(cmdItem)
    End Sub
    Public Function GetCommandItemsSelected() As IList
        If (marrSelectedCommands Is Nothing) Then
            Dim arrSelCmdItems As New ArrayList()
            For Each value As ListViewItem In lvwCommands.Items

                arrSelCmdItems.Add(value.Tag)
            Next

            Return arrSelCmdItems
        Else

            Return marrSelectedCommands
        End If
    End Function
    ''' <summary>
    ''' Columns are caption, progid and category; the tag, not the text, is what the dialog returns.
    ''' </summary>
    Private Function MakeAndAddListViewItem(ByVal cmdItemInfo As ArcCommandItemConfig) As ListViewItem
        Dim pListItem As New ListViewItem(cmdItemInfo.msCaption)
        pListItem.SubItems.Add(cmdItemInfo.msProgId)
        pListItem.SubItems.Add(cmdItemInfo.msCategory)
        pListItem.Tag = cmdItemInfo.Clone()
        lvwCommands.Items.Add(pListItem)
        Return pListItem
    End Function
    ''' <summary>
    ''' Finds the catalog entry for an item by progid: within its own category when that is known,
    ''' otherwise the first match while walking all categories.
    ''' </summary>
    Private Function GetConfigCmdItem(ByVal cmdItemInfo As ArcCommandItemConfig) As ArcCommandItemConfig
        If cmdItemInfo Is Nothing Then

            Return Nothing
        End If


        Dim sCurCatName As String = cmdItemInfo.msCategory
        Dim pArcItem As ArcCommandItemConfig = Nothing
        Try
            ' A category name not in the catalog gives Nothing from the dictionary, the call on it
            ' throws, and the Catch turns that into a Nothing result.
            If (sCurCatName.Length > 0) And (sCurCatName <> My.Resources.Resources.sNotAvailable) Then
                pArcItem = (CType(mdictCommandItems(sCurCatName), ArcCommandItemCategoryConfig)).ArcCommandItemFromProgid(cmdItemInfo.msProgId)

            Else
                For Each pCmdItemCat As ArcCommandItemCategoryConfig In mdictCommandItems.Values
                    pArcItem = pCmdItemCat.ArcCommandItemFromProgid(cmdItemInfo.msProgId)
                    If Not pArcItem Is Nothing Then

                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            ' ignore

        End Try

        Return pArcItem
    End Function
    ''' <summary>
    ''' Fills the command list with the chosen category's commands. When there is search text, only
    ''' those whose ToString contains it, ignoring case, are added.
    ''' </summary>
    Private Sub lstCategories_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCategories.SelectedIndexChanged
        Dim pCmdItemCat As ArcCommandItemCategoryConfig = DirectCast(lstCategories.SelectedItem, ArcCommandItemCategoryConfig)
        lstCommands.Items.Clear()
        btnDescription.Enabled = False
        If Not (pCmdItemCat Is Nothing) Then
            For Each pCmdItem As Object In pCmdItemCat.ArcCommandItems()
                If (edtCommandShow.Text.Length > 0) Then
                    If pCmdItem.ToString().ToLower().Contains(edtCommandShow.Text.ToLower()) Then
                        lstCommands.Items.Add(pCmdItem)
                    End If

                Else
                    lstCommands.Items.Add(pCmdItem)
                End If

            Next

            ' Selecting the first command enables the description button through the command-list
            ' selection handlers.
            If lstCommands.Items.Count > 0 Then
                lstCommands.Sorted = True
                lstCommands.SelectedIndex = 0
            End If
        End If
    End Sub
    Private Sub lstCommands_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCommands.SelectedIndexChanged
        Log("lstCommands_SelectedIndexChanged")
        btnDescription.Enabled = (Not (lstCommands.SelectedItem Is Nothing))
    End Sub
    ''' <summary>
    ''' Appends to the end of the list view even if the command is already there, then makes the new
    ''' item the only selection.
    ''' </summary>
    Private Sub lstCommands_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCommands.DoubleClick
        If Not (lstCommands.SelectedItem Is Nothing) Then
            Dim pListItem As ListViewItem = MakeAndAddListViewItem(CType(lstCommands.SelectedItem, ArcCommandItemConfig))
            ListViewClearSelect()
            pListItem.Selected = True
        End If
    End Sub
    Private Sub lstCommands_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCommands.SelectedValueChanged
        Log("lstCommands_SelectedValueChanged")
        btnDescription.Enabled = (Not (lstCommands.SelectedItem Is Nothing))
    End Sub
    ''' <summary>
    ''' A click on an item makes it the only selected item, which keeps the first-selected logic of
    ''' the button handler clear.
    ''' </summary>
    Private Sub lvwCommands_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwCommands.MouseDown
        Dim pListItem As ListViewItem = lvwCommands.GetItemAt(e.X, e.Y)
        If Not (pListItem Is Nothing) Then
            ListViewClearSelect()
            pListItem.Selected = True
        End If
    End Sub
    ''' <summary>
    ''' The clicked column's index drives the comparer, and the sorted order becomes the order the
    ''' dialog returns.
    ''' </summary>
    Private Sub lvwCommands_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwCommands.ColumnClick
        ' Create an instance of a ColumnSorter class and assign 
        ' it to the ListView's ListViewItemSorter property.
        Dim oLvwItemComparer As New ListViewItemComparer(lvwCommands.Columns.Count, e.Column)
        lvwCommands.ListViewItemSorter = oLvwItemComparer

        ' Call the sort method to manually sort.
        lvwCommands.Sort()
    End Sub

    ''' <summary>
    ''' Delete, move and parameter buttons all depend only on whether a list view item is selected.
    ''' </summary>
    Private Sub lvwCommands_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCommands.SelectedIndexChanged
        btnDown.Enabled = (lvwCommands.SelectedIndices.Count > 0)
        btnUp.Enabled = (lvwCommands.SelectedIndices.Count > 0)
        btnDelete.Enabled = (lvwCommands.SelectedIndices.Count > 0)
        btnParam.Enabled = (lvwCommands.SelectedIndices.Count > 0)
    End Sub
    Private Sub ClearSelectedCmds()
        lvwCommands.Items.Clear()
    End Sub
    Private Sub Clear()
        mdictCommandItems.Clear()
        mdictCommandItems = Nothing
        mdictCommandItems = New Specialized.HybridDictionary()
        lvwCommands.Items.Clear()
        lstCategories.Items.Clear()
        lstCommands.Items.Clear()
    End Sub
    Private Sub ListViewClearSelect()
        Dim selection As ListView.SelectedListViewItemCollection = lvwCommands.SelectedItems
        For Each eachSelection As ListViewItem In selection
            eachSelection.Selected = False
        Next
    End Sub
    ''' <summary>
    ''' Passes the current category in normalized form so that it stays selected after the filter is
    ''' applied, if it still matches.
    ''' </summary>
    Private Sub edtCommandShow_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edtCommandShow.TextChanged
        Dim sCategory As String = ""
        If Not (lstCategories.SelectedItem Is Nothing) Then

            sCategory = CType(lstCategories.SelectedItem, ArcCommandItemCategoryConfig).Category.Trim().ToLower()
        End If

        RefreshCategoriesAndCommands(edtCommandShow.Text, sCategory)
    End Sub
    ''' <summary>
    ''' Rebuilds the category list. With search text, only categories where ContainsCommandsWithText
    ''' is true are kept. Setting SelectedIndex then raises lstCategories_SelectedIndexChanged,
    ''' which refills the command list.
    ''' </summary>
    Private Sub RefreshCategoriesAndCommands(ByVal sText As String, ByVal sSelCat As String)
        Dim pCmdItemCat As ArcCommandItemCategoryConfig = Nothing
        lstCategories.Items.Clear()
        lstCommands.Items.Clear()
        btnDescription.Enabled = False
        Dim dictEntry As DictionaryEntry
        Dim pDictEnum As IDictionaryEnumerator = mdictCommandItems.GetEnumerator()
        While pDictEnum.MoveNext()
            dictEntry = CType(pDictEnum.Current, DictionaryEntry)
            pCmdItemCat = CType(dictEntry.Value(), ArcCommandItemCategoryConfig)
            If sText.Length > 0 Then
                If pCmdItemCat.ContainsCommandsWithText(sText, False) Then
                    lstCategories.Items.Add(pCmdItemCat)
                End If
            Else
                lstCategories.Items.Add(pCmdItemCat)
            End If
        End While
        ' If no category matches, both lists stay empty and nothing is selected.
        If lstCategories.Items.Count > 0 Then
            ' Sorting happens before the search, so iLoop counts positions in the sorted order.
            lstCategories.Sorted = True
            If sSelCat.Length > 0 Then
                Dim iLoop As Integer = 0
                For Each pCmdItemCat In lstCategories.Items
                    Dim sCatName As String = pCmdItemCat.Category
                    ' Match on trimmed lower-case names, e.g. a saved "editing" selects a category
                    ' named "Editing ".
                    If (sSelCat.CompareTo(sCatName.Trim().ToLower()) = 0) Then
                        lstCategories.SelectedIndex = iLoop
                        Exit For
                    End If
                    iLoop = iLoop + 1
                Next
            End If

            ' Falls back to the first category when none was requested or the requested one was
            ' not found.
            If lstCategories.SelectedIndex < 0 Then
                lstCategories.SelectedIndex = 0
            End If
        End If
    End Sub
#End Region
End Class
