Imports System.Collections
Imports System.Windows.Forms

''' <summary>
''' Implement IComparer.  Returns a value indicating whether one
''' object is less than, equal to, or greater than another.  Handles 
''' Sorting a listview when a Column is clicked using the ListViewClass.
''' </summary>
Public Class BaseListViewItemComparer
    Implements IComparer

#Region "Member Variables"
    ''' <summary>
    ''' Direction state is not kept per instance but in the shared table below, keyed by listview
    ''' name.
    ''' </summary>
    Protected miColumn As Integer   ' column to sort on
    Protected msListViewName As String  ' name of the listview
    ''' <summary>
    ''' Shared by all comparers and never cleared. Two listviews with the same name share their
    ''' directions. The list length is fixed by nCols on the first construction for a name.
    ''' </summary>
    Protected Shared mhtColumnSortDirection As New Hashtable ' Hashtable with a "key" of the listview name, and a value of an arraylist
    ' containing the sort derection for each column.
#End Region

#Region "Constructors"

    ''' <summary>
    ''' Construct an item comparer initialized to sort the specified column.
    ''' </summary>
    ''' <param name="sListViewName">The name of the listview</param>
    ''' <param name="nCols">Number of columns in listview</param>
    ''' <param name="colIndex">The index of column to sort - changes the sort order each call</param>
    Public Sub New(ByVal sListViewName As String, ByVal nCols As Integer, ByVal colIndex As Integer)

        ' Each construction flips the column's direction, so build exactly one comparer per header
        ' click. On the first click the value goes False to True, which sorts ascending.
        miColumn = colIndex     ' save column to sort
        msListViewName = sListViewName
        Dim oArrayList As ArrayList

        ' colIndex must be below the nCols given when this name was first seen, or the toggle
        ' below throws.
        If Not mhtColumnSortDirection.Contains(sListViewName) Then

            ' There hasn't been an entry for this listview in the hashtable
            ' therefore,  create one and initialize.
            ' Initialize the array that is used to keep track of the sort 
            ' order for the columns
            oArrayList = New ArrayList(nCols)
            For iIndex As Integer = 0 To nCols - 1
                oArrayList.Add(False)
            Next

            ' Put the array into the hashtable.  The key is the listview name.
            mhtColumnSortDirection.Add(sListViewName, oArrayList)
        Else

            ' Get the array from the hash table if already exists
            oArrayList = CType(mhtColumnSortDirection(sListViewName), ArrayList)
        End If

        ' Since this column was selected, reverse the order it gets sorted
        oArrayList(colIndex) = Not CBool(oArrayList(colIndex))

    End Sub

#End Region

#Region "Protected Methods"

    ''' <summary>
    ''' Implements the Icomparer interface. Compares the elements in
    ''' the specified column.
    ''' </summary>
    ''' <param name="x">The first object in the comparison.</param>
    ''' <param name="y">The second object in the comparison.</param>
    ''' <returns>
    ''' Less than zero - if x is less than y (or x is nothing).
    ''' Zero - if x is equal to y (or both are nothing).
    ''' Greater than zero - if x is greater than y (or y is nothing).
    ''' </returns>
    ''' <remarks>
    ''' Prior to calling this method the sort order for the column
    ''' must be set in the array keyed by the listview name.
    ''' </remarks>
    Public Overridable Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        Dim iRetVal As Integer
        Dim item1 As ListViewItem
        Dim item2 As ListViewItem

        item1 = CType(x, ListViewItem)
        item2 = CType(y, ListViewItem)

        ' Get the sort order of the column to be used for comparing values
        ' The sort order is stored in an array that is keyed by listview name 
        ' in the hashtable.
        Dim oArrayList As ArrayList
        ' The direction is read at compare time from the shared table, so a newer comparer for the
        ' same listview changes the order this one produces.
        oArrayList = CType(mhtColumnSortDirection(msListViewName), ArrayList)

        ' Get the values from the two items given.
        Dim sItem1 As String
        Dim sItem2 As String
        If miColumn = 0 Then
            sItem1 = item1.Text
            sItem2 = item2.Text

        Else
            ' Every item must have at least miColumn + 1 subitems, otherwise SubItems throws.
            sItem1 = item1.SubItems(miColumn).Text
            sItem2 = item2.SubItems(miColumn).Text
        End If

        Dim bAscending As Boolean

        bAscending = CBool(oArrayList(miColumn))
        ' True compares x to y (ascending); False swaps the arguments (descending).
        If bAscending Then

            ' Try to compare as if they are dates first, if that fails
            ' try to compare them as if they are integers.  If that
            ' fails compare them as if they were strings.
            Try
                ' The fallback is chosen per pair through exceptions, so a mixed column can
                ' compare some pairs as dates and others as text. For example, "3" and "10" sort 3
                ' before 10 as integers but "10" before "3" as text.
                iRetVal = DateCompare(sItem1, sItem2)
            Catch ex As Exception
                Try
                    iRetVal = IntegerCompare(sItem1, sItem2)
                Catch exx As Exception
                    iRetVal = StringCompare(sItem1, sItem2)
                End Try
            End Try

        Else

            ' Try to compare as if they are dates first, if that fails
            ' try to compare them as if they are integers.  If that
            ' fails compare them as if they were strings.
            Try
                iRetVal = DateCompare(sItem2, sItem1)
            Catch ex As Exception
                Try
                    iRetVal = IntegerCompare(sItem2, sItem1)
                Catch exx As Exception
                    iRetVal = StringCompare(sItem2, sItem1)
                End Try
            End Try
        End If

        ' Return the results of the comparison.
        Return iRetVal

    End Function

    ''' <summary>
    ''' Compare the double values of the two items.
    ''' </summary>
    ''' <param name="sItem1">First item to compare.</param>
    ''' <param name="sItem2">Second item to compare.</param>
    ''' <returns>The difference of the two items.<0 if Item1 is less, 0 if 
    ''' they are equal. or >0 if Item2 is less.
    ''' </returns>
    Protected Overridable Function DoubleCompare(ByVal sItem1 As Object, ByVal sItem2 As Object) As Integer
        'convert to double values
        Dim dItem1 As Double
        Dim dItem2 As Double

        'assign a value
        dItem1 = CDbl(sItem1)
        dItem2 = CDbl(sItem2)

        'round to 6 decimal and convert to long value

        Dim lItem1 As Long
        ' Scaling by 1,000,000 makes values that differ below about 1e-6 equal, e.g. 1.2345671 and
        ' 1.2345674 both become 1234567.
        lItem1 = CLng(dItem1 * 1000000)
        Dim litem2 As Long
        litem2 = CLng(dItem2 * 1000000)

        Return lItem1.CompareTo(litem2)
        'return the value

    End Function

    ''' <summary>
    ''' Compare the integer values of the two items.
    ''' </summary>
    ''' <param name="sItem1">First item to compare.</param>
    ''' <param name="sItem2">Second item to compare.</param>
    ''' <returns>The difference of the two items.<0 if Item1 is less, 0 if 
    ''' they are equal. or >0 if Item2 is less.
    ''' </returns>
    Protected Overridable Function IntegerCompare(ByVal sItem1 As Object, ByVal sItem2 As Object) As Integer

        ' Convert values to numbers.
        Dim x As Double
        Dim y As Double
        ' Fractional text keeps its fraction, so "1.4" sorts after "1.2". Non-numeric text throws
        ' InvalidCastException, which makes Compare
        ' fall back to text.
        x = CType(sItem1, Double)
        y = CType(sItem2, Double)

        Return x.CompareTo(y)

    End Function

    ''' <summary>
    ''' Compare the values of two items as dates.
    ''' </summary>
    ''' <param name="sItem1">First item to compare.</param>
    ''' <param name="sItem2">Second item to compare.</param>
    ''' <returns>The difference of the two items.<0 if Item1 is less, 0 if 
    ''' they are equal. or >0 if Item2 is less.
    ''' </returns>
    Protected Overridable Function DateCompare(ByVal sItem1 As Object, ByVal sItem2 As Object) As Integer

        ' Convert values to dates.
        Dim dt1 As DateTime
        Dim dt2 As DateTime
        Try
            ' Parsing uses the current culture. A failure is rethrown unchanged so Compare can try
            ' the next comparison.
            dt1 = DateTime.Parse(CType(sItem1, String))
            dt2 = DateTime.Parse(CType(sItem2, String))
        Catch ex As Exception
            Throw
        End Try

        Return (dt1.CompareTo(dt2))

    End Function

    ''' <summary>
    ''' Compare the values of two items as strings.
    ''' </summary>
    ''' <param name="sItem1">First item to compare.</param>
    ''' <param name="sItem2">Second item to compare.</param>
    ''' <returns>The difference of the two items.<0 if Item1 is less, 0 if 
    ''' they are equal. or >0 if Item2 is less.
    ''' </returns>
    ''' <remarks>Leading and trailing spaces are removed and a case-insensitive comparison is done.</remarks>
    Protected Overridable Function StringCompare(ByVal sItem1 As Object, ByVal sItem2 As Object) As Integer

        Dim str1 As String
        Dim str2 As String

        str1 = CType(sItem1, String)
        str2 = CType(sItem2, String)

        ' Trimming and lower-casing first makes " Road" and "road" equal.
        Return (str1.Trim().ToLower().CompareTo(str2.Trim().ToLower()))

    End Function

#End Region

End Class
