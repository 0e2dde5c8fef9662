''' <summary>
''' Enumerates all registered component categories one at a time. The constructor and Reset get a
''' fresh IEnumCATEGORYINFO from CatInformation. NextCategory pre-fills the description with Init
''' and asks for one CATEGORYINFO. It copies the result out only when exactly one comes back;
''' otherwise it returns False and leaves catInfo untouched.
''' </summary>
Public Class CatEnum
    Private mpCatInfo As CatInformation
    Private mipEnumCategories As Esri.Dorvito.Common.ComInterop.IEnumCATEGORYINFO

    Public Sub New()
        mpCatInfo = New CatInformation
        Reset()
    End Sub

    Public Function NextCategory(ByRef catInfo As Esri.Dorvito.Common.ComInterop.CATEGORYINFO) As Boolean
        Dim rgCategoryInfo As Esri.Dorvito.Common.ComInterop.CATEGORYINFO()
        ReDim rgCategoryInfo(1)
        NextCategory = False

        rgCategoryInfo(0).Init()

        If (mipEnumCategories.NextCatInfo(rgCategoryInfo.Length - 1, rgCategoryInfo) = 1) Then
            catInfo = rgCategoryInfo(0)
            NextCategory = True
        End If
    End Function

    Public Sub Reset()
        mipEnumCategories = Nothing
        Try
            mipEnumCategories = mpCatInfo.GetCategories
        Catch ex As Exception
            Throw New ApplicationException("Unable to create an enumerator for the component categories", ex)
        End Try
    End Sub

End Class
