''' <summary>
''' Sort ListView
''' </summary>
Friend Class ListViewItemComparer
    Implements IComparer
    Private miColumn As Integer
    ''' <summary>
    ''' Shared by all instances, so each column's sort direction carries over between comparers; it
    ''' is sized only by the first constructor's nCols.
    ''' </summary>
    Private Shared arrSortDirection As ArrayList

    Public Sub New(ByVal nCols As Integer, ByVal colIndex As Integer)
        miColumn = colIndex
        If arrSortDirection Is Nothing Then
            arrSortDirection = New ArrayList(nCols)
            For i As Integer = 0 To nCols - 1
                arrSortDirection.Add(False)
            Next
        End If
        ' Each new comparer flips the stored direction for its column, so the first sort on a
        ' column is ascending (False becomes True) and the next is descending.
        Dim bAscending As Boolean = CBool(arrSortDirection(colIndex))
        bAscending = Not bAscending
        arrSortDirection(colIndex) = bAscending
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim result As Integer
        Dim item1 As ListViewItem = CType(x, ListViewItem)
        Dim item2 As ListViewItem = CType(y, ListViewItem)
        ' The direction is read from the shared list on every call, so it reflects the latest
        ' constructor call for this column.
        Dim bAscending As Boolean = CBool(arrSortDirection(miColumn))
        If bAscending Then
            ' Column 0 uses the item's own Text; other columns use SubItems.
            If miColumn = 0 Then
                result = String.Compare(item1.Text, item2.Text, True)
            Else
                result = String.Compare(item1.SubItems(miColumn).Text, item2.SubItems(miColumn).Text, True)
            End If
        Else
            If miColumn = 0 Then
                ' Descending order swaps the arguments rather than negating the case-insensitive
                ' result.
                result = String.Compare(item2.Text, item1.Text, True)
            Else
                result = String.Compare(item2.SubItems(miColumn).Text, item1.SubItems(miColumn).Text, True)
            End If
        End If
        Return result
    End Function
End Class
