Imports System.Collections
Imports System.Collections.Specialized

Public Class DictionaryHelper
    ''' <summary>Convert NameValueCollection to Dictionary</summary>
    ''' <param name="nvc">The NameValueCollection to convert.</param>
    ''' <param name="bFirstValuePerKeyOnly">If True then if multiple values are available for a key only that first value is used. If False then the values are merged into a comma separated string of the available values. </param>
    ''' <remarks>In general bFirstValuePerKeyOnly = True  </remarks>
    Public Shared Function NVCToDict(ByVal nvc As NameValueCollection, ByVal bFirstValuePerKeyOnly As Boolean) As IDictionary
        ' Nothing gives an empty dictionary, never Nothing.
        If nvc Is Nothing Then Return New HybridDictionary

        Dim dict As HybridDictionary
        Dim key As String

        Try
            ' A Nothing key in the collection makes HybridDictionary throw, and that error
            ' surfaces as the ArgumentException below.
            dict = New HybridDictionary(nvc.Count)
            For Each key In nvc.Keys
                ' For a key "a" with values "x" and "y", True stores "x" and False stores "x,y".
                If bFirstValuePerKeyOnly Then
                    'datatype is string
                    Dim values As String() = nvc.GetValues(key)
                    dict.Item(key) = If(values Is Nothing, Nothing, values(0))
                Else
                    'datatype is a comma separated string
                    dict.Item(key) = nvc.Item(key)
                End If
            Next
        Catch ex As Exception
            Throw New ArgumentException("Unable to convert the NameValueCollection", ex)
        End Try

        Return dict
    End Function

    ''' <summary>
    ''' Values are copied by reference, and target entries with the same key are overwritten. The
    ''' returned object is dictTarget itself.
    ''' </summary>
    Public Shared Function CopyShallowDictToDict(ByVal dictSource As IDictionary, ByVal dictTarget As IDictionary) As IDictionary
        Try
            If dictSource IsNot Nothing Then
                Dim ent As DictionaryEntry
                For Each entry As Object In dictSource
                    ent = DirectCast(entry, System.Collections.DictionaryEntry)
                    dictTarget.Item(ent.Key) = ent.Value
                Next
            End If
        Catch ex As Exception
            Throw New ArgumentException("Unable to copy over the source dictionary to the target.", ex)
        End Try
        Return dictTarget
    End Function

    Public Shared Function CopyDeepDictToDict(ByVal dictCloneableSource As IDictionary, ByVal dictTarget As IDictionary) As IDictionary
        Try
            If dictCloneableSource IsNot Nothing Then
                Dim ent As DictionaryEntry

                For Each entry As Object In dictCloneableSource
                    ent = DirectCast(entry, System.Collections.DictionaryEntry)
                    'make sure the dictionary value is cloneable
                    If Not TypeOf ent.Value Is ICloneable Then
                        ' Entries copied before this point stay in the target. The exception
                        ' reaches the caller wrapped inside a second ArgumentException.
                        Throw New ArgumentException("The dictionary value for key: '" & ent.Key.ToString & "' is not Cloneable")
                    End If

                    ' How deep the copy goes depends on each value's own Clone implementation.
                    dictTarget.Item(ent.Key) = DirectCast(ent.Value, ICloneable).Clone
                Next
            End If
        Catch ex As Exception
            Throw New ArgumentException("Unable to copy over the source dictionary to the target.", ex)
        End Try
        Return dictTarget
    End Function


    ''' <summary>Convert Dictionary to DataTable</summary>
    ''' <param name="dict">The dictionary to convert.</param>
    ''' <remarks>Ideal for exposing the dictionary in the UI</remarks>
    Public Shared Function DictToDataTable(ByVal dict As IDictionary) As DataTable
        Dim dt As New DataTable
        Dim dr As DataRow

        Try
            dt.Columns.Add("key", GetType(System.String))
            dt.Columns.Add("value", GetType(System.String))

            If dict IsNot Nothing Then
                Dim oEntry As DictionaryEntry
                For Each entry As Object In dict
                    oEntry = DirectCast(entry, System.Collections.DictionaryEntry)

                    dr = dt.NewRow
                    dr.Item("key") = CStr(oEntry.Key)
                    'in case the value does not equal to string, then handle the conversion here
                    Try
                        ' A Nothing value becomes "".
                        dr.Item("value") = Convert.ToString(oEntry.Value)
                    Catch ex As InvalidCastException
                        dr.Item("value") = "** " + oEntry.Value.GetType().Name + " not converted to string **"
                    End Try

                    dt.Rows.Add(dr)
                Next
            End If
        Catch ex As Exception
            Throw New ApplicationException("Converting Dictionary to Data Table failed.", ex)
        End Try
        Return dt
    End Function

End Class
