Imports System.Runtime.InteropServices
Imports System.IO

''' <summary>
''' Shared wrappers and COM declarations for the Component Categories Manager. The interfaces
''' below are IUnknown-based, so the member order in each must match the native vtable.
''' Reordering, inserting or removing a member makes calls land on the wrong slot.
''' </summary>
Public Class ComInterop
    ' #####################################################################

#Region "P/Invoke Declarations"

    ''' <summary>
    ''' PreserveSig False turns a failing HRESULT into a .NET exception, so an unknown ProgID
    ''' throws instead of returning an empty Guid.
    ''' </summary>
    <Runtime.InteropServices.DllImport("OLE32.DLL", EntryPoint:="CLSIDFromProgID", CallingConvention:=CallingConvention.StdCall, PreserveSig:=False)> _
    Private Shared Sub CLSIDFromProgID(<Runtime.InteropServices.In(), Runtime.InteropServices.MarshalAs(UnmanagedType.BStr)> ByVal ProgId As String, <Runtime.InteropServices.Out()> ByRef ClsID As System.Guid)
    End Sub

    ''' <summary>
    ''' The LPWStr return marshaling copies the natively allocated string and frees it with
    ''' CoTaskMemFree. Failing HRESULTs throw, and the catch blocks in ProgIdFromCLSID depend on
    ''' that.
    ''' </summary>
    <Runtime.InteropServices.DllImport("OLE32.DLL", EntryPoint:="ProgIDFromCLSID", CallingConvention:=CallingConvention.StdCall, PreserveSig:=False)> _
    Private Shared Function ProgIDFromCLSID_Raw(<Runtime.InteropServices.In()> ByRef ClsId As System.Guid) As <Runtime.InteropServices.MarshalAs(UnmanagedType.LPWStr)> String
    End Function

#End Region

    ' #####################################################################

#Region "Public Const"

    ' This is a maximum size on the character buffer that must  be supplied
    ' to retrieve the description of the category.
    Public Const CATDESC_MAX As Integer = 128

#End Region

    ' #####################################################################

#Region "Public Methods"

    ''' <summary>
    ''' Nothing is caught here, so an unknown ProgID reaches the caller as the COM exception.
    ''' </summary>
    Public Shared Function CLSIDFromProgID(ByVal sProgId As String) As System.Guid
        ' Inside the function its own name is the return variable. This passes that variable
        ' ByRef to the private two-argument overload, which fills it.
        Call CLSIDFromProgID(sProgId, CLSIDFromProgID)
    End Function

    Public Shared Function ProgIdFromCLSID(ByVal sGUID As String) As String
        ' Nothing or a malformed string throws from the Guid constructor before any COM call
        ' is made.
        ProgIdFromCLSID = ProgIdFromCLSID(New System.Guid(sGUID))
    End Function

    Public Shared Function ProgIdFromCLSID(ByRef ClsId As System.Guid) As String
        ProgIdFromCLSID = String.Empty
        Try
            ProgIdFromCLSID = ProgIDFromCLSID_Raw(ClsId)
        Catch fileNotFound As FileNotFoundException
            ' The marshaler maps some HRESULTs to FileNotFoundException rather than
            ' COMException, so both are caught.
            ProgIdFromCLSID = "Class Not Registered"
        Catch comExcep As COMException
            ' Every COMException yields this same text, not only an unregistered class. For
            ' these two cases callers get a string, never an exception.
            ProgIdFromCLSID = "Class Not Registered"
        Catch ex As Exception
            ' Other exception types pass through with their original stack trace.
            Throw
        End Try
    End Function

#End Region

    ' #####################################################################

#Region "Structs/Enums"

    ' The COM HRESULT values of interest.
    Public Enum HRESULT As Integer
        S_OK = &H0                     ' Success code
        ''' <summary>
        ''' Literals with the high bit set are negative Integers, which matches the signed
        ''' COMException.ErrorCode.
        ''' </summary>
        REGDB_E_CLASSNOTREG = &H80040154  ' A specified class is not registered in the registration database. Also can indicate that the type of server you requested in a CLSCTX enumeration is not registered or the values for the server types in the registry are corrupt.

        CLASS_E_NOAGGREGATION = &H80040110 ' This class cannot be created as part of an aggregate.

        E_NOINTERFACE = &H80004002 ' The specific interface is not supported by the object
        E_INVALIDARG = &H80070057  ' One or more arguments are not valid
        E_POINTER = &H80004003     ' Invalid pointer
    End Enum

    ' The CATEGORYINFO structure describes a component category through its
    ' unique ID, character code and a descriptive string written using that
    ' locale.
    <StructLayoutAttribute(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
    Public Structure CATEGORYINFO
        ''' <summary>
        ''' The layout is sequential, so field order and sizes must match the native struct.
        ''' CharSet Unicode with SizeConst CATDESC_MAX makes the description an inline buffer of
        ''' 128 UTF-16 characters (256 bytes). A longer string is cut to 127 characters plus the
        ''' terminator.
        ''' </summary>
        Public catid As Guid ' Category Id

        ''' <summary>
        ''' This is the locale that szDescription is written in.
        ''' </summary>
        Public lcid As Integer
        ' Localized name of category,  a null terminated Unicode string. The
        ' maximum length, including the trailing null character, is defined by
        ' CATDESC_MAX. The string should be no longer than 127 characters,
        ' excluding the trailing null character.

        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=ComInterop.CATDESC_MAX)> _
        Public szDescription As String

        ''' <summary>
        ''' Fills the description with CATDESC_MAX (128) spaces so the field is not Nothing when
        ''' marshaled. The enumerator's output replaces it.
        ''' </summary>
        Public Sub Init()
            szDescription = New String(" "c, ComInterop.CATDESC_MAX)
        End Sub
    End Structure

