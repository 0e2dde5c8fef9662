' Builds the folder paths where the task assistant keeps its data and styles: for the current
' user, for all users and for older installs whose data may still be present. It also offers a
' registry-backed check of whether the ArcMap extension is enabled. Every path starts from a
' Windows special folder and appends fixed relative parts, and nothing is cached, so each read
' recomputes the string. The previous-install properties return new collections in the order
' listed in sPreviousTAMUserLocations, newest first.
#Region "Imports Statement"

Option Strict On

Imports System.Collections.Specialized
Imports Esri.Dorvito.Common.IO

#End Region

Public Class TAMCommon

#Region "Constants"
    Private Const sDefaultInstallLocation As String = "C:\Program Files\Esri\Task Assistant Manager"
    Public Const sData As String = "Data"

    Private Const sDataResources As String = "Data\Resources"
    Private Const sDataTransform As String = "Data\Resources\xslt"

    Public Const sDataStyles As String = "Data\Resources\Styles"
    Public Const sDataXml As String = "Data\Resources\Xml"
    Public Const sDefaultInstallDataLocation As String = "C:\Program Files\Esri\Task Assistant Manager\Data"
    Public Const sDefaultInstallStyleLocation As String = "C:\Program Files\Esri\Task Assistant Manager\Data\Resources\Styles"
    ''' <summary>
    ''' Relative folder appended to both application-data roots; changing it moves every
    ''' current-user and all-users path together.
    ''' </summary>
    Private Const sDefaultUserLocation As String = "ESRI\TAM10.7"
    ''' <summary>
    ''' Semicolon-separated list that the PreviousTAMs properties split; each entry becomes one
    ''' path, so adding an entry here adds one path to every such collection.
    ''' </summary>
    Private Const sPreviousTAMUserLocations As String = "ESRI\TAM10.6;ESRI\TAM10.5;ESRI\TAM10.4;ESRI\TAM10.3;ESRI\TAM10.2;ESRI\TAM10.1;ESRI\TAM10.0;ESRI\TAM"
#End Region

#Region "Public Shared Properties"
    Public Shared ReadOnly Property CurrentUserTAMPath() As String
        Get
            ' EnsureHasTrailingSeparator keeps the join from merging folder names, so a root X
            ' becomes X\ESRI\TAM10.7 rather than XESRI\TAM10.7.
            Return FileName.EnsureHasTrailingSeparator(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)) & sDefaultUserLocation
        End Get
    End Property

    Public Shared ReadOnly Property CurrentUserDataPath() As String
        Get
            Return CurrentUserTAMPath & "\Data"
        End Get
    End Property

    Public Shared ReadOnly Property CurrentUserStylePath() As String
        Get
            ' Joins with the Data\Resources\Styles constant, giving for example
            ' X\ESRI\TAM10.7\Data\Resources\Styles.
            Return CurrentUserTAMPath & "\" & sDataStyles
        End Get
    End Property

    Public Shared ReadOnly Property CurrentUserXmlPath() As String
        Get
            Return CurrentUserTAMPath & "\" & sDataXml
        End Get
    End Property

    Public Shared ReadOnly Property AllUsersTAMPath() As String
        Get
            Return FileName.EnsureHasTrailingSeparator(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)) & sDefaultUserLocation
        End Get
    End Property

    Public Shared ReadOnly Property AllUsersDataPath() As String
        Get
            Return AllUsersTAMPath & "\Data"
        End Get
    End Property

    Public Shared ReadOnly Property PreviousTAMs_CurrentUserDataPath() As StringCollection
        Get
            Dim colDataPaths As New System.Collections.Specialized.StringCollection()
            Dim sBasePath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            sBasePath = FileName.EnsureHasTrailingSeparator(sBasePath)
            Dim asLocations As String() = sPreviousTAMUserLocations.Split(";"c)
            For Each sLocation As String In asLocations
                ' With eight entries the collection holds eight paths, the first being
                ' X\ESRI\TAM10.6\Data and the last X\ESRI\TAM\Data; whether the folders exist is
                ' not checked.
                colDataPaths.Add(sBasePath + sLocation + "\Data")
            Next
            Return colDataPaths
        End Get
    End Property

    Public Shared ReadOnly Property PreviousTAMs_AllUsersDataPath() As StringCollection
        Get
            Dim colDataPaths As New System.Collections.Specialized.StringCollection()
            Dim sBasePath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            sBasePath = FileName.EnsureHasTrailingSeparator(sBasePath)
            Dim asLocations As String() = sPreviousTAMUserLocations.Split(";"c)
            For Each sLocation As String In asLocations
                colDataPaths.Add(sBasePath + sLocation + "\Data")
            Next
            Return colDataPaths
        End Get
    End Property

    Public Shared ReadOnly Property PreviousTAMs_CurrentUserStylePath() As StringCollection
        Get
            Dim colStylePaths As New System.Collections.Specialized.StringCollection()
            Dim sBasePath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            sBasePath = FileName.EnsureHasTrailingSeparator(sBasePath)
            Dim asLocations As String() = sPreviousTAMUserLocations.Split(";"c)
            For Each sLocation As String In asLocations
                ' Same eight locations as the data paths, each with Data\Resources\Styles appended
                ' instead of Data.
                colStylePaths.Add(sBasePath + sLocation + "\Data\Resources\Styles")
            Next
            Return colStylePaths
        End Get
    End Property

    Public Shared ReadOnly Property IsExtensionEnabledUsingReg() As Boolean
        Get
            Dim bEnabled As Boolean = False
            ' Any failure creating the helper or reading the registry leaves bEnabled False, so an
            ' unreadable registry reads as a disabled extension.
            Try
                Dim tamRegHelper As New TAMRegistryHelper()
                bEnabled = tamRegHelper.IsExtensionEnabled()
            Catch ex As Exception

            End Try
            Return bEnabled
        End Get
    End Property
#End Region


End Class
