' Builds an ordered list of GP items that the user picks from toolboxes, and reports that list to
' the caller when the dialog closes. Callers load toolbox records with AddGPItems or AddGPItem,
' and any starting picks with AddGPItemsPreSelected, before the form is shown. On load,
' RefreshLists fills the toolbox list and reselects the toolbox name stored in the registry.
' Picking a toolbox rebuilds the tool tree, filtered by the search text, and double-clicking a
' tool appends it to the list view. Closing saves the current toolbox name and raises
' TAFormClosing with the list view's items in order, or with an empty list when cancelled.
Imports System.ComponentModel
Imports Esri.Dorvito.Common

Public Class GPItemEditorDlg
    Inherits Esri.Dorvito.Windows.BaseForm

    ''' <summary>
    ''' Indexes into the tree view's image list. Toolset folder nodes use IMG_TOOLSET, and tool
    ''' nodes use one of the last four, chosen by tool type.
    ''' </summary>
    Private IMG_TOOLBOX As Integer = 3
    Private IMG_TOOLSET As Integer = 4
    Private IMG_TOOL As Integer = 5
    Private IMG_MODEL As Integer = 6
    Private IMG_SCRIPT As Integer = 7
    Private IMG_CUSTOM As Integer = 8


    ' dictionary containing key (toolbox name) and value (GPItemToolboxConfig) records  
    Private mdictGPItems As Specialized.HybridDictionary


    ''' <summary>
    ''' Stays Nothing until the form closes, so GetGPItemsSelected can tell whether to read the list
    ''' view live or return this snapshot.
    ''' </summary>
    Private marrSelectedGPItems As ArrayList    ' array containing selected GPItemConfig records after closing
    ''' <summary>
    ''' Kept separately from the list view so that Reset can rebuild the list after the user has
    ''' edited it.
    ''' </summary>
    Private marrOrigSelectedGPItems As ArrayList    ' array holding pre-selected GPItemConfig records
    ''' <summary>
    ''' Set only by the OK and Cancel buttons; the Closing handler reads it to decide whether the
    ''' reported list is empty.
    ''' </summary>
    Private mbCancelled As Boolean = False
    Private mpRegHelper As Esri.Dorvito.Common.RegistryHelper
    ''' <summary>
    ''' Registry subkey under the shared default key, where the last selected toolbox name is stored
    ''' between sessions.
    ''' </summary>
    Private ReadOnly msRegistryKeyName As String = _
                            StepInfoGlobal.DEFREGISTRYKEY & "\" & "GPItemEditor"
    ''' <summary>
    ''' Horizontal gap between Label2 and Splitter1, captured at load so the label can follow the
    ''' splitter.
    ''' </summary>
    Private mDiffX As Integer = 0
    ''' <summary>
    ''' Keeps Resize from moving Label2 before Load has measured mDiffX.
    ''' </summary>
    Private mbLoaded As Boolean = False
    Private ReadOnly msTbxNameValue As String = "LastToolbox"

    ''' <summary>
    ''' Raised from the Closing handler with the final item list and the cancel flag.
    ''' </summary>
    Public Event TAFormClosing(ByVal sender As Object, ByVal e As GPItemEventArgs)

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        mdictGPItems = New Specialized.HybridDictionary
        ' Both lists start as Nothing; the pre-selected list is created lazily on first use.
        marrSelectedGPItems = Nothing
        marrOrigSelectedGPItems = Nothing

        ' The Description, Up, Down and Delete buttons stay disabled until a tree node or list row
        ' is selected.
        btnDescription.Enabled = False
        btnDown.Enabled = False
        btnUp.Enabled = False
        btnDelete.Enabled = False

        With lvwGPItems
            ' Clear the ListView control.
            .Items.Clear()

            ' Set the view to "Details" which is the only view mode that will allow columns.
            .View = System.Windows.Forms.View.Details

            .FullRowSelect = True

            .HideSelection = False

            ' Set list for no sorting
            .Sorting = SortOrder.None

            ' Add headers to columns in ListView.
            .Columns.Add(My.Resources.sGPEditorColumnTitle1, _
                            CInt(.Width / 3), HorizontalAlignment.Left)
            ' Each column gets a third of the list view's width, and the last one is 20 pixels
            ' narrower.
            .Columns.Add(My.Resources.sGPEditorColumnTitle2, _
                            CInt(.Width / 3), HorizontalAlignment.Left)
            .Columns.Add(My.Resources.sGPEditorColumnTitle3, _
                            CInt(.Width / 3) - 20, HorizontalAlignment.Left)

        End With

        ' The field is always Nothing at this point, so the helper is always created and opened
        ' here.
        If mpRegHelper Is Nothing Then
            mpRegHelper = New Esri.Dorvito.Common.RegistryHelper(msRegistryKeyName)
            mpRegHelper.Open(True, True)
        End If

    End Sub