#End Region

    ' #####################################################################

#Region "Interfaces"

    ' The ICatInformation interface gets information about registered 
    ' component categories, or gets information about the component
    ' categories that a particular CLSID is registered as implementing.
    ' All methods in this interface return a value of S_OK to indicate
    ' successful completion unless otherwise specified.
    '
    ' Method: EnumCategories
    '
    ' Synopsis: 
    '   * Returns an enumerator for all registered component
    '   categories.
    '
    ' Parameters:
    '   lcid - locale identifier for category names.
    '
    ' Remarks:
    '   The enumerator will return CATEGORYINFO structures that
    '   will provide the category identifier and the description
    '   of the category localized based on the supplied locale, or
    '   if the description is not available for that locale, the
    '   US-English locale (LCID 1033).
    <ComImport(), Guid("0002E013-0000-0000-C000-000000000046"), _
    InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComVisible(False)> _
    Public Interface ICatInformation

        ''' <summary>
        ''' Throws on a failing HRESULT. The enumerator comes from the native out parameter.
        ''' </summary>
        Function EnumCategories(ByVal lcid As Integer) As ComInterop.IEnumCATEGORYINFO

        Function GetCategoryDesc( _
        <[In]()> ByRef rcatid As System.Guid, _
        <[In]()> ByVal lcid As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> String


        ''' <summary>
        ''' Each count must not exceed the length of the array that follows it. Only a pointer
        ''' is passed, so a larger count reads past the array.
        ''' </summary>
        Function EnumClassesOfCategories(ByVal cImplemented As Integer, _
            <[In]()> <Marshalas(UnmanagedType.LPArray)> ByVal rgcatidImpl() As System.Guid, _
            ByVal cRequired As Integer, _
           <[In]()> <Marshalas(UnmanagedType.LPArray)> ByVal rgcatidReq() As System.Guid) As ComInterop.IEnumGuid

        ''' <summary>
        ''' Returns the HRESULT: S_OK when the class belongs to the categories, S_FALSE when it
        ''' does not.
        ''' </summary>
        <PreserveSig()> _
        Function IsClassOfCategories( _
            <[In]()> ByRef rclsid As Guid, _
            ByVal cImplemented As Integer, _
            <[In]()> <Marshalas(UnmanagedType.LPArray)> ByVal rgcatidImpl() As Guid, _
            ByVal cRequired As Integer, _
            <[In]()> <Marshalas(UnmanagedType.LPArray)> ByVal rgcatidReq() As Guid) As Integer


        Function EnumImplCategoriesOfClass(<[In]()> ByRef rclsid As Guid) As ComInterop.IEnumGuid

        Function EnumReqCategoriesOfClass(<[In]()> ByRef rclsid As Guid) As ComInterop.IEnumGuid

    End Interface

    ' This interface manipulates the component category identifiers
    ' registered for particular CLSIDs.
    ' All methods in this interface return a value of S_OK to indicate
    ' successful completion unless otherwise specified.

    ' http://www.borland.com/devsupport/delphi/ntsdk/5.0/include/comcat_h.htm
    <ComImport(), Guid("0002E012-0000-0000-C000-000000000046"), _
    InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComVisible(False)> _
    Public Interface ICatRegister
        Sub RegisterCategories(ByVal cCategories As Integer, <[In]()> <Marshalas(UnmanagedType.LPArray)> ByVal rgCategoryInfo() As ComInterop.CATEGORYINFO)
        Sub UnRegisterCategories(ByVal cCategories As Integer, <[In]()> <Marshalas(UnmanagedType.LPArray)> ByVal rgcatid() As Guid)
        Sub RegisterClassImplCategories(<[In]()> ByRef rclsid As Guid, ByVal cCategories As Integer, <[In]()> <Marshalas(UnmanagedType.LPArray)> ByVal rgcatid() As Guid)
        Sub UnRegisterClassImplCategories(<[In]()> ByRef rclsid As Guid, ByVal cCategories As Integer, <[In]()> <Marshalas(UnmanagedType.LPArray)> ByVal rgcatid() As Guid)
        Sub RegisterClassReqCategories(<[In]()> ByRef rclsid As Guid, ByVal cCategories As Integer, <[In]()> <Marshalas(UnmanagedType.LPArray)> ByVal rgcatid() As Guid)
        Sub UnRegisterClassReqCategories(<[In]()> ByRef rclsid As Guid, ByVal cCategories As Integer, <[In]()> <Marshalas(UnmanagedType.LPArray)> ByVal rgcatid() As Guid)
    End Interface

    ' IEnumCATEGORYINFO interface:
    ' Used to enumerate categories, returning an array of CATEGORYINFO 
    ' structures containing CATID and LCID information.
    <ComImport(), Guid("0002E011-0000-0000-C000-000000000046"), _
     InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComVisible(False)> _
    Public Interface IEnumCATEGORYINFO

        ''' <summary>
        ''' Without PreserveSig, the Integer result is the native fetched-count out value. At
        ''' the end of the sequence S_FALSE is a success code, so nothing is thrown and the
        ''' count is below celt. SizeParamIndex 0 makes celt the number of elements marshaled,
        ''' so rgelt needs at least celt entries.
        ''' </summary>
        Function NextCatInfo( _
        <[In]()> ByVal celt As Integer, _
        <Out()> <Marshalas(UnmanagedType.LPArray, SizeParamIndex:=0)> ByVal rgelt As ComInterop.CATEGORYINFO()) As Integer

        Sub Skip(<[In]()> ByVal celt As Integer)

        Sub Reset()

        Function Clone() As ComInterop.IEnumCATEGORYINFO

    End Interface

    ' IEnumGUID Interface
    ' Used to enumerate GUIDs, returning an array of GUIDs - can be used
    ' to enumerate either classes or interface identifiers.
    ' All methods in this interface return S_OK if successful,
    ' S_FALSE if no more components are available, or E_FAIL in the 
    ' case of an error.
    <ComImport(), Guid("0002E000-0000-0000-C000-000000000046"), _
     InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComVisible(False)> _
    Public Interface IEnumGuid

        ' Returns an array of GUIDs containing the next celt elements 
        ' in the enumeration sequence. 
        Function NextGuid( _
        <[In]()> ByVal celt As Integer, _
        <Out()> <Marshalas(UnmanagedType.LPArray, SizeParamIndex:=0)> ByVal rgelt As System.Guid()) As Integer

        ' Skips next celt elements in the enumeration sequence. 
        Sub Skip( _
        <[In]()> ByVal celt As Integer)

        ' Resets enumeration sequence to beginning. 
        Sub Reset()

        ' Returns new enumerator with same state as the current one. 
        Function Clone() As ComInterop.IEnumGuid

    End Interface


#End Region

    ' #####################################################################

#Region "CLSIDs"

    ' CLSIDs of the Component Categories Manager and its interfaces.
    Public Shared CLSID_StdComponentCategoriesMgr As Guid = New Guid("{0x0002E005,0x0000,0x0000,{0xC0,0x00,0x00,0x00,0x00,0x00,0x00,0x46}}")
    ''' <summary>
    ''' Guid accepts this hexadecimal-groups form. Each IID equals the Guid attribute on the
    ''' matching interface above, so the two must change together.
    ''' </summary>
    Public Shared IID_IEnumGUID As Guid = New Guid("{0x0002E000,0x0000,0x0000,{0xC0,0x00,0x00,0x00,0x00,0x00,0x00,0x46}}")
    Public Shared IID_IEnumCATEGORYINFO As Guid = New Guid("{0x0002E011,0x0000,0x0000,{0xC0,0x00,0x00,0x00,0x00,0x00,0x00,0x46}}")
    Public Shared IID_ICatRegister As Guid = New Guid("{0x0002E012,0x0000,0x0000,{0xC0,0x00,0x00,0x00,0x00,0x00,0x00,0x46}}")
    Public Shared IID_ICatInformation As Guid = New Guid("{0x0002E013,0x0000,0x0000,{0xC0,0x00,0x00,0x00,0x00,0x00,0x00,0x46}}")

#End Region

End Class
