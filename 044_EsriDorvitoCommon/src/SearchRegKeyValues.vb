' Orders two strings ignoring case and leading or trailing spaces, as an IComparer for sorting or
' searching.
Imports System.Collections

Friend Class SearchRegKeyValues
    Implements IComparer

    'A simple, programmer defined, class
    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        Return CType(x, String).Trim.ToLower.CompareTo(CType(y, String).Trim.ToLower)

    End Function 'IComparer.Compare

End Class