#Region "Events..."

    Protected Sub OnTAFormClosing(ByVal e As GPItemEventArgs)

        RaiseEvent TAFormClosing(Me, e)

    End Sub
#End Region

#Region "Form Event Handlers..."

    ''' <summary>
    ''' Reads the saved toolbox name before the first RefreshLists, so that toolbox is selected when
    ''' the form first appears.
    ''' </summary>
    Private Sub GPItemEditorDlg_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Initialization
        mbLoaded = True

        edtItemShow.Text = ""

        Dim sTbxName As String = ""

        ' The value is trimmed and lowercased because RefreshLists compares it against trimmed,
        ' lowercased toolbox names.
        If mpRegHelper.IsInitialized AndAlso mpRegHelper.HasValue(msTbxNameValue) Then
            sTbxName = CStr(mpRegHelper.GetValue(msTbxNameValue))
            sTbxName = sTbxName.Trim.ToLower()
            Log("Read category '" & sTbxName & "' from registry")
        End If

        ' The search box was just emptied, so every loaded toolbox is listed.
        Call RefreshLists(edtItemShow.Text, sTbxName)

        mbCancelled = False

        ' Example: Label2.Left = 210 and Splitter1.Left = 200 give mDiffX = 10.
        mDiffX = Me.Label2.Left - Me.Splitter1.Left

    End Sub

    ''' <summary>
    ''' Runs for OK, Cancel and the window's close box alike. The close box leaves mbCancelled
    ''' False, so the current list is reported.
    ''' </summary>
    Private Sub GPItemEditorDlg_Closing(ByVal sender As Object, _
                                        ByVal e As CancelEventArgs) _
                                        Handles MyBase.Closing

        ' save selected toolbox to registry
        Dim gptc As GPItemToolboxConfig

        ' The toolbox name is saved even when the dialog was cancelled.
        If Not lstToolboxes.SelectedItem Is Nothing Then
            gptc = DirectCast(lstToolboxes.SelectedItem, GPItemToolboxConfig)
            Log("Selected toolbox is: '" & gptc.ToolBox & "'")

            If mpRegHelper.IsInitialized Then
                Log("Saving category name to registry...")
                mpRegHelper.SetValue(msTbxNameValue, gptc.ToolBox)
            End If
        End If

        ' create array of GPSelItemConfig records
        marrSelectedGPItems = New ArrayList
        Dim lvwItem As ListViewItem
        ' On cancel the snapshot is an empty list rather than Nothing, so GetGPItemsSelected then
        ' returns an empty list.
        If Not mbCancelled Then
            For Each lvwItem In lvwGPItems.Items
                marrSelectedGPItems.Add(lvwItem.Tag)
            Next
        End If

        ' start GPItemEventArgs event
        OnTAFormClosing( _
            New GPItemEventArgs(marrSelectedGPItems, mbCancelled))

    End Sub

    ''' <summary>
    ''' Keeps Label2 at the same offset from the splitter while it is dragged.
    ''' </summary>
    Private Sub Splitter1_SplitterMoving(ByVal sender As Object, ByVal e As SplitterEventArgs) _
                    Handles Splitter1.SplitterMoving
        Label2.Left = e.SplitX + mDiffX
    End Sub

    Private Sub GPItemEditorDlg_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize

        If mbLoaded Then
            Label2.Left = Splitter1.Left + mDiffX
        End If

    End Sub

#End Region

#Region "Button Event Handlers..."

    ''' <summary>
    ''' Single handler for every button; the branch is chosen by reference comparison on the sender.
    ''' </summary>
    Private Sub btnForm_Click(ByVal sender As Object, _
                                       ByVal e As EventArgs) _
                                       Handles btnReset.Click, _
                                        btnOk.Click, _
                                        btnCancel.Click, _
                                        btnDown.Click, _
                                        btnUp.Click, _
                                        btnDescription.Click, _
                                        btnDelete.Click

        Dim btn As Button = DirectCast(sender, Button)

        ' The current list row is read once up front. iSelIndex stays -1 when no row is selected.
        Dim curSelGPItem As ListViewItem = Nothing
        Dim iSelIndex As Integer = -1
        If lvwGPItems.SelectedItems.Count > 0 Then
            curSelGPItem = lvwGPItems.SelectedItems.Item(0)
            iSelIndex = curSelGPItem.Index
        End If

        If btn Is btnDelete Then
            If Not curSelGPItem Is Nothing Then
                lvwGPItems.Items.RemoveAt(curSelGPItem.Index)
                lvwGPItems.Invalidate()
            End If
        ElseIf btn Is btnUp Then
            ' Moves the row up by removing it and reinserting the same item one slot earlier, so
            ' index 2 becomes index 1. The first row does not move.
            If iSelIndex > 0 And lvwGPItems.Items.Count >= 2 Then
                lvwGPItems.Items.RemoveAt(iSelIndex)
                lvwGPItems.Items.Insert(iSelIndex - 1, curSelGPItem)
                lvwGPItems.Invalidate()
            End If

        ElseIf btn Is btnDown Then
            ' Example with 3 rows: the row at index 1 moves to index 2, and the row at index 2
            ' stays put.
            If iSelIndex < lvwGPItems.Items.Count - 1 And lvwGPItems.Items.Count >= 2 Then
                lvwGPItems.Items.RemoveAt(iSelIndex)
                lvwGPItems.Items.Insert(iSelIndex + 1, curSelGPItem)
                lvwGPItems.Invalidate()
            End If

        ElseIf btn Is btnDescription Then
            ' Aligns the 300-pixel popup's right edge with the button's right edge. Left = 400 and
            ' Width = 75 give ix = 175, so the popup spans 175 to 475.
            Dim iWidth As Integer = 300
            Dim ix As Integer = (btnDescription.Left - (iWidth - btnDescription.Width))
            Dim loc As New Point(ix, btnDescription.Top + btnDescription.Height + 1)
            ' Relies on the button being enabled only when the selected tree node carries a
            ' GPItemConfig tag.
            ShowPopup(DirectCast(tvwTools.SelectedNode.Tag, GPItemConfig).msDescription, loc, btnDescription.Text)

        ElseIf btn Is btnReset Then
            ' Discards the user's edits and rebuilds the list from the pre-selected items; with
            ' none, the list ends up empty.
            Call ClearSelectedItems()
            If marrOrigSelectedGPItems Is Nothing Then
                marrOrigSelectedGPItems = New ArrayList
            End If

            For Each gpItem As GPItemConfig In marrOrigSelectedGPItems
                MakeAndAddListViewItem(gpItem)
            Next
            lvwGPItems.Invalidate()

        ElseIf btn Is btnOk Then
            ' DialogResult is set before Close so the caller of ShowDialog receives OK.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            mbCancelled = False
            Me.Close()

        ElseIf btn Is btnCancel Then
            mbCancelled = True
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()

        End If

    End Sub

