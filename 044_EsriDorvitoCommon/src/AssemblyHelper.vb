' Reads identifying metadata for one assembly. Name, version and location come straight from the
' Assembly, while the custom attributes and the file's product version parts are gathered once by
' GetCustomAttributes into a NameValueCollection. The constructor caches that collection in mNvc,
' and every string property after it is a lookup into the cache. Later calls to
' GetCustomAttributes hand out a copy rather than reading the assembly again.
Imports System.Reflection
Imports System.Collections.Specialized

Public Class AssemblyHelper
    Private masm As Assembly
    Private mNvc As NameValueCollection

    Public Sub New(ByVal asmToWrap As Assembly)
        masm = asmToWrap
        ' masm must be assigned before this call because GetCustomAttributes reads it. mNvc is
        ' still Nothing here, so the call builds the collection rather than copying it. Building
        ' reads version resources from masm.Location, so the assembly has to be loaded from a
        ' file.
        mNvc = New NameValueCollection(GetCustomAttributes)
    End Sub

    Public ReadOnly Property ApplicationName() As String
        Get
            Return masm.GetName.Name
        End Get
    End Property
    Public ReadOnly Property Version() As String
        Get
            ' Comes from the assembly name, not from the file version resource read for
            ' ProductVersion, so the two can differ.
            Return masm.GetName.Version.ToString
        End Get
    End Property
    Public ReadOnly Property Location() As String
        Get
            Return masm.Location
        End Get
    End Property
    Public ReadOnly Property Title() As String
        Get
            ' Never Nothing for the eight attribute keys, because GetCustomAttributes stores an
            ' empty string when an attribute is absent.
            Return mNvc.Item("Title")
        End Get
    End Property
    Public ReadOnly Property Description() As String
        Get
            Return mNvc.Item("Description")
        End Get
    End Property
    Public ReadOnly Property Company() As String
        Get
            Return mNvc.Item("Company")
        End Get
    End Property
    Public ReadOnly Property Product() As String
        Get
            Return mNvc.Item("Product")
        End Get
    End Property
    Public ReadOnly Property Copyright() As String
        Get
            Return mNvc.Item("Copyright")
        End Get
    End Property
    Public ReadOnly Property Trademark() As String
        Get
            Return mNvc.Item("Trademark")
        End Get
    End Property
    Public ReadOnly Property CLSCompliant() As String
        Get
            ' Holds True or False from the attribute, or an empty string when the assembly carries
            ' no CLSCompliantAttribute.
            Return mNvc.Item("CLSCompliant")
        End Get
    End Property
    Public ReadOnly Property Guid() As String
        Get
            Return mNvc.Item("Guid")
        End Get
    End Property

    Public ReadOnly Property MajorVersion() As String
        Get
            Return mNvc.Item("MajorVersion")
        End Get
    End Property

    Public ReadOnly Property MinorVersion() As String
        Get
            Return mNvc.Item("MinorVersion")
        End Get
    End Property

    Public ReadOnly Property BuildNumber() As String
        Get
            Return mNvc.Item("BuildNumber")
        End Get
    End Property

    Public ReadOnly Property ProductVersion() As String
        Get
            Return mNvc.Item("ProductVersion")
        End Get
    End Property

    Public Function GetCustomAttributes() As NameValueCollection
        'if dictionary already exists, just return a new one as a result from a clone
        If mNvc IsNot Nothing Then Return New NameValueCollection(mNvc)

        'helper variables to check when all items are found
        Dim bTitle As Boolean
        Dim bDescription As Boolean
        Dim bCompany As Boolean
        Dim bProduct As Boolean
        Dim bCopyright As Boolean
        Dim bTrademark As Boolean
        Dim bCLSCompliant As Boolean
        Dim bGuid As Boolean

        Dim nvcCustAttr As New NameValueCollection

        'loop this attributes array
        Dim arrAtts() As Object = masm.GetCustomAttributes(True)

        ' Each recognised attribute type stores one value under a fixed key and sets its flag,
        ' while attributes of other types are skipped.
        For Each a As Attribute In arrAtts
            If TypeOf a Is AssemblyTitleAttribute Then
                nvcCustAttr.Add("Title", DirectCast(a, AssemblyTitleAttribute).Title)
                bTitle = True
            ElseIf TypeOf a Is AssemblyDescriptionAttribute Then
                nvcCustAttr.Add("Description", DirectCast(a, AssemblyDescriptionAttribute).Description)
                bDescription = True
            ElseIf TypeOf a Is AssemblyCompanyAttribute Then
                nvcCustAttr.Add("Company", DirectCast(a, AssemblyCompanyAttribute).Company)
                bCompany = True
            ElseIf TypeOf a Is AssemblyProductAttribute Then
                nvcCustAttr.Add("Product", DirectCast(a, AssemblyProductAttribute).Product)
                bProduct = True
            ElseIf TypeOf a Is AssemblyCopyrightAttribute Then
                nvcCustAttr.Add("Copyright", DirectCast(a, AssemblyCopyrightAttribute).Copyright)
                bCopyright = True
            ElseIf TypeOf a Is AssemblyTrademarkAttribute Then
                nvcCustAttr.Add("Trademark", DirectCast(a, AssemblyTrademarkAttribute).Trademark)
                bTrademark = True
            ElseIf TypeOf a Is CLSCompliantAttribute Then
                nvcCustAttr.Add("CLSCompliant", DirectCast(a, CLSCompliantAttribute).IsCompliant.ToString)
                bCLSCompliant = True
            ElseIf TypeOf a Is System.Runtime.InteropServices.GuidAttribute Then
                Dim sValue As String = DirectCast(a, System.Runtime.InteropServices.GuidAttribute).Value
                ' The GUID text is parsed and written again with format B, which gives 8-4-4-4-12
                ' hex groups in braces, and then uppercased so that differently written values
                ' come out alike. Text that is not a GUID makes the constructor throw
                ' FormatException.
                Dim objGuid As New System.Guid(sValue)
                nvcCustAttr.Add("Guid", objGuid.ToString("B").ToUpper)
                bGuid = True
            End If
        Next
        'version information
        Dim myFVI As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(masm.Location)
        ' These four keys are added whatever attributes were found.
        nvcCustAttr.Add("MajorVersion", myFVI.ProductMajorPart.ToString)
        nvcCustAttr.Add("MinorVersion", myFVI.ProductMinorPart.ToString)
        nvcCustAttr.Add("BuildNumber", myFVI.ProductBuildPart.ToString)
        nvcCustAttr.Add("ProductVersion", myFVI.ProductVersion)

        'set defaults for not found custom attributes
        If bTitle = False Then nvcCustAttr.Add("Title", "")
        If bDescription = False Then nvcCustAttr.Add("Description", "")
        If bCompany = False Then nvcCustAttr.Add("Company", "")
        If bProduct = False Then nvcCustAttr.Add("Product", "")
        If bCopyright = False Then nvcCustAttr.Add("Copyright", "")
        If bTrademark = False Then nvcCustAttr.Add("Trademark", "")
        If bCLSCompliant = False Then nvcCustAttr.Add("CLSCompliant", "")
        If bGuid = False Then nvcCustAttr.Add("Guid", "")

        Return nvcCustAttr
    End Function


End Class
