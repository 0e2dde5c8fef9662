' Wraps the COM Standard Component Categories Manager. The constructor creates it from
' CLSID_StdComponentCategoriesMgr through Type.GetTypeFromCLSID and Activator, and keeps it as
' ICatInformation. Each method then forwards one query to it. Category enumerators and
' descriptions are localized by the LCID of the current thread's culture. CatEnum and
' CatClassesEnum get their enumerators here.
Imports System.Runtime.InteropServices

Public Class CatInformation
    Private mipCatInfo As ComInterop.ICatInformation

    Public Sub New()
        Dim pType As Type = Type.GetTypeFromCLSID(ComInterop.CLSID_StdComponentCategoriesMgr)
        mipCatInfo = CType(Activator.CreateInstance(pType), ComInterop.ICatInformation)
        Reset()
    End Sub

    Public Function GetCategories() As ComInterop.IEnumCATEGORYINFO
        Try
            GetCategories = mipCatInfo.EnumCategories(WindowsPinvoke.GetDefaultLCID)
        Catch ex As Exception
            Throw New ApplicationException("Unable to create an enumerator for the component categories", ex)
        End Try
    End Function

    Public Function GetClassesForCategory(ByVal sCatID As String) As ComInterop.IEnumGuid
        ' New Guid throws a FormatException on a malformed string before any COM call is made.
        GetClassesForCategory = GetClassesForCategory(New Guid(sCatID))
    End Function

    Public Function GetClassesForCategory(ByVal guidCATID As Guid) As ComInterop.IEnumGuid
        Dim ipEnumClsid As ComInterop.IEnumGuid
        Try
            Dim rgCATID(0) As Guid
            rgCATID(0) = guidCATID
            ' The required-category count passed with this array is 0, so only the single
            ' implemented CATID filters the classes.
            Dim rgReqCatid(1) As Guid
            ipEnumClsid = mipCatInfo.EnumClassesOfCategories(rgCATID.Length, rgCATID, 0, rgReqCatid)
        Catch ex As Exception
            Throw New ApplicationException("Unable to create an enumerator for the classes in category '" & guidCATID.ToString("B") & "'", ex)
        End Try
        Return ipEnumClsid
    End Function

    Public Function GetClassesForCategory(ByVal arrCatID() As Guid, ByVal arrReqCatid() As Guid) As ComInterop.IEnumGuid
        ' Or evaluates both tests. Empty arrays are accepted and pass a count of 0 for that side.
        If arrCatID Is Nothing Or arrReqCatid Is Nothing Then
            Throw New ArgumentException("GetClassesForCategory: Null or 'Nothing' parameters are not allowed. Pass an empty array instead")
        End If

        Dim ipEnumClsid As ComInterop.IEnumGuid
        Try
            ipEnumClsid = mipCatInfo.EnumClassesOfCategories(arrCatID.Length, arrCatID, arrReqCatid.Length, arrReqCatid)
        Catch ex As Exception
            Throw New ApplicationException("Unable to create an enumerator for the classes in the categories specified.", ex)
        End Try
        Return ipEnumClsid
    End Function

    Public Function GetCategoryDescription(ByVal gCATID As Guid) As String
        ' This call is not wrapped, so a failing COM call surfaces as the runtime's own exception,
        ' not as an ApplicationException.
        Return mipCatInfo.GetCategoryDesc(gCATID, WindowsPinvoke.GetDefaultLCID)
    End Function
End Class
