' Keeps the Task Assistant form settings in the "TaskAssistantForm" section of a configuration
' read through BaseAppConfig and exposes each one as a typed property. The shared Instance is
' built once; its constructor points ConfigFile under the install folder when the registry gives a
' path and then calls Init. Boolean getters treat an empty stored string as unset and return the
' matching Default constant; otherwise they convert the text with CBool. Each trace setting stores
' a connection string or file path, and an empty value means that kind of tracing is off.
Imports Esri.Dorvito.Common.Config

''' <summary>
''' Enapsulates Task Assistant Form configuration control.
''' </summary>
''' <remarks></remarks>
Public Class TAFormConfig
    Inherits BaseAppConfig
    ''' <summary>
    ''' Returned by the Boolean getters when the stored value is empty.
    ''' </summary>
    Public Const DefaultShowDesigner As Boolean = True
    Public Const DefaultShowHistory As Boolean = True
    Public Const DefaultShowHelp As Boolean = True
    Public Const DefaultAutoCloseWorkflows As Boolean = True
    Public Const DefaultExecuteSteps As Boolean = True
    Public Const DefaultShowTooltips As Boolean = False
Public Const DefaultTraceToDB As Boolean = False
Public Const DefaultTraceToXML As Boolean = False
    Public Const DefaultTraceToText As Boolean = False
    Public Const DefaultShowInitProgressDlg As Boolean = True
    ''' <summary>
    ''' Used by DefaultTabOnOpen when no tab has been stored.
    ''' </summary>
    Public Const DefaultTab As String = "Help"
    Public Const DefaultDesignerTab As String = "Designer"
    Public Shared ReadOnly ConfigSection As String = "TaskAssistantForm"

    ''' <summary>
    ''' Created when the type is first used, so the constructor, with its registry lookup and Init,
    ''' runs once per process.
    ''' </summary>
    Public Shared Instance As TAFormConfig = New TAFormConfig()

    Sub New()
        Dim sInstallPath As String = ""

        ' A failed registry lookup is swallowed, and an empty install path leaves ConfigFile as
        ' BaseAppConfig set it.
        Try
            sInstallPath = New TAMRegistryHelper().GetInstallPath
            If sInstallPath.Length > 0 Then
                ConfigFile = sInstallPath + "\\Data\\resources\\Config\\TaskAssistantManager.dll"
            End If
        Catch ex As Exception
        End Try

        ' Called after ConfigFile is assigned so that the section is read from that file.
        Init(ConfigSection)
End Sub

''' <summary>
''' Returns true if designer step types are shown
''' </summary>
''' <value></value>
''' <returns></returns>
''' <remarks></remarks>
Public Property ShowDesigner() As Boolean
Get
            ' CBool accepts "True"/"False" in any case or numeric text, so "0" gives False; any
            ' other text throws InvalidCastException out of the getter.
            Dim sShow As String = mpParams.ReadString("ShowDesigner")
            If sShow.Length = 0 Then
                Return DefaultShowDesigner
            Else
                Return CBool(sShow)
            End If
        End Get
Set(ByVal value As Boolean)
            ' Writes through WriteBoolean, so the next read gets back a value that CBool can
            ' parse.
            mpParams.WriteBoolean("ShowDesigner") = value
        End Set

End Property

''' <summary>
''' Returns true if  History is shown
''' </summary>
''' <value></value>
''' <returns></returns>
''' <remarks></remarks>
Public Property ShowHistory() As Boolean
Get
            Dim sShow As String = mpParams.ReadString("ShowHistory")
            If sShow.Length = 0 Then
                Return DefaultShowHistory
            Else
                Return CBool(sShow)
            End If
        End Get
Set(ByVal value As Boolean)
            mpParams.WriteBoolean("ShowHistory") = value
        End Set

End Property

''' <summary>
''' Returns true if Help is shown
''' </summary>
''' <value></value>
''' <returns></returns>
''' <remarks></remarks>
Public Property ShowHelp() As Boolean
Get
            Dim sShow As String = mpParams.ReadString("ShowHelp")
            If sShow.Length = 0 Then
                Return DefaultShowHelp
            Else
                Return CBool(sShow)
            End If
        End Get
Set(ByVal value As Boolean)
            mpParams.WriteBoolean("ShowHelp") = value
        End Set

End Property

