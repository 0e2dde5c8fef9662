' Enumerates the CLSIDs of classes that implement one component category. The constructor stores
' the CATID and calls Reset, which asks a private CatInformation for an IEnumGuid. NextCLSID then
' pulls one GUID per call until the enumerator stops returning one. Failures are rewrapped as
' ApplicationException, with the CATID shown in braces.
Imports System.Runtime.InteropServices

Public Class CatClassesEnum
    Private mipEnumClsid As ComInterop.IEnumGuid
    Private mpCatInfo As CatInformation
    Private mGuid As Guid

    Private Sub New()
        mpCatInfo = New CatInformation
    End Sub

    Public Sub New(ByVal guidCATID As Guid)
        Me.New()
        mGuid = guidCATID
        Me.Reset()
    End Sub

    Public Function NextCLSID(ByRef gGuid As Guid) As Boolean
        Dim rgelt(1) As Guid
        NextCLSID = False

        Try
            ' Asks for rgelt.Length - 1 = 1 GUID and succeeds only when the call returns exactly
            ' 1, so at the end gGuid keeps its previous value.
            NextCLSID = (mipEnumClsid.NextGuid((rgelt.Length - 1), rgelt) = 1)
            If NextCLSID Then
                gGuid = rgelt(0)
            End If
        Catch ex As Exception
            Throw New ApplicationException("Unable to enumerate the CLSIDs for the component category '" & mGuid.ToString("B") & "'", ex)
        End Try
    End Function

    Public Function NextCLSIDAndProgID(ByRef gGuid As Guid, ByRef sProgID As String) As Boolean
        Dim bSuccess As Boolean
        bSuccess = NextCLSID(gGuid)
        If bSuccess Then
            ' When the class is not registered, ComInterop supplies the text "Class Not
            ' Registered" in place of a ProgID.
            sProgID = ComInterop.ProgIdFromCLSID(gGuid)
        End If
        Return bSuccess
    End Function

    Public Sub Reset()
        ' Cleared first so that a failed lookup leaves Nothing rather than the old enumerator; a
        ' later NextCLSID call then fails inside its Try and is rewrapped.
        mipEnumClsid = Nothing
        Try
            mipEnumClsid = mpCatInfo.GetClassesForCategory(mGuid)
        Catch ex As Exception
            Throw New ApplicationException("Unable to create an enumerator for the classes that implement category '" & mGuid.ToString("B") & "'", ex)
        End Try
    End Sub
End Class
