' Lets the user pick layers of one data frame by moving names between an available list and a
' selected list. The caller fills the dialog with PopulateWithLayers, shows it, and, if the result
' is OK, reads the chosen names back with GetSelectedLayers. The arrow buttons move one name at a
' time through MoveItem. After each move, CheckLeftAndRight enables each arrow only while the list
' it takes from has items.
Imports System.Windows.Forms
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Windows.Controls
Imports Esri.Dorvito.Windows.Components
Imports Esri.Dorvito.Common.ConfigFile


Friend Class LayerSelectionDlg

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        btnLeft.Enabled = False
        btnRight.Enabled = False

    End Sub

    Public Sub PopulateWithLayers(ByVal dfc As DataFrameConfig, ByVal selLayers As IList)

        lblDataFrame.Text = My.Resources.Resources.sDataFrame + " " + dfc.DataFrameName

        ' Sorting is off while the lists are refilled and switched back on at the end, which sorts
        ' the available names alphabetically.
        lstLayers.Sorted = False
        Clear()

        ' A layer already in selLayers is listed only among the selected layers.
        For Each lic As LayerItemConfig In dfc.Layers()
            If Not selLayers.Contains(lic.LayerName) Then
                lstLayers.Items.Add(lic.LayerName)
            End If
        Next

        ' Selected layers keep the order the caller passed them in.
        For Each s As Object In selLayers
            lstSelectedLayers.Items.Add(s)
        Next

        CheckLeftAndRight()

        If lstLayers.Items.Count > 0 Then
            lstLayers.SelectedIndex = 0
        End If

        lstLayers.Sorted = True

    End Sub

    'see if you should enable/disabale left and right arrow buttons
    Private Sub CheckLeftAndRight()
        btnRight.Enabled = (lstLayers.Items.Count > 0)
        btnLeft.Enabled = (lstSelectedLayers.Items.Count > 0)
    End Sub

    Private Sub Clear()
        lstLayers.Items.Clear()
        lstSelectedLayers.Items.Clear()
    End Sub

    Private Sub btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRight.Click, btnOK.Click, btnLeft.Click, btnCancel.Click, btnCancel.Click
        Dim b As Button = CType(sender, Button)
        If b Is btnOK Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        ElseIf b Is btnCancel Then
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        ElseIf b Is btnLeft Then
            MoveItem(lstSelectedLayers, lstLayers)
            CheckLeftAndRight()
        ElseIf b Is btnRight Then
            MoveItem(lstLayers, lstSelectedLayers)
            CheckLeftAndRight()
        End If

    End Sub

    Private Sub MoveItem(ByVal lstSource As ListBox, ByVal lstTarget As ListBox)

        'move item from lstSource to lstTarget
        If lstSource.Items.Count > 0 Then
            ' With nothing highlighted, the first item is moved. This is the usual case right
            ' after a move, because removing the selected item leaves no selection.
            If lstSource.SelectedIndex < 0 Then
                lstSource.SelectedIndex = 0
            End If
            Dim s As String = CStr(lstSource.Items(lstSource.SelectedIndex))
            lstSource.Items.RemoveAt(lstSource.SelectedIndex)
            ' Items.Add returns the index where the name landed, so the moved layer ends up
            ' highlighted in the target list.
            lstTarget.SelectedIndex = lstTarget.Items.Add(s)
        End If

    End Sub

    Public Function GetSelectedLayers() As IList

        Dim retList As New ArrayList
        ' The names are copied into a new list, so the result stays valid after the dialog and its
        ' list boxes go away.
        retList.AddRange(lstSelectedLayers.Items)
        Return retList

    End Function

End Class 'LayerSelectionDlg