''' <summary>
''' Returns true if Execute is shown
''' </summary>
''' <value></value>
''' <returns></returns>
''' <remarks></remarks>
    Public Property ExecuteSteps() As Boolean
        Get
            Dim sShow As String = mpParams.ReadString("ExecuteSteps")
            If sShow.Length = 0 Then
                Return DefaultExecuteSteps
            Else
                Return CBool(sShow)
            End If
        End Get
        Set(ByVal value As Boolean)
            mpParams.WriteBoolean("ExecuteSteps") = value
        End Set
    End Property
    ''' <summary>
    ''' Returns tab to open initially. History or Help
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DefaultTabOnOpen() As String
        Get
            ' An unset value falls back to "Help"; any non-empty text is returned unchecked.
            Dim sTab As String = mpParams.ReadString("DefaultTabOnOpen")
            If sTab.Length = 0 Then
                Return DefaultTab
            Else
                Return sTab
            End If
        End Get
        Set(ByVal value As String)
            mpParams.WriteString("DefaultTabOnOpen") = value
        End Set
    End Property

    Public Property AutoCloseWorkflows() As Boolean
        Get
            Dim sShow As String = mpParams.ReadString("AutoCloseWorkflows")
            If sShow.Length = 0 Then
                Return DefaultAutoCloseWorkflows
            Else
                Return CBool(sShow)
            End If
        End Get
        Set(ByVal value As Boolean)
            mpParams.WriteBoolean("AutoCloseWorkflows") = value
        End Set

    End Property

    Public Property ShowTooltips() As Boolean
        Get
            Dim sShow As String = mpParams.ReadString("ShowTooltips")
            If sShow.Length = 0 Then
                Return DefaultShowTooltips
            Else
                Return CBool(sShow)
            End If
        End Get
        Set(ByVal value As Boolean)
            mpParams.WriteBoolean("ShowTooltips") = value
        End Set

    End Property

    Public Property ShowInitProgressDlg() As Boolean
        Get
            Dim sShow As String = mpParams.ReadString("ShowInitProgressDlg")
            If sShow.Length = 0 Then
                Return DefaultShowInitProgressDlg
            Else
                Return CBool(sShow)
            End If
        End Get
        Set(ByVal value As Boolean)
            mpParams.WriteBoolean("ShowInitProgressDlg") = value
        End Set
    End Property

    'The following entries are NOT Booleans. They are searchTypes.
    Public Property FirstLayerSearchOption() As String
        Get
            ' The search option properties have no default and return whatever string is stored.
            Return mpParams.ReadString("FirstLayerSearchOption")
        End Get
        Set(ByVal value As String)
            mpParams.WriteString("FirstLayerSearchOption") = value
        End Set
    End Property
    Public Property SecondLayerSearchOption() As String
        Get
            Return mpParams.ReadString("SecondLayerSearchOption")
        End Get
        Set(ByVal value As String)
            mpParams.WriteString("SecondLayerSearchOption") = value
        End Set
    End Property
Public Property LayerSearchResultsOption() As String
Get
            Return mpParams.ReadString("LayerSearchResultsOption")
        End Get
        Set(ByVal value As String)
            mpParams.WriteString("LayerSearchResultsOption") = value
        End Set
End Property
    ''' <summary>
    ''' The TraceToDB key holds the connection string itself, so any non-empty value turns database
    ''' tracing on, and TraceDBConnection returns that same text.
    ''' </summary>
    Public ReadOnly Property TraceToDB() As Boolean
        Get
            If mpParams.ReadString("TraceToDB").Length = 0 Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    Public ReadOnly Property TraceDBConnection() As String
        Get
            Return mpParams.ReadString("TraceToDB")
        End Get
    End Property
Public ReadOnly Property TraceToXml() As Boolean
Get
' Same rule for XML: a non-empty TraceToXML value is both the switch and the file path that
' TraceXmlFile returns.
If mpParams.ReadString("TraceToXML").Length = 0 Then
	Return False
Else
	Return True
End If
End Get
End Property
Public ReadOnly Property TraceXmlFile() As String
Get
            Return mpParams.ReadString("TraceToXML")
        End Get

    End Property
    Public ReadOnly Property TraceToText() As Boolean
        Get
            ' Text tracing is on whenever TraceToText holds a path, and that path is what
            ' TraceTextFile returns.
            If mpParams.ReadString("TraceToText").Length = 0 Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    Public ReadOnly Property TraceTextFile() As String
        Get
            Return mpParams.ReadString("TraceToText")
        End Get
    End Property

End Class
