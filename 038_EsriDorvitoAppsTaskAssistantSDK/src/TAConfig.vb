Imports Esri.Dorvito.Common.Config
Imports Esri.Dorvito.Common.IO

''' <summary>
''' Settings for the "TaskAssistant" section; each flag falls back to its Default constant until a
''' value is written.
''' </summary>
Public Class TAConfig
    Inherits BaseAppConfig

    '************************************************************************************
    '-- Application Name for this configuration instance
    '************************************************************************************
    Public Const ApplicationName As String = "TaskAssistant"

    '************************************************************************************
    '-- Default values for the TaskAssistantControl methods
    '************************************************************************************
    Public Const DefaultExecuteOnlyMode As Boolean = True
    ''' <summary>
    ''' These defaults are returned only while the parameter is absent; the getters never write them
    ''' back.
    ''' </summary>
    Public Const DefaultRestrictOpenClose As Boolean = False
    Public Const DefaultShowCheckBoxes As Boolean = False
    Public Const DefaultAutoCheckOnSelect As Boolean = False
    Public Const DefaultAutoTranslateWorkflows As Boolean = True
    Public Shared ReadOnly DefaultTransformFileName As String = "old_xml_to_new2.xslt"

    '************************************************************************************
    '-- Name of the configuration file section that contains the STD values for the
    '-- TaskAssistantControl and TaskAssistantManager components
    '************************************************************************************
    Public Shared ReadOnly ConfigSection As String = "TaskAssistant"

    '************************************************************************************
    '-- Default instance of the configuration class
    '************************************************************************************
    Public Shared Instance As New TAConfig

    '************************************************************************************
    '-- This configuration class defines the following Parameters:
    '--
    '-- UserDataPath           The folder path where the data files can be located
    '-- AutoLoadWorkflows      Boolean value (true/false)
    '-- ExecuteOnlyMode        Boolean value (true/false) default is TRUE
    '-- ShowCheckBoxes         Boolean value (true/false) default is FALSE
    '-- AutoCheckOnSelect      Boolean value (true/false) default is FALSE
    '-- RestrictGUIOpenClose   Boolean value (true/false) default is FALSE
    '-- AutoTranslateWorkflows Boolean value (true/false) default is TRUE
    '************************************************************************************
    Public Sub New()

        '-- Check the registry for the Install Path 
        Dim clsHelper As TAMRegistryHelper = Nothing

        ' Any failure reading the install path is swallowed and ConfigFile keeps its base value;
        ' Init below runs in every case.
        Try

            clsHelper = New TAMRegistryHelper
            ' An empty install path leaves ConfigFile unchanged.
            Dim sPath As String = clsHelper.GetInstallPath()

            '-- Make sure that we have a valid path
            If (sPath.Length > 0) Then
                '-- Assume the location of the TaskAssistantManager.dll on disk by default
                MyBase.ConfigFile = (sPath & "\\Data\\resources\\Config\\TaskAssistantManager.dll")
            End If

        Catch ex As Exception
        Finally

            If (clsHelper IsNot Nothing) Then clsHelper = Nothing

        End Try

        '-- Set the Section Name to the application name const
        MyBase.Init(ConfigSection)

    End Sub


    '************************************************************************************
    '*** Required Parameters (MUST BE SET BEFORE INITIALIZING THIS CLASS OBJECT STATE ***
    '************************************************************************************
    Public Property InstallDataPath() As String
        Get
            '-- Look for the UserDataPath parameter and value
            If (mpParams.HasParameter("UserDataPath") = False) Then
                '-- Initialize to C:<InstallDrive>\Program Files\ESRI\Task Assistant Manager\Data
                '-- This is the default/asumed install location
                Return ("C:\Program Files\Esri\Task Assistant Manager\Data\")
            End If

            '-- Read the path value from the config parameters...make sure there is a trailing backslash
            Dim sPath As String = mpParams.ReadString("UserDataPath")
            ' A configured folder that no longer exists is replaced and stored back. The install
            ' path "C:\App" becomes "C:\App\Data"; with no install path the current directory is
            ' used.
            If (System.IO.Directory.Exists(sPath) = False) Then
                '-- Check if the TaskAssistantManager is installed then set the install path to value in registry!!!
                '-- Could not be installed, so its client bootstrapping that allows sub-folders under \bin\win32
                Dim clsHelper As New TAMRegistryHelper
                sPath = clsHelper.GetInstallPath()
                If (sPath.Length > 0) Then
                    sPath = (FileName.EnsureHasTrailingSeparator(sPath) & "Data")
                End If

                ' Depends on the process working directory at the moment this getter first runs.
                If (sPath.Length = 0) Then
                    '-- This "might" be running local so we use the .\ data dir
                    sPath = System.IO.Directory.GetCurrentDirectory()
                End If

                '-- Try to read the data output path on the local path next!
                mpParams.WriteString("UserDataPath") = sPath
            End If

            '-- Force each to end with a trailing backslash
            Return (FileName.EnsureHasTrailingSeparator(sPath))
        End Get
        Set(ByVal value As String)
            ' Stored as given; the existence check and trailing separator are applied only when
            ' reading.
            mpParams.WriteString("UserDataPath") = value
        End Set
    End Property

    '************************************************************************************
    '-- Default Transform File is the old_xml_to_new2.xslt file in the Resources\xslt data folder
    '************************************************************************************
    Public ReadOnly Property DefaultTransformFile() As String
        Get
            ' Joined without a separator, so InstallDataPath must end with one: "C:\App\Data\"
            ' gives "C:\App\Data\Resources\xslt\old_xml_to_new2.xslt".
            Return (InstallDataPath & "Resources\xslt\" & DefaultTransformFileName)
        End Get
    End Property

    '************************************************************************************
    '*** Unique application specific parameters go here.
    '************************************************************************************
    Public Property AutoLoadWorkflows() As Boolean
        Get
            ' Unlike the other flags, there is no HasParameter check or default constant here; an
            ' absent value yields whatever ReadBoolean returns.
            Return (mpParams.ReadBoolean("AutoLoadWorkflows"))
        End Get
        Set(ByVal value As Boolean)
            mpParams.WriteBoolean("AutoLoadWorkflows") = value
        End Set
    End Property

    Public Property ExecuteOnlyMode() As Boolean
        Get
            ' The default is returned without being stored, so HasExecuteOnlyModeParam stays False
            ' until the setter runs.
            If (mpParams.HasParameter("ExecuteOnlyMode")) Then
                Return (mpParams.ReadBoolean("ExecuteOnlyMode"))
            End If

            '-- On the first run!
            Return (DefaultExecuteOnlyMode)
        End Get
        Set(ByVal value As Boolean)
            mpParams.WriteBoolean("ExecuteOnlyMode") = value
        End Set
    End Property
    ''' <summary>
    ''' Lets callers tell a stored value from the default, because the getter returns a Boolean
    ''' either way.
    ''' </summary>
    Public ReadOnly Property HasExecuteOnlyModeParam() As Boolean
        Get
            Return(mpParams.HasParameter("ExecuteOnlyMode"))
        End Get
    End Property

    Public Property ShowCheckBoxes() As Boolean
        Get
            If (mpParams.HasParameter("ShowCheckBoxes")) Then
                Return (mpParams.ReadBoolean("ShowCheckBoxes"))
            End If

            '-- On the first run!
            Return (DefaultShowCheckBoxes)
        End Get
        Set(ByVal value As Boolean)
            mpParams.WriteBoolean("ShowCheckBoxes") = value
        End Set
    End Property
    ''' <summary>
    ''' Same purpose as HasExecuteOnlyModeParam, for ShowCheckBoxes.
    ''' </summary>
    Public ReadOnly Property HasShowCheckBoxesParam() As Boolean
        Get
            Return(mpParams.HasParameter("ShowCheckBoxes"))
        End Get
    End Property

    Public Property AutoCheckOnSelect() As Boolean
        Get
            If (mpParams.HasParameter("AutoCheckOnSelect")) Then
                Return (mpParams.ReadBoolean("AutoCheckOnSelect"))
            End If

            '-- On the first run!
            Return (DefaultAutoCheckOnSelect)
        End Get
        Set(ByVal value As Boolean)
            mpParams.WriteBoolean("AutoCheckOnSelect") = value
        End Set
    End Property
    Public ReadOnly Property HasAutoCheckOnSelectParam() As Boolean
        Get
            Return(mpParams.HasParameter("AutoCheckOnSelect"))
        End Get
    End Property

    ''' <summary>
    ''' RestrictGUIOpenClose and AutoTranslateWorkflows have no Has...Param counterpart.
    ''' </summary>
    Public Property RestrictGUIOpenClose() As Boolean
        Get
            If (mpParams.HasParameter("RestrictGUIOpenClose")) Then
                Return (mpParams.ReadBoolean("RestrictGUIOpenClose"))
            End If

            '-- On the first run!
            Return (DefaultRestrictOpenClose)
        End Get
        Set(ByVal value As Boolean)
            mpParams.WriteBoolean("RestrictGUIOpenClose") = value
        End Set
    End Property

    Public Property AutoTranslateWorkflows() As Boolean
        Get
            If (mpParams.HasParameter("AutoTranslateWorkflows")) Then
                Return (mpParams.ReadBoolean("AutoTranslateWorkflows"))
            End If

            '-- On the first run!
            Return (DefaultAutoTranslateWorkflows)
        End Get
        Set(ByVal value As Boolean)
            mpParams.WriteBoolean("AutoTranslateWorkflows") = value
        End Set
    End Property


End Class
