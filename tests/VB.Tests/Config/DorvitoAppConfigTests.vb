Imports Esri.Dorvito.Common.Config
Imports Esri.Dorvito.Common.Security

Public Class DorvitoAppConfigTests
    ' DorvitoAppConfig.Instance reads the application's own config file once, so each case reads its
    ' typed properties in an application domain of its own, whose config file the test writes.
    Private Shared Function ReadInDomain(ByVal xConfig As XElement, ByVal ParamArray sNames() As String) As String()
        ' The temp file gets the test's XML, and the new domain keeps this domain's base directory
        ' so the assemblies still load, while reading that file as its configuration.
        Dim sFile As String = Path.GetTempFileName()
        xConfig.Save(sFile)
        Dim setup As New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = sFile}
        Dim domain As AppDomain = AppDomain.CreateDomain("DorvitoAppConfigTest", Nothing, setup)
        Try
            ' The names go in and the values come back through the domain's data slots, because
            ' ReadParameters runs inside the other domain.
            domain.SetData("names", sNames)
            ' DoCallBack runs the Shared ReadParameters inside the new domain, where
            ' DorvitoAppConfig.Instance reads the temp file on first use.
            domain.DoCallBack(AddressOf ReadParameters)
            Return CType(domain.GetData("values"), String())
        Finally
            ' The domain is unloaded in Finally, so it goes away even when reading a property
            ' throws.
            AppDomain.Unload(domain)
        End Try
    End Function

    Private Shared Sub ReadParameters()
        Dim sNames() As String = CType(AppDomain.CurrentDomain.GetData("names"), String())
        ' CallByName with CallType.Get reads each named property of Instance by its name, so every
        ' name passed to ReadInDomain must be a readable property of DorvitoAppConfig.
        AppDomain.CurrentDomain.SetData("values", sNames.Select(Function(s) CStr(CallByName(DorvitoAppConfig.Instance, s, CallType.Get))).ToArray())
    End Sub

    ''' <summary>
    ''' Both sections are declared with NameValueSectionHandler, so the two elements passed in must
    ''' be named DORVITOConfigEncryption and DORVITOConfig; an empty element still makes a valid
    ''' section.
    ''' </summary>
    Private Shared Function Config(ByVal xEncryption As XElement, ByVal xApp As XElement) As XElement
        Return <configuration>
                   <configSections>
                       <section name="DORVITOConfigEncryption" type="System.Configuration.NameValueSectionHandler"/>
                       <section name="DORVITOConfig" type="System.Configuration.NameValueSectionHandler"/>
                   </configSections>
                   <%= xEncryption %>
                   <%= xApp %>
               </configuration>
    End Function

    <Fact>
    Public Sub ReadsAPlainAndAnEncryptedValue()
        ' One TripleDES object both encrypts the values and supplies the key and IV strings
        ' written into the encryption section, so the config can decrypt what it encrypted.
        Dim algo As BaseSymmetric = SymmetricFactory.GetSymmetricAlgorithm("TripleDES")
        ' Under CryptoEncryptedConnectStrings only ConnectString is stored encrypted, while
        ' AppName stays plain and must be read back unchanged.
        Dim sValues() As String = ReadInDomain(Config(
            <DORVITOConfigEncryption>
                <add key="CryptoEncryptedConnectStrings" value="true"/>
                <add key="CryptoEncryptionCode" value="TripleDES"/>
                <add key="CryptoSymmetricKey" value=<%= algo.KeyString %>/>
                <add key="CryptoSymmetricIV" value=<%= algo.IVString %>/>
            </DORVITOConfigEncryption>,
            <DORVITOConfig>
                <add key="CryptoEncryptedConnectStrings" value="true"/>
                <add key="AppName" value="Workflow Manager"/>
                <add key="ConnectString" value=<%= algo.EncryptValue("Server=db1") %>/>
            </DORVITOConfig>), "AppName", "ConnectString")
        Assert.Equal({"Workflow Manager", "Server=db1"}, sValues)
    End Sub

    <Fact>
    Public Sub UnderTheAllFlagEveryValueButTheFlagIsDecrypted()
        Dim algo As BaseSymmetric = SymmetricFactory.GetSymmetricAlgorithm("TripleDES")
        ' Under CryptoEncryptedAll, AppName and GISDSN are both stored encrypted, and only the
        ' flag entry itself stays plain.
        Dim sValues() As String = ReadInDomain(Config(
            <DORVITOConfigEncryption>
                <add key="CryptoEncryptedAll" value="true"/>
                <add key="CryptoEncryptionCode" value="TripleDES"/>
                <add key="CryptoSymmetricKey" value=<%= algo.KeyString %>/>
                <add key="CryptoSymmetricIV" value=<%= algo.IVString %>/>
            </DORVITOConfigEncryption>,
            <DORVITOConfig>
                <add key="CryptoEncryptedAll" value="true"/>
                <add key="AppName" value=<%= algo.EncryptValue("Workflow Manager") %>/>
                <add key="GISDSN" value=<%= algo.EncryptValue("gis1") %>/>
            </DORVITOConfig>), "AppName", "GISDSN")
        Assert.Equal({"Workflow Manager", "gis1"}, sValues)
    End Sub

    ''' <summary>
    ''' SectionConfig exposes BaseAppConfig's Init for any section name the test chooses.
    ''' </summary>
    Private Class SectionConfig
        Inherits BaseAppConfig
        Public Sub New(ByVal sSection As String)
            Init(sSection)
        End Sub
    End Class

    <Fact>
    Public Sub ASecondConfigOfTheSameSectionSharesItsParameters()
        ' A new GUID in the section name keeps parameters set by other runs or tests out of this
        ' section.
        Dim sSection As String = "Section" & Guid.NewGuid().ToString("N")
        Dim first As New SectionConfig(sSection)
        first("Zoom") = "5"
        ' The second instance is built after the parameter was set on the first, and must still
        ' see "Zoom" = "5".
        Dim second As New SectionConfig(sSection)
        Assert.True(second.HasParameter("Zoom"))
        Assert.Equal("5", second("Zoom"))
    End Sub

    <Fact>
    Public Sub ParametersFromTheXmlFileNamedInTheSectionOverrideItsOwn()
        Dim sXml As String = Path.GetTempFileName()
        ' Call is needed because a Visual Basic statement cannot begin with an XML literal.
        Call <DORVITOConfig>
                 <add key="GISDSN" value="from file"/>
             </DORVITOConfig>.Save(sXml)
        ' GISDSN is set both in the XML file and in the section, and the file's value must win;
        ' AppName appears only in the section and is kept.
        Dim sValues() As String = ReadInDomain(Config(<DORVITOConfigEncryption/>,
            <DORVITOConfig>
                <add key="AppConfigUseXMLFile" value="true"/>
                <add key="AppConfigXMLFile" value=<%= sXml %>/>
                <add key="GISDSN" value="from config"/>
                <add key="AppName" value="kept"/>
            </DORVITOConfig>), "GISDSN", "AppName")
        Assert.Equal({"from file", "kept"}, sValues)
    End Sub
End Class