#End Region

#Region "Public Methods..."

    ''' <summary>
    ''' Each element of the list must be a GPItemToolboxConfig.
    ''' </summary>
    Public Sub AddGPItems(ByVal listToolboxes As IList)
        Dim oTB As GPItemToolboxConfig
        For Each oTB In listToolboxes
            AddGPItem(oTB)
        Next
    End Sub

    Public Sub AddGPItem(ByVal configToolboxItem As GPItemToolboxConfig)
        ' The toolbox name is the key, so adding a second toolbox with the same name throws
        ' ArgumentException from the dictionary.
        mdictGPItems.Add(configToolboxItem.ToolBox, configToolboxItem)
    End Sub

    ''' <summary>
    ''' Records each item both as an original pick, for Reset, and as a visible row.
    ''' </summary>
    Public Sub AddGPItemsPreSelected(ByVal listGPItems As IList)
        Dim oGPItem As GPItemConfig
        For Each oGPItem In listGPItems
            AddGPItemPreSelected(oGPItem)
        Next
    End Sub

    Private Sub AddGPItemPreSelected(ByVal gpItem As GPItemConfig)
        If marrOrigSelectedGPItems Is Nothing Then
            marrOrigSelectedGPItems = New ArrayList
        End If
        marrOrigSelectedGPItems.Add(gpItem)

        MakeAndAddListViewItem(gpItem)
    End Sub

    ''' <summary>
    ''' Before closing, this returns a fresh list built from the current rows; after closing, it
    ''' returns the snapshot built by the Closing handler.
    ''' </summary>
    Public Function GetGPItemsSelected() As IList

        Dim result As IList
        If marrSelectedGPItems Is Nothing Then
            ' create array of GPSelItemConfig records
            Dim alTemp As ArrayList = New ArrayList
            Dim lvwItem As ListViewItem
            For Each lvwItem In lvwGPItems.Items
                alTemp.Add(lvwItem.Tag)
            Next

            result = alTemp
        Else
            result = marrSelectedGPItems
        End If

        Return result

    End Function

