' Wraps one registry subkey path and keeps at most one opened RegistryKey in mrKey. An open method
' must succeed before GetValue, HasValue or SetValue do anything; with no key open they return
' Nothing or False. Failures are caught and reported as a Boolean rather than thrown. The delete
' methods work on the hive by path without touching mrKey.
Imports Microsoft.Win32
Public Class RegistryHelper
    Private msKey As String
    Private mrKey As RegistryKey

    Public Sub New(ByVal sRegKey As String)
        msKey = sRegKey
        mrKey = Nothing
    End Sub

    Public ReadOnly Property IsInitialized() As Boolean
        Get
            Return mrKey IsNot Nothing
        End Get
    End Property

    Public Function HKCUOpen(ByVal bCreate As Boolean, ByVal bOpenAsWriteable As Boolean) As Boolean
        Return InternalOpen(Registry.CurrentUser, bCreate, bOpenAsWriteable)
    End Function

    Public Function HKLMOpen(ByVal bCreate As Boolean, ByVal bOpenAsWriteable As Boolean) As Boolean
        Return InternalOpen(Registry.LocalMachine, bCreate, bOpenAsWriteable)
    End Function

    ''' <summary>
    ''' Looks in the current-user hive first, then in local machine. It creates the key, only under
    ''' current user, when both lookups fail and bCreate is True. For a key present only under local
    ''' machine, the first attempt fails and mrKey ends up on the local-machine key.
    ''' </summary>
    Public Function Open(ByVal bCreate As Boolean, ByVal bOpenAsWriteable As Boolean) As Boolean
        Dim bFound As Boolean = False

        If HKCUOpen(False, bOpenAsWriteable) = False Then
            If HKLMOpen(False, bOpenAsWriteable) = False Then
                If bCreate = True Then
                    bFound = HKCUOpen(True, bOpenAsWriteable)
                End If
            Else
                bFound = True
            End If
        Else
            bFound = True
        End If

        Return bFound
    End Function

    Private Function InternalOpen(ByVal RegKey As RegistryKey, ByVal bCreate As Boolean, ByVal bOpenAsWriteable As Boolean) As Boolean
        Dim bFound As Boolean = False
        ' The previously open key is closed first, so a failed open leaves IsInitialized False
        ' rather than keeping the old key.
        If mrKey IsNot Nothing Then mrKey.Close()
        mrKey = Nothing

        Try
            mrKey = RegKey.OpenSubKey(msKey, bOpenAsWriteable)

            If mrKey Is Nothing Then
                If bCreate = True Then
                    Try
                        ' CreateSubKey returns a writable key whatever bOpenAsWriteable says.
                        mrKey = RegKey.CreateSubKey(msKey)
                        If mrKey IsNot Nothing Then bFound = True
                    Catch ex As Exception
                        'ignore
                    End Try
                End If
            Else
                bFound = True
            End If
        Catch ex As Exception
            bFound = False
        End Try

        Return bFound
    End Function

    Public Function HKCUDelete() As Boolean
        Try
            ' Throws when the key is missing, and that is reported as False.
            Registry.CurrentUser.DeleteSubKeyTree(msKey)
            Return True
        Catch ex As Exception
        End Try

        Return False
    End Function

    Public Function HKLMDelete() As Boolean
        Try
            Registry.LocalMachine.DeleteSubKeyTree(msKey)
            Return True
        Catch ex As Exception
        End Try

        Return False
    End Function

    Public Function GetValue(ByVal sValueName As String) As Object
        If mrKey Is Nothing Then Return Nothing

        Dim objVal As Object = Nothing

        Try
            objVal = mrKey.GetValue(sValueName)
        Catch ex As Exception
            'ignore
        End Try

        Return objVal
    End Function

    Public Function HasValue(ByVal sValueName As String) As Boolean
        If mrKey Is Nothing Then Return False

        Dim sVals() As String = mrKey.GetValueNames
        Dim sVal As String

        For Each sVal In sVals
            If sVal.ToLower.CompareTo(sValueName.ToLower) = 0 Then Return True
        Next

        Return False
    End Function

    Public Function SetValue(ByVal sValueName As String, ByVal Value As Object) As Boolean
        Dim bRes As Boolean = False

        If mrKey IsNot Nothing Then
            Try
                ' Throws, and so returns False, when the key was opened read-only.
                mrKey.SetValue(sValueName, Value)
                bRes = True
            Catch ex As Exception
            End Try
        End If

        Return bRes
    End Function

End Class
