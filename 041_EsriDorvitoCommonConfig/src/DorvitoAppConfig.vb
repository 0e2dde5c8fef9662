' Exposes two fixed configuration sections through typed properties: an encryption section held in
' mpEncryptParams and an application section held in mpParams. The constructor reads the
' encryption section first, so ReadCryptoSettings can build the symmetric algorithm object that
' ReadAppSettings then uses to transform the application values. The application section can
' redirect to a registry key, an XML file or a database table, whose values pass through the same
' transformation and are copied into mpParams. Properties read and write the two sets by fixed key
' names, and the XML and DataTable exports either combine the sections or pick one. Init is
' overridden so both sections always come from the application's own configuration.
Imports System.Data
Imports System.Collections.Specialized
Imports System.Security.Cryptography
Imports System.IO
Imports System.Xml
Imports Esri.Dorvito.Common.Security

''' -----------------------------------------------------------------------------
''' Class	: DorvitoAppConfig
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' Handles reading and processing a 'app config' section of an XML config file
''' Assumes that the section is a NameValueSectionHandler, which handles XML sections consisting 
''' of a flat list of name-value pairs.
''' </summary>
''' -----------------------------------------------------------------------------
Public Class DorvitoAppConfig
    Inherits BaseAppConfig


    ''' <summary>
    ''' Parameters of the encryption section; the Crypto* properties and ParametersAreEncrypted read
    ''' it, so it must be loaded before any of them are used.
    ''' </summary>
    Protected mpEncryptParams As ConfigParameters

    ''' <summary>
    ''' Created only when the encryption section sets one of the encrypted flags; it stays Nothing
    ''' otherwise, and ReadAppSettings takes Nothing to mean no transformation.
    ''' </summary>
    Protected mpEncryptDecrypt As BaseSymmetric

    ''' <summary>
    ''' Built the first time the class is used; its constructor reads both sections, so an exception
    ''' there surfaces as a TypeInitializationException on that first access.
    ''' </summary>
    Public Shared Instance As DorvitoAppConfig = New DorvitoAppConfig

    Public Const CONFIG_ENCRYPTION_SECTION_NAME As String = "DORVITOConfigEncryption"

    Public Const CONFIG_APP_SECTION_NAME As String = "DORVITOConfig"


    ''' <summary>
    ''' Order matters: ReadAppSettings checks mpEncryptDecrypt, which only ReadCryptoSettings sets,
    ''' so the encryption section has to be read first.
    ''' </summary>
    Public Sub New()
        Init(CONFIG_ENCRYPTION_SECTION_NAME)
        Init(CONFIG_APP_SECTION_NAME)
    End Sub   ' New

    Public Property AppName() As String
        Get

            Return mpParams.Item("AppName")

        End Get
        Set(ByVal Value As String)

            mpParams.WriteString("AppName") = Value

        End Set
    End Property  ' AppName

    Public Property AppType() As String
        Get

            Return mpParams.Item("AppType")

        End Get
        Set(ByVal Value As String)

            ' Stored in upper case, so setting "web" stores "WEB"; a Nothing value throws
            ' NullReferenceException.
            mpParams.WriteString("AppType") = Value.ToUpper

        End Set
    End Property   ' AppType


    ''' <summary>
    ''' The three AppConfigUse* flags pick an external source only while ReadAppSettings runs during
    ''' construction; changing them through these setters reloads nothing.
    ''' </summary>
    Public Property UseTable() As Boolean
        Get

            Return mpParams.ReadBoolean("AppConfigUseTable")

        End Get
        Set(ByVal Value As Boolean)

            mpParams.WriteBoolean("AppConfigUseTable") = Value

        End Set
    End Property   'UseTable

    ''' <summary>
    ''' Connection string handed to ConfigParameters.ReadFromDatabase when the table is the selected
    ''' external source.
    ''' </summary>
    Public Property TableConnectString() As String
        Get

            Return mpParams.Item("AppConfigTableConnectString")

        End Get
        Set(ByVal Value As String)

            mpParams.WriteString("AppConfigTableConnectString") = Value

        End Set
    End Property  ' TableConnectString


    Public Property UseRegistry() As Boolean
        Get

            Return mpParams.ReadBoolean("AppConfigUseRegistry")

        End Get
        Set(ByVal Value As Boolean)

            mpParams.WriteBoolean("AppConfigUseRegistry") = Value

        End Set
    End Property   'UseRegistry

    ''' <summary>
    ''' Key handed to ConfigParameters.ReadFromRegistry when AppConfigUseRegistry is true.
    ''' </summary>
    Public Property RegistryKey() As String
        Get

            Return mpParams.Item("AppConfigRegistryKey")

        End Get
        Set(ByVal Value As String)

            mpParams.WriteString("AppConfigRegistryKey") = Value

        End Set
    End Property  ' registryKey

    Public Property UseXMLFile() As Boolean
        Get

            Return mpParams.ReadBoolean("AppConfigUseXMLFile")

        End Get
        Set(ByVal Value As Boolean)

            mpParams.WriteBoolean("AppConfigUseXMLFile") = Value

        End Set
    End Property   'UseXMLFile

    ''' <summary>
    ''' Path handed to ConfigParameters.ReadFromXMLFile when the XML file is the selected external
    ''' source.
    ''' </summary>
    Public Property XMLFile() As String
        Get

            Return mpParams.Item("AppConfigXMLFile")

        End Get
        Set(ByVal Value As String)

            mpParams.WriteString("AppConfigXMLFile") = Value

        End Set
    End Property  ' XMLFile

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Returns the parameters for the specify configuration section
    ''' </summary>
    ''' <param name="strSectionName">String, </param>
    ''' <value>The parameters of the named section, or Nothing for an unknown section
    ''' </value>
    ''' -----------------------------------------------------------------------------

    Default Public ReadOnly Property Parameters(ByVal strSectionName As String) As ConfigParameters
        Get
            ' The name must match one of the two constants exactly, case included; any other name
            ' falls through to Nothing, and a Nothing name throws NullReferenceException.
            If strSectionName.CompareTo(CONFIG_ENCRYPTION_SECTION_NAME) = 0 Then
                Return mpEncryptParams
            ElseIf strSectionName.CompareTo(CONFIG_APP_SECTION_NAME) = 0 Then
                Return mpParams
            End If
            Return Nothing
        End Get
    End Property
    Public Property ConnectString() As String
        Get
            Return mpParams.Item("ConnectString")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("ConnectString") = Value
        End Set
    End Property    ' ConnectString

    Public Property ConnectStringSecurity() As String
        Get
            Return mpParams.Item("ConnectStringSecurity")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("ConnectStringSecurity") = Value
        End Set
    End Property    ' ConnectStringSecurity

    Public Property ConnectStringUserTrack() As String
        Get
            Return mpParams.Item("ConnectStringUserTrack")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("ConnectStringUserTrack") = Value
        End Set
    End Property    '  ConnectStringUserTrack  

    Public Property ConnectStringEventLogging() As String
        Get
            Return mpParams.Item("ConnectStringEventLogging")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("ConnectStringEventLogging") = Value
        End Set
    End Property    'ConnectStringEventLogging

    Public Property ConnectStringErrorLogging() As String
        Get
            Return mpParams.Item("ConnectStringErrorLogging")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("ConnectStringErrorLogging") = Value
        End Set
    End Property    'ConnectStringErrorLogging

    Public Property SecurityUsePDSA() As Boolean
        Get
            Return mpParams.ReadBoolean("SecurityUsePDSA")
        End Get
        Set(ByVal Value As Boolean)
            mpParams.WriteBoolean("SecurityUsePDSA") = Value
        End Set
    End Property    'SecurityUsePDSA

    Property SecurityLoginUseNTAuthentication() As Boolean
        Get
            Return mpParams.ReadBoolean("SecurityLoginUseNTAuthentication")
        End Get
        Set(ByVal Value As Boolean)
            mpParams.WriteBoolean("SecurityLoginUseNTAuthentication") = Value
        End Set
    End Property    ' SecurityLoginUseNTAuthentication

    Public Property SecurityPwdRequired() As Boolean
        Get
            Return mpParams.ReadBoolean("SecurityPwdRequired")
        End Get
        Set(ByVal Value As Boolean)
            mpParams.WriteBoolean("SecurityPwdRequired") = Value
        End Set
    End Property    'SecurityPwdRequired

    Public Property SecurityPwdHashType() As String
        Get
            Return mpParams.Item("SecurityPwdHashType")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("SecurityPwdHashType") = Value
        End Set
    End Property

    Public Property SecurityPwdUseSalt() As Boolean
        Get
            Return mpParams.ReadBoolean("SecurityPwdUseSalt")
        End Get
        Set(ByVal Value As Boolean)
            mpParams.WriteBoolean("SecurityPwdUseSalt") = Value
        End Set
    End Property    'SecurityPwdUseSalt

    Public ReadOnly Property ParametersAreEncrypted() As Boolean
        Get
            ' True when any one of the three flags is set; Or evaluates all three reads, with no
            ' short-circuit.
            Return mpEncryptParams.ReadBoolean("CryptoEncryptedAll") Or _
                    mpEncryptParams.ReadBoolean("CryptoEncryptedGIS") Or _
                    mpEncryptParams.ReadBoolean("CryptoEncryptedConnectStrings")
        End Get
    End Property    'Encrypted

    Public Property CryptoEncryptedAll() As Boolean
        Get
            Return mpEncryptParams.ReadBoolean("CryptoEncryptedAll")
        End Get
        Set(ByVal Value As Boolean)
            mpEncryptParams.WriteBoolean("CryptoEncryptedAll") = Value
        End Set
    End Property    'EncryptedAll

    Public Property CryptoEncryptedConnectStrings() As Boolean
        Get
            Return mpEncryptParams.ReadBoolean("CryptoEncryptedConnectStrings")
        End Get
        Set(ByVal Value As Boolean)
            mpEncryptParams.WriteBoolean("CryptoEncryptedConnectStrings") = Value
        End Set
    End Property    'EncryptedConnectString

    Public Property CryptoEncryptedGIS() As Boolean
        Get
            Return mpEncryptParams.ReadBoolean("CryptoEncryptedGIS")
        End Get
        Set(ByVal Value As Boolean)
            mpEncryptParams.WriteBoolean("CryptoEncryptedGIS") = Value
        End Set
    End Property    'EncryptedGIS

    ''' <summary>
    ''' Algorithm code passed to SymmetricFactory; ReadCryptoSettings fills in the factory default
    ''' when it is empty.
    ''' </summary>
    Public Property CryptoEncryptionCode() As String
        Get
            Return mpEncryptParams.Item("CryptoEncryptionCode")
        End Get
        Set(ByVal Value As String)
            mpEncryptParams.WriteString("CryptoEncryptionCode") = Value
        End Set
    End Property    'EncryptionCode

    ''' <summary>
    ''' When encryption is on, ReadCryptoSettings overwrites this with the key string of the
    ''' algorithm object actually built, even when the key came from an XML file or a registry key.
    ''' </summary>
    Public Property CryptoSymmetricKey() As String
        Get
            Return mpEncryptParams.Item("CryptoSymmetricKey")
        End Get
        Set(ByVal Value As String)
            mpEncryptParams.WriteString("CryptoSymmetricKey") = Value
        End Set
    End Property    'SymmetricKey

    ''' <summary>
    ''' Overwritten in the same way as CryptoSymmetricKey, with the IV string of the algorithm
    ''' object.
    ''' </summary>
    Public Property CryptoSymmetricIV() As String
        Get
            Return mpEncryptParams.Item("CryptoSymmetricIV")
        End Get
        Set(ByVal Value As String)
            mpEncryptParams.WriteString("CryptoSymmetricIV") = Value
        End Set
    End Property    'IV

    Public Property CryptoDPEntropy() As String
        Get
            Return mpEncryptParams.Item("CryptoDPEntropy")
        End Get
        Set(ByVal Value As String)
            mpEncryptParams.WriteString("CryptoDPEntropy") = Value
        End Set
    End Property    'Entropy

    Public Property GISDSN() As String
        Get
            Return mpParams.Item("GISDSN")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("GISDSN") = Value
        End Set
    End Property    'DSN

    Public Property GISDatabaseName() As String
        Get
            Return mpParams.Item("GISDatabaseName")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("GISDatabaseName") = Value
        End Set
    End Property    'DatabaseName

    Public Property GISRDBMSType() As String
        Get
            Return mpParams.Item("GISRDBMSType")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("GISRDBMSType") = Value
        End Set
    End Property    'RDBMSType

    Public Property GISSDEInstance() As String
        Get
            Return mpParams.Item("GISSDEInstance")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("GISSDEInstance") = Value
        End Set
    End Property    'SDEInstance

    Public Property GISSDEUser() As String
        Get
            Return mpParams.Item("GISSDEUser")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("GISSDEUser") = Value
        End Set
    End Property    'SDEUser

    Public Property GISSDEPassword() As String
        Get
            Return mpParams.Item("GISSDEPassword")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("GISSDEPassword") = Value
        End Set
    End Property    'SDEPassword

    Public Property GISSystemUser() As String
        Get
            Return mpParams.Item("GISSystemUser")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("GISSystemUser") = Value
        End Set
    End Property    'SystemUser

    Public Property GISSystemPassword() As String
        Get
            Return mpParams.Item("GISSystemPassword")
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString("GISSystemPassword") = Value
        End Set
    End Property    'SystemPassword

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Gets the parameters into the object
    ''' </summary>
    ''' -----------------------------------------------------------------------------

    Private Sub ReadCryptoSettings(ByVal nvc As NameValueCollection)
        ' The parameter set is assigned first because ParametersAreEncrypted and the Crypto*
        ' properties used below all read mpEncryptParams.
        mpEncryptParams = New ConfigParameters(CONFIG_ENCRYPTION_SECTION_NAME, nvc)
        ' With no encrypted flag set, no algorithm object is created and mpEncryptDecrypt stays
        ' Nothing.
        If ParametersAreEncrypted() Then
            If CryptoEncryptionCode.Length = 0 Then
                CryptoEncryptionCode = SymmetricFactory.sDefaultAlgorithm
            End If
            Try
                ' Key source priority is an XML key file, then a registry key, then the key and IV
                ' held in this section; with both CryptoKeyXMLFile and CryptoKeyRegKey set, only
                ' the file is used.
                If mpEncryptParams("CryptoKeyXMLFile").Length > 0 Then
                    mpEncryptDecrypt = SymmetricFactory.GetSymmetricAlgorithmUsingXMLFile(CryptoEncryptionCode, mpEncryptParams("CryptoKeyXMLFile"))
                ElseIf mpEncryptParams("CryptoKeyRegKey").Length > 0 Then
                    mpEncryptDecrypt = SymmetricFactory.GetSymmetricAlgorithmUsingRegKey(CryptoEncryptionCode, mpEncryptParams("CryptoKeyRegKey"))
                Else
                    mpEncryptDecrypt = SymmetricFactory.GetSymmetricAlgorithm(CryptoEncryptionCode, CryptoSymmetricKey, CryptoSymmetricIV)
                End If
                ' Writes the key and IV of the algorithm object back into the section, so the
                ' stored values match the key in use whichever source supplied it.
                CryptoSymmetricKey() = mpEncryptDecrypt.KeyString
                CryptoSymmetricIV() = mpEncryptDecrypt.IVString
            Catch ex As Exception
                ' Any failure becomes an ApplicationException naming the code; Init rethrows it,
                ' so construction fails.
                Throw New ApplicationException("Exception: Probably an invalid encryption code..." & "'" & CryptoEncryptionCode & "'", ex)
            End Try
        End If
    End Sub

    Private Sub ReadAppSettings(ByVal nvc As NameValueCollection)
        Dim pDecrypt As DecryptParameters = Nothing
        ' When an algorithm object exists, the section's parameters go through TransformParameters
        ' before any AppConfigUse* flag below is read.
        mpParams = New ConfigParameters(CONFIG_APP_SECTION_NAME, nvc)
        If Not (mpEncryptDecrypt Is Nothing) Then
            pDecrypt = New DecryptParameters(mpEncryptDecrypt)
            pDecrypt.TransformParameters(mpParams)
        End If
        Dim pParams As ConfigParameters = Nothing
        ' Only the first true flag, in the order registry, XML file, table, picks the external
        ' source; with AppConfigUseRegistry and AppConfigUseTable both true, the table is never
        ' read.
        If mpParams.ReadBoolean("AppConfigUseRegistry") Or _
                    (mpParams.ReadBoolean("AppConfigUseXMLFile")) Or _
                    (mpParams.ReadBoolean("AppConfigUseTable")) Then
            If mpParams.ReadBoolean("AppConfigUseRegistry") Then
                pParams = ConfigParameters.ReadFromRegistry(CONFIG_APP_SECTION_NAME, mpParams("AppConfigRegistryKey"))
            ElseIf mpParams.ReadBoolean("AppConfigUseXMLFile") Then
                pParams = ConfigParameters.ReadFromXMLFile(CONFIG_APP_SECTION_NAME, mpParams("AppConfigXMLFile"))
            ElseIf mpParams.ReadBoolean("AppConfigUseTable") Then
                pParams = ConfigParameters.ReadFromDatabase(CONFIG_APP_SECTION_NAME, mpParams("AppConfigTableConnectString"))
            End If
            ' External values get the same transformation when an algorithm object exists and are
            ' then applied to mpParams with CopyFrom.
            If Not (mpEncryptDecrypt Is Nothing) Then
                mpParams.CopyFrom(pDecrypt.TransformParameters(pParams))
            Else
                mpParams.CopyFrom(pParams)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The combined table lists the encryption parameters first and then the application
    ''' parameters.
    ''' </summary>
    Public Overrides Function ParamsAsDataSource() As DataTable
        Return ConfigParameters.CombineParameters(New ConfigParameters() {mpEncryptParams, mpParams}).DataSource
    End Function

    ''' <summary>
    ''' Unlike the Parameters indexer, any name other than the encryption section returns the
    ''' application parameters instead of Nothing.
    ''' </summary>
    Public Overloads Function ParamsAsDataSource(ByVal sSectionName As String) As DataTable
        If sSectionName.CompareTo(CONFIG_ENCRYPTION_SECTION_NAME) = 0 Then
            Return mpEncryptParams.DataSource
        Else
            Return mpParams.DataSource
        End If
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Walk through the Config keys and print them into an XML string
    ''' </summary>
    ''' <returns>String, XML version of the Config keys</returns>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function ParamsAsXML() As String
        ' Writes both sections as add elements with key and value attributes, encryption section
        ' first, indented by four spaces, into an in-memory UTF-8 stream.
        Dim dictEncrypt As IDictionary = mpEncryptParams.RawParameters
        Dim dictApp As IDictionary = mpParams.RawParameters
        Dim ms As New MemoryStream
        Dim xtw As XmlTextWriter = New XmlTextWriter(ms, System.Text.Encoding.UTF8)

        xtw.Formatting = System.Xml.Formatting.Indented
        xtw.Indentation = 4
        xtw.IndentChar = Convert.ToChar(" ")
        xtw.WriteStartDocument()
        xtw.WriteStartElement(CONFIG_ENCRYPTION_SECTION_NAME)
        Dim deEncrypt As DictionaryEntry
        For Each deEncrypt In dictEncrypt
            xtw.WriteStartElement("add")
            xtw.WriteAttributeString("key", CType(deEncrypt.Key, String))
            ' If a value cannot be converted to a string, the InvalidCastException is swallowed
            ' and the element keeps only its key attribute.
            Try
                xtw.WriteAttributeString("value", Convert.ToString(deEncrypt.Value))
            Catch iex As InvalidCastException

            End Try
            xtw.WriteEndElement()
        Next
        xtw.WriteEndElement()
        xtw.WriteStartElement(CONFIG_APP_SECTION_NAME)
        Dim deApp As DictionaryEntry
        For Each deApp In dictApp
            xtw.WriteStartElement("add")
            xtw.WriteAttributeString("key", CType(deApp.Key, String))
            Try
                ' Same handling as the encryption loop: a value that fails conversion leaves the
                ' element with only its key.
                xtw.WriteAttributeString("value", Convert.ToString(deApp.Value))
            Catch iex As InvalidCastException

            End Try
            xtw.WriteEndElement()
        Next
        xtw.WriteEndElement()
        xtw.WriteEndDocument()
        ' Flushed before the stream is rewound so that every written byte is present; the reader
        ' decodes with the same UTF-8 encoding the writer used.
        xtw.Flush()

        ms.Seek(0, SeekOrigin.Begin)
        Dim sr As New StreamReader(ms, System.Text.Encoding.UTF8)
        Dim strResult As String = sr.ReadToEnd
        xtw.Close()
        xtw = Nothing
        dictApp = Nothing

        Return strResult
    End Function

    ''' <summary>
    ''' Same fallback as the ParamsAsDataSource overload: any name other than the encryption section
    ''' yields the application section.
    ''' </summary>
    Public Overloads Function ParamsAsXML(ByVal sSectionName As String) As String
        If sSectionName.CompareTo(CONFIG_ENCRYPTION_SECTION_NAME) = 0 Then
            Return mpEncryptParams.WriteToXML(True)
        Else
            Return mpParams.WriteToXML(True)
        End If
    End Function

    ''' <summary>
    ''' Replaces the base Init: it ignores ConfigFile, always reads the application's own
    ''' configuration and dispatches by name to the matching reader. A name already in the shared
    ''' table returns at once, so across instances each section is read only once, and a name
    ''' matching neither constant is registered but nothing is read.
    ''' </summary>
    Protected Overrides Sub Init(ByVal sSectionName As String)
        If (mhtSections.Contains(sSectionName)) Then
            Return
        Else
            mhtSections.Add(sSectionName, sSectionName)
        End If
        Try
            ' A missing section gives Nothing here, which is handed to the ConfigParameters
            ' constructor inside the reader.
            Dim nvc As NameValueCollection = CType(System.Configuration.ConfigurationManager.GetSection(sSectionName), NameValueCollection)

            If sSectionName.CompareTo(CONFIG_ENCRYPTION_SECTION_NAME) = 0 Then
                ReadCryptoSettings(nvc)
            ElseIf sSectionName.CompareTo(CONFIG_APP_SECTION_NAME) = 0 Then
                ReadAppSettings(nvc)
            End If

            nvc = Nothing
        Catch ex As Exception
            ' Errors propagate, including the ApplicationException from ReadCryptoSettings, and
            ' there is no empty fallback as in the base Init; the name is already registered, so a
            ' later Init for it returns without reading.
            Throw
        End Try
    End Sub   ' Init

End Class