#End Region

#Region "ListView Event Handlers..."

    ''' <summary>
    ''' Shows the display name, toolbox and category, and tags the row with its config so the
    ''' closing code can collect it. The same item can be added more than once.
    ''' </summary>
    Private Function MakeAndAddListViewItem(ByVal gpItemInfo As GPItemConfig) As ListViewItem

        Dim lvwItem As New ListViewItem(gpItemInfo.msDisplayName)
        lvwItem.SubItems.Add(gpItemInfo.msToolbox)
        lvwItem.SubItems.Add(gpItemInfo.msCategory)
        lvwItem.Tag = gpItemInfo
        lvwGPItems.Items.Add(lvwItem)

        Return lvwItem

    End Function

    ''' <summary>
    ''' Rebuilds the tool tree from scratch for the newly selected toolbox and disables Description,
    ''' because the tree selection is lost.
    ''' </summary>
    Private Sub lstToolboxes_SelectedIndexChanged(ByVal sender As Object, _
                                                    ByVal e As EventArgs) _
                                                    Handles lstToolboxes.SelectedIndexChanged

        Dim tb As GPItemToolboxConfig
        tb = DirectCast(lstToolboxes.SelectedItem, GPItemToolboxConfig)
        tvwTools.Nodes.Clear()
        btnDescription.Enabled = False

        If Not tb Is Nothing Then
            ' reload tvwTools
            For Each gpi As GPItemConfig In tb.GPItems()
                Dim tnChild As TreeNode
                Dim childParent As TreeNode
                Dim bInclude As Boolean = False
                ' The filter is a case-insensitive substring match on the display name; empty
                ' search text includes every item.
                If edtItemShow.Text.Length > 0 Then
                    If gpi.msDisplayName.ToLower.Contains(edtItemShow.Text.ToLower) Then
                        bInclude = True
                    End If
                Else
                    bInclude = True
                End If
                If bInclude Then
                    tnChild = New TreeNode(gpi.msDisplayName)
                    tnChild.Tag = gpi
                    ' Tool types not listed here keep the node's default image index.
                    Select Case gpi.mToolType
                        Case GPItemConfig.GPToolType.GPFunctionTool
                            tnChild.ImageIndex = IMG_TOOL
                        Case GPItemConfig.GPToolType.GPModelTool
                            tnChild.ImageIndex = IMG_MODEL
                        Case GPItemConfig.GPToolType.GPScriptTool
                            tnChild.ImageIndex = IMG_SCRIPT
                        Case GPItemConfig.GPToolType.GPCustomTool
                            tnChild.ImageIndex = IMG_CUSTOM
                    End Select
                    tnChild.SelectedImageIndex = tnChild.ImageIndex

                    ' see if we need to add toolset parents
                    childParent = FindOrCreateParent(gpi.msCategory, tvwTools.Nodes)

                    If childParent Is Nothing Then
                        tvwTools.Nodes.Add(tnChild)
                    Else
                        childParent.Nodes.Add(tnChild)
                    End If
                End If
            Next
            ' Setting Sorted sorts the nodes alphabetically once the tree has been filled.
            tvwTools.Sorted = True
        End If
    End Sub

    ''' <summary>
    ''' Resolves a category path to a folder node, creating any missing levels. Names at each level
    ''' match case-insensitively, and a new node keeps the casing it was first given. Example:
    ''' "Analysis\Overlay" finds or creates "Analysis" in collNodes, then "Overlay" under it, and
    ''' returns the "Overlay" node.
    ''' </summary>
    Private Function FindOrCreateParent(ByVal sCategory As String, ByVal collNodes As TreeNodeCollection) As TreeNode
        Dim result As TreeNode
        If sCategory.Length = 0 Then
            result = Nothing
        Else
            Dim tnParent As TreeNode = Nothing
            ' With no backslash, the category is a single level, so it is looked up only in the
            ' given collection.
            If sCategory.IndexOf("\".ToCharArray()) < 0 Then
                ' search for key
                For Each tnParent In collNodes
                    If tnParent.Text.ToLower.CompareTo(sCategory.ToLower) = 0 Then
                        ' we found it
                        result = tnParent
                        GoTo Done
                    End If
                Next

                ' must create it
                tnParent = New TreeNode(sCategory)
                ' Folder nodes have no tag, which is how AfterSelect and DoubleClick tell them
                ' apart from tool nodes.
                tnParent.Tag = Nothing
                tnParent.ImageIndex = IMG_TOOLSET
                tnParent.SelectedImageIndex = tnParent.ImageIndex
                collNodes.Add(tnParent)

                result = tnParent
            Else
                ' create each element in turn
                Dim parts As String() = sCategory.Split("\".ToCharArray())
                For j As Integer = 0 To parts.Length - 1
                    ' Each recursive call handles one segment without a backslash, and the search
                    ' then moves down into that node's children.
                    tnParent = FindOrCreateParent(parts(j), collNodes)
                    collNodes = tnParent.Nodes
                Next

                result = tnParent
            End If

        End If
Done:
        Return result
    End Function

    ''' <summary>
    ''' Description is enabled only for tool nodes, because folder nodes carry no tag.
    ''' </summary>
    Private Sub tvwTools_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles tvwTools.AfterSelect
        If tvwTools.SelectedNode Is Nothing Then
            btnDescription.Enabled = False
        Else
            If tvwTools.SelectedNode.Tag Is Nothing Then
                btnDescription.Enabled = False
            Else
                btnDescription.Enabled = True
            End If

        End If
    End Sub


    ''' <summary>
    ''' Appends the double-clicked tool to the end of the list and makes it the only selected row.
    ''' Folder nodes are ignored.
    ''' </summary>
    Private Sub tvwTools_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles tvwTools.DoubleClick
        If Not tvwTools.SelectedNode Is Nothing AndAlso Not tvwTools.SelectedNode.Tag Is Nothing Then
            Dim lvwItem As ListViewItem = MakeAndAddListViewItem(DirectCast(tvwTools.SelectedNode.Tag, GPItemConfig))
            Call ListViewClearSelect()
            lvwItem.Selected = True
        End If
    End Sub


    ''' <summary>
    ''' Clicking a row makes it the only selected one.
    ''' </summary>
    Private Sub lvwGPItems_MouseDown(ByVal sender As Object, _
                                        ByVal e As MouseEventArgs) _
                                        Handles lvwGPItems.MouseDown
        Dim lvwItem As ListViewItem = Me.lvwGPItems.GetItemAt(e.X, e.Y)
        If Not lvwItem Is Nothing Then
            Call ListViewClearSelect()
            lvwItem.Selected = True
        End If

    End Sub

    Private Sub lvwGPItems_ColumnClick(ByVal sender As Object, _
                                        ByVal e As ColumnClickEventArgs) _
                                        Handles lvwGPItems.ColumnClick


    End Sub

    ''' <summary>
    ''' Up, Down and Delete share one rule: enabled whenever any row is selected.
    ''' </summary>
    Private Sub lvwGPItems_SelectedIndexChanged(ByVal sender As Object, _
                                                    ByVal e As EventArgs) _
                                                    Handles lvwGPItems.SelectedIndexChanged
        btnDown.Enabled = lvwGPItems.SelectedIndices.Count > 0
        btnUp.Enabled = lvwGPItems.SelectedIndices.Count > 0
        btnDelete.Enabled = lvwGPItems.SelectedIndices.Count > 0
    End Sub


#End Region

#Region "Private Methods..."

    Public Sub ClearSelectedItems()
        lvwGPItems.Items.Clear()
    End Sub

    ''' <summary>
    ''' Empties the toolbox dictionary and all three controls; toolboxes must be added again before
    ''' the lists are refreshed.
    ''' </summary>
    Public Sub Clear()
        mdictGPItems.Clear()
        mdictGPItems = Nothing
        mdictGPItems = New Specialized.HybridDictionary
        lvwGPItems.Items.Clear()
        lstToolboxes.Items.Clear()
        tvwTools.Nodes.Clear()

    End Sub

    ''' <summary>
    ''' Deselects every row so that one new row can then be selected alone.
    ''' </summary>
    Private Sub ListViewClearSelect()

        Dim lvwsubItems As ListView.SelectedListViewItemCollection
        lvwsubItems = Me.lvwGPItems.SelectedItems
        For Each itm As ListViewItem In lvwsubItems
            itm.Selected = False
        Next

    End Sub


    ''' <summary>
    ''' Lists the toolboxes that have items matching sText, or all toolboxes when sText is empty,
    ''' then selects one. Each selection change fires lstToolboxes_SelectedIndexChanged, which
    ''' rebuilds the tree.
    ''' </summary>
    Private Sub RefreshLists(ByVal sText As String, ByVal sSelTbx As String)

        lstToolboxes.Items.Clear()
        tvwTools.Nodes.Clear()
        btnDescription.Enabled = False

        Dim dictEntry As DictionaryEntry
        Dim itbConfig As GPItemToolboxConfig = Nothing

        For Each dictEntry In mdictGPItems
            itbConfig = DirectCast(dictEntry.Value, GPItemToolboxConfig)
            If sText.Length > 0 Then
                If itbConfig.ContainsItemsWithText(sText) Then
                    lstToolboxes.Items.Add(itbConfig)
                End If
            Else
                lstToolboxes.Items.Add(itbConfig)
            End If
        Next

        ' Turning Sorted on sorts the items, so the index search below walks them in their
        ' displayed order.
        If lstToolboxes.Items.Count > 0 Then
            lstToolboxes.Sorted = True
            If sSelTbx.Length > 0 Then

                Dim sToolbox As String
                Dim iIndex As Integer = 0
                For Each itbConfigX As GPItemToolboxConfig In lstToolboxes.Items
                    sToolbox = itbConfigX.ToolBox
                    ' sSelTbx must already be trimmed and lowercased; both callers prepare it that
                    ' way.
                    If sSelTbx.CompareTo(sToolbox.Trim.ToLower()) = 0 Then
                        lstToolboxes.SelectedIndex = iIndex
                        Exit For
                    End If
                    iIndex += 1
                Next

            End If

            ' When the remembered toolbox is filtered out, or none was given, the first toolbox in
            ' sorted order is selected.
            If lstToolboxes.SelectedIndex < 0 Then
                lstToolboxes.SelectedIndex = 0
            End If

        End If


    End Sub

#End Region

    ''' <summary>
    ''' Re-filters on every keystroke and keeps the current toolbox selected if it still has
    ''' matching items.
    ''' </summary>
    Private Sub edtItemShow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edtItemShow.TextChanged

        Dim sSelTbx As String = ""
        If Not lstToolboxes.SelectedItem Is Nothing Then
            sSelTbx = DirectCast(lstToolboxes.SelectedItem, GPItemToolboxConfig).ToolBox.Trim.ToLower
        End If

        RefreshLists(edtItemShow.Text, sSelTbx)

    End Sub
End Class
