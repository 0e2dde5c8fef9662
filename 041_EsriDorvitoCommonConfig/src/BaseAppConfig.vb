' Loads a named flat key/value configuration section into a ConfigParameters object, caches it by
' section name in a table shared by every instance, and can write it back. A subclass constructor
' sets ConfigFile if needed and then calls Init with its section name. Init either reuses the
' cached parameters or reads them, from a separate executable config file when ConfigFile is set
' or from the application's own configuration otherwise. The indexer, Params, ParamsAsXML and
' ParamsAsDataSource all work on mpParams. Save rewrites the section's raw XML, and does so only
' for a separate config file. Create lets the class act as the section handler, returning a
' NameValueCollection.
Imports System.IO
Imports System.Xml
Imports System.Collections
Imports System.Data
Imports System.Configuration
Imports System.Collections.Specialized

Imports Esri.Dorvito.Common.Logging

''' -----------------------------------------------------------------------------
''' Class	: BaseAppConfig
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' Handles reading and processing a 'app config' section of an XML config file
''' Assumes that the section is a NameValueSectionHandler, which handles XML sections consisting 
''' of a flat list of name-value pairs.
''' </summary>
''' -----------------------------------------------------------------------------
Public MustInherit Class BaseAppConfig
    Implements IConfigurationSectionHandler
    ''' <summary>
    ''' Path given to OpenExeConfiguration; it must be set before Init, because an empty value makes
    ''' Init read the application's own configuration and makes Save write nothing.
    ''' </summary>
    Protected msConfigFile As String
    ''' <summary>
    ''' Stays Nothing until Init assigns it, so every accessor that goes through it throws
    ''' NullReferenceException if called before Init.
    ''' </summary>
    Protected mpParams As ConfigParameters
    ''' <summary>
    ''' Assigned only when Init reads a section for the first time; Save uses it to find the section
    ''' to rewrite.
    ''' </summary>
    Protected msSectionName As String
    ''' <summary>
    ''' Shared by all instances and subclasses, mapping a section name to its ConfigParameters so
    ''' each section is read once per process; Init first stores the name itself as the value and
    ''' replaces it with the parameters at the end.
    ''' </summary>
    Protected Shared mhtSections As New Hashtable


    ''' <summary>
    ''' Both strings start empty so the Length checks in Init and Save never meet Nothing.
    ''' </summary>
    Protected Sub New()
        msConfigFile = ""
        msSectionName = ""
    End Sub

    Public Overridable Function HasParameter(ByVal sParamName As String) As Boolean
        Return mpParams.HasParameter(sParamName)
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Set or get the config file this class reads its section from
    ''' </summary>
    ''' <value>The path of the config file, or an empty string for the application's own</value>
    ''' -----------------------------------------------------------------------------
    Public Property ConfigFile() As String
        Get
            Return msConfigFile
        End Get
        Set(ByVal Value As String)
            msConfigFile = Value
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Gets or sets the value of a parameter
    ''' </summary>
    ''' <param name="sParameterName">String, the parameter's name</param>
    ''' <value>The parameter's value</value>
    ''' -----------------------------------------------------------------------------
    Default Public Property ParamValue(ByVal sParameterName As String) As String
        Get
            Return mpParams(sParameterName)
        End Get
        Set(ByVal Value As String)
            mpParams.WriteString(sParameterName) = Value
        End Set
    End Property   'Item

    Public Overridable Function ParamsAsDataSource() As DataTable
        Return mpParams.DataSource
    End Function   ' ParamsAsDataSource

    Public Overridable Function ParamsAsXML() As String
        Return mpParams.WriteToXML(True)
    End Function

    Public Overridable Function Params() As ConfigParameters
        Return mpParams
    End Function

    Public Overridable Sub Save()
        Dim sXml As String
        Dim config As System.Configuration.Configuration
        Dim configsection As ConfigurationSection
        Dim configSectionSection As SectionInformation

        ' Serialized before the Try, so a failure inside WriteToXML reaches the caller instead of
        ' being logged.
        sXml = mpParams.WriteToXML(False)
        Try
            ' With no separate config file this does nothing; the application's own configuration
            ' is never written.
            If msConfigFile.Length > 0 Then
                config = System.Configuration.ConfigurationManager.OpenExeConfiguration(msConfigFile)
                configsection = config.GetSection(msSectionName)
                configSectionSection = configsection.SectionInformation
                configSectionSection.SetRawXml(sXml)
                ' Any failure on the way, for example GetSection returning Nothing for an unknown
                ' name so that SectionInformation throws, is logged below and not rethrown.
                config.Save(ConfigurationSaveMode.Full)
            End If
        Catch ex As Exception
            Dim strMsg As String = "Exception saving the configuration information for '" & msSectionName & "'."
            LogException("BaseAppConfig, Init " & strMsg, ex)

        End Try

    End Sub

    Protected Overridable Sub Init(ByVal sSectionName As String)
        If sSectionName Is Nothing Then
            Throw (New ArgumentNullException("The section name cannot be null. Check your config class's constructor!"))
        End If
        ' A cache hit reuses the parameters an earlier Init stored; TryCast gives Nothing if the
        ' entry still holds the placeholder name string.
        If mhtSections.Contains(sSectionName) Then
            mpParams = TryCast(mhtSections(sSectionName), ConfigParameters)
        Else
            ' The name is a placeholder value until the assignment after the Try replaces it with
            ' the parsed parameters.
            mhtSections.Add(sSectionName, sSectionName)
            msSectionName = sSectionName
            Try
                If msConfigFile.Length > 0 Then
                    Dim config As System.Configuration.Configuration
                    Dim configsection As ConfigurationSection
                    Dim configSectionSection As SectionInformation

                    config = System.Configuration.ConfigurationManager.OpenExeConfiguration(msConfigFile)
                    configsection = config.GetSection(sSectionName)
                    configSectionSection = configsection.SectionInformation
                    mpParams = ConfigParameters.ReadFromXMLString(sSectionName, configSectionSection.GetRawXml())
                Else
                    Dim nvc As NameValueCollection
                    ' A missing section yields Nothing, which is passed on to the ConfigParameters
                    ' constructor; a handler returning another type makes CType throw, which the
                    ' Catch below handles.
                    nvc = CType(System.Configuration.ConfigurationManager.GetSection(sSectionName), NameValueCollection)
                    mpParams = New ConfigParameters(sSectionName, nvc)
                    nvc = Nothing
                End If
            Catch ex As Exception
                Dim strMsg As String = "Exception initializing the configuration information for '" & sSectionName & "'."
                LogException("BaseAppConfig, Init " & strMsg, ex)
                ' On failure the section falls back to an empty parameter set so later accessors
                ' still have an object; parameters already assigned to this instance are kept.
                If mpParams Is Nothing Then
                    mpParams = New ConfigParameters(sSectionName)
                End If
            End Try
            ' Caches whatever was obtained, including the empty fallback, so a failed read is not
            ' retried for that name.
            mhtSections(sSectionName) = mpParams
        End If

    End Sub   ' Init

    '------------------------------------------------------------------------------
    ' Create the section handler. Returns a NameValueCollection
    ' of the settings.
    '------------------------------------------------------------------------------
    Public Function Create(ByVal parent As Object, ByVal configContext As Object, ByVal section As System.Xml.XmlNode) As Object Implements IConfigurationSectionHandler.Create
        ' Delegates parsing of the section node to the framework's NameValueSectionHandler; the
        ' Catch only rethrows, so exceptions reach the configuration system unchanged.
        Try
            Dim rv As IConfigurationSectionHandler = New NameValueSectionHandler
            Return CType(rv.Create(parent, configContext, section), NameValueCollection)
        Catch ex As Exception
            Throw
        End Try

    End Function   ' Create

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Log to the debugging logger
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Protected Overridable Sub Log(ByVal sMsg As String)

        NewLogger.DefaultLogger.Log(sMsg)

    End Sub   ' Log

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Log to the debugging logger
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)

    End Sub '   ' LogException

End Class
