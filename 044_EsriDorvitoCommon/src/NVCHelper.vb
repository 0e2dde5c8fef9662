Imports System.Data
Imports System.Collections.Specialized
Imports Microsoft.Win32
Imports System.Text

''' <summary>Provides helper methods for NameValueCollection data</summary>
''' <remarks>Helper methods to provide conversion from NameValueCollection
''' to DataTable, String, and the Windows Registry.</remarks>
Public Class NVCHelper

    ''' <summary>
    ''' Gives one row per key, and multiple values for that key are joined with commas, e.g. "a"
    ''' with values "1" and "2" becomes "1,2".
    ''' </summary>
    Public Shared Function NVCToDataTable(ByVal nvcParams As NameValueCollection) As DataTable
        Dim dt As New DataTable
        Dim dr As DataRow

        dt.Columns.Add("key", GetType(System.String))
        dt.Columns.Add("value", GetType(System.String))

        If Not nvcParams Is Nothing Then
            Dim key As String
            For i As Integer = 0 To nvcParams.Count - 1
                key = nvcParams.GetKey(i)

                dr = dt.NewRow
                dr.Item("key") = key
                dr.Item("value") = nvcParams.Item(key)
                dt.Rows.Add(dr)
            Next
        End If

        Return dt
    End Function

    ''' <summary>
    ''' The table must have "key" and "value" columns. Only values are trimmed, and repeated keys
    ''' become one multi-valued entry.
    ''' </summary>
    Public Shared Function DataTableToNVC(ByVal dt As DataTable) As NameValueCollection
        Dim nvc As New NameValueCollection
        Dim dr As DataRow

        For Each dr In dt.Rows
            nvc.Add(dr("key").ToString, dr("value").ToString.Trim)
        Next

        Return nvc
    End Function

    ''' <summary>Converts the NameValueCollection into a string</summary>
    ''' <param name="nvc">The NameValueCollection</param>
    ''' <returns>The NameValueCollection converted to a string. Each line is seperated by the Newline character. </returns>
    ''' <remarks>Useful for debugging</remarks>
    Public Shared Function NVCToString(ByVal nvc As NameValueCollection) As String
        Dim sKey As String
        Dim sValue As String
        Dim sPrefix As String = ""
        Dim sb As New StringBuilder(256)

        For Each sKey In nvc.Keys
            sValue = nvc.Item(sKey)
            If sValue Is Nothing Then sValue = "<null>"
            sb.Append(sPrefix & sKey & ": " & sValue)
            sPrefix = vbNewLine
        Next

        Return sb.ToString()
    End Function

    ''' <summary>Merges two NameValueCollection objects and gives precedence to the items in the NameValueCollection that is merged into</summary>
    ''' <param name="nvcSource">The source NameValueCollection that is to be merged into the target</param>
    ''' <param name="nvcTarget">The target NameValueCollection</param>
    ''' <returns>The NameValueCollection of the combined source object merged into the target.</returns>
    Public Shared Function MergeAndOverwriteNVC(ByVal nvcSource As NameValueCollection, _
                                          ByVal nvcTarget As NameValueCollection) As NameValueCollection
        Dim nvcRtn As NameValueCollection
        Dim key As String

        ' nvcSource is modified in place, and it must not be Nothing when nvcTarget is given.
        ' Source values are listed first, so the source wins on shared keys. For example, source
        ' a=1 with target a=2,b=3 gives a=1,b=3.
        If Not nvcTarget Is Nothing Then
            'Append the values of nvcTarget to nvcSource
            nvcSource.Add(nvcTarget)
            nvcRtn = New NameValueCollection(nvcSource.Count)
            'if there are multilpe items with save key
            'only take the first one found
            For Each key In nvcSource.Keys
                ' Only the first value survives, so extra values of multi-valued keys are dropped.
                Dim values As String() = nvcSource.GetValues(key)
                nvcRtn.Item(key) = If(values Is Nothing, Nothing, values(0))
            Next
        Else
            'nvcTarget is nothing.
            'If nvcSource is also nothing then return nothing
            'otherwise return nvcSource
            If nvcSource Is Nothing Then
                nvcRtn = Nothing
            Else
                ' A copy is returned even when there is nothing to merge.
                nvcRtn = New NameValueCollection(nvcSource)
            End If
        End If

        Return nvcRtn

    End Function


    ''' <summary>Reads the registry key values from the user registry hive and the local machine registry hive.</summary>
    ''' <param name="sRegKey">The Windows Registry key to search.</param>
    ''' <returns>The values as a NameValueCollection. An exception is thrown if the key does not exist for the current user or local machine</returns>
    Public Shared Function ReadNVCFromRegistry(ByVal sRegKey As String) As NameValueCollection
        Dim RegKey As RegistryKey
        Dim sValueName As String

        'Check HKEY_CURRENT_USER hive first because the earlier serialized string will be what
        'we are after
        Try
            ' HKCU wins outright. HKLM is read only when the key is missing under HKCU, and the
            ' two are never merged. The key is opened read-only.
            RegKey = Registry.CurrentUser.OpenSubKey(sRegKey)
            If RegKey Is Nothing Then
                RegKey = Registry.LocalMachine.OpenSubKey(sRegKey)
            End If
            ' This is thrown inside the Try, so callers see it wrapped in the ApplicationException
            ' below.
            If RegKey Is Nothing Then Throw New ApplicationException("Registry Key '" & sRegKey & "' cannot be opened")

        Catch ex As Exception
            Throw New ApplicationException("Unable to open the key '" & sRegKey & "'", ex)
        End Try

        Dim nvc As New NameValueCollection

        'this key exists, populate the NameValueCollection
        Try
            For Each sValueName In RegKey.GetValueNames()
                ' Values go through ToString and are trimmed. A DWORD becomes decimal digits, and
                ' a multi-string becomes "System.String[]".
                nvc.Add(sValueName, RegKey.GetValue(sValueName, "").ToString.Trim)
            Next

            Return nvc

        Catch ex As Exception
            nvc = Nothing
            Throw New ApplicationException("Unable to read the values from the key '" & sRegKey & "'", ex)
        Finally
            ' The key is closed on both success and failure.
            If RegKey IsNot Nothing Then RegKey.Close()
        End Try
    End Function

    ''' <summary>Writes a new values to the Registry. The values set by the NameValueCollection will overwrite existing values.</summary>
    ''' <param name="nvc">The NameValueCollection consisting of the values to write the Registry</param>
    ''' <param name="sRegKey">The Windows Registry key to search.</param>
    ''' <remarks>This call is synchronous and you must call ReadFromRegistry first to safegaurd the process of writing to the Registry.</remarks>
    Public Shared Sub WriteNVCToRegistry(ByVal nvc As NameValueCollection, ByVal sRegKey As String)
        Dim RegKey As RegistryKey
        Dim sKey As String
        Dim sValue As String

        Try
            ' The whole subtree is removed first, so values or subkeys not in nvc are lost. False
            ' means a missing key is not an error.
            Registry.LocalMachine.DeleteSubKeyTree(sRegKey, False)
        Catch ex As System.NullReferenceException
            'ignore
        Catch ex2 As Exception
            Throw New ApplicationException("WriteDefinitionToRegistry: Unable to delete the key '" & sRegKey & "'", ex2)
        End Try

        Try
            ' Writes go to HKLM only, while ReadNVCFromRegistry prefers HKCU, so an HKCU key with
            ' the same path hides what is written here.
            RegKey = Registry.LocalMachine.CreateSubKey(sRegKey)
        Catch ex2 As Exception
            Throw New ApplicationException("WriteDefinitionToRegistry: Unable to create the key '" & sRegKey & "'", ex2)
        End Try

        'write the values to the Registry using the sKey
        Try
            For Each sKey In nvc.Keys
                sValue = nvc.Item(sKey)
                ' Every value is stored as a string. A Nothing value becomes "", and multi-valued
                ' keys are stored comma-joined.
                If sValue Is Nothing Then sValue = String.Empty

                RegKey.SetValue(sKey, sValue)
            Next
        Catch ex2 As Exception
            Throw New ApplicationException("Unable to write the NVC to  '" & RegKey.Name & "'", ex2)
        Finally
            If RegKey IsNot Nothing Then RegKey.Close()
        End Try


    End Sub


End Class
