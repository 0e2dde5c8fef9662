' Holds the StepDesigner application settings on top of BaseAppConfig, reading and writing named
' parameters through the inherited mpParams store. A shared Instance is created when the type is
' first used. Its constructor points ConfigFile at a path under the installation folder reported
' by the registry helper. When that path is empty or the lookup throws, the base class default is
' kept, and only then is Init called with the StepDesigner section.
Imports Esri.Dorvito

'*****************************************************************************************************************************
'*****************************************************************************************************************************

Public Class StepDesignConfig : Inherits Common.Config.BaseAppConfig

    Public Const ApplicationName As String = "StepDesigner"
    Public Shared ReadOnly ConfigSection As String = "StepDesigner"
    Public Shared ReadOnly DefaultConfigFileName As String = "DefaultArcGISConfig.xml"
    ''' <summary>
    ''' Default that LoadConfigFileOnStartup writes when the parameter has never been set.
    ''' </summary>
    Public Shared ReadOnly bLoadConfigFileOnStartup As Boolean = True

    ''' <summary>
    ''' Created once during type initialisation; the field is not ReadOnly, so callers can replace
    ''' it.
    ''' </summary>
    Public Shared Instance As New StepDesignConfig()

    Public Sub New()
        Dim oTAMReg As TAMRegistryHelper = Nothing
        Try
            oTAMReg = New TAMRegistryHelper()
            Dim sInstallPath As String = oTAMReg.GetInstallPath()
            If sInstallPath.Length > 0 Then
                Me.ConfigFile = sInstallPath & "\\Data\\resources\\Config\\TaskAssistantManager.dll" ' Replaced old config file name "Config.xml" with new name - TaskAssistantManager.dll
            End If
        Catch ex As Exception
            ' Do nothing, use default
        Finally
            If oTAMReg IsNot Nothing Then
                oTAMReg = Nothing
            End If
        End Try
        ' Init comes after the ConfigFile assignment, so whichever path was chosen is in place
        ' when the section is initialised.
        Me.Init(StepDesignConfig.ConfigSection)
    End Sub


    ''' <summary>
    ''' DefaultConfigFile is the ArcGIS configuration file name.
    ''' </summary>
    Public Property DefaultConfigFile() As String
        Get
            Return mpParams.ReadString("DefaultConfigFile")
        End Get
        Set(ByVal value As String)
            mpParams.WriteString("DefaultConfigFile") = value
        End Set
    End Property

    Public Property LoadConfigFileOnStartup() As Boolean
        Get
            ' Reading has a side effect: a missing parameter is first written with the default
            ' True, so later HasParameter calls report it as present.
            If mpParams.HasParameter("LoadConfigFileOnStartup") = False Then
                mpParams.WriteBoolean("LoadConfigFileOnStartup") = bLoadConfigFileOnStartup
            End If
            Return (mpParams.ReadBoolean("LoadConfigFileOnStartup"))
        End Get
        Set(ByVal value As Boolean)
            mpParams.WriteBoolean("LoadConfigFileOnStartup") = value
        End Set
    End Property


    ''' <summary>
    ''' Represents the AutoSaveEdits parameter. 
    ''' </summary>
    ''' <remarks>
    ''' Default value if parameter is missing is false.
    ''' </remarks>
    Public Property AutoSaveEdits() As Boolean
        Get
            ' Read as text so that a missing parameter, seen as an empty string, gives False.
            ' Otherwise CBool accepts forms such as "True", "false" or "0" and throws
            ' InvalidCastException on other text.
            Dim sValue As String = mpParams.ReadString("AutoSaveEdits")
            If sValue.Length = 0 Then
                Return False
            Else
                Return CBool(sValue)
            End If
        End Get
        Set(ByVal value As Boolean)
            mpParams.WriteBoolean("AutoSaveEdits") = value
        End Set
    End Property

    ''' <summary>
    ''' Returns true if the config file has the AutoSaveEdits parameter.
    ''' </summary>
    Public ReadOnly Property HasAutoSaveEditsParameter() As Boolean
        Get
            ' Lets callers tell a stored False apart from a missing parameter, which AutoSaveEdits
            ' alone cannot do.
            Return mpParams.HasParameter("AutoSaveEdits")
        End Get
    End Property

End Class

'*****************************************************************************************************************************
'*****************************************************************************************************************************
