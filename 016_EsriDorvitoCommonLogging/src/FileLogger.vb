Imports Esri.Dorvito.Common.Exception

#Region "Documentor Info - Summary Comments, Standards, and Current Bugs "
'Summary Comments
'----------------
'A file logger 
'
'Configuration:
'--------------
'
'Bugs:
'-----
'
'Naming Standard Deviations (if any and why):
'--------------------------------------------
'See namespace comments 
'
#End Region 'Summary Comments, Standards, and Current Bugs

''' <summary>
''' A file logger
''' </summary>
Public Class FileLogger
    Inherits BaseLogger

#Region "Constants"
    Private Const c_DEAULT_LOG_EXTENSION As String = "log"
    ''' <summary>
    ''' The default file name is "log.log".
    ''' </summary>
    Private Const c_DEFAULT_FILE_NAME As String = "log" & "." & c_DEAULT_LOG_EXTENSION
#End Region


#Region "Variables"
    Private m_LogFile As String = ""
    Private m_Log As System.IO.StreamWriter
    Private m_LogDateTime As Boolean = False
    Private m_InLogException As Boolean = False
#End Region 'Variables

#Region "Properties"
    ''' <summary>Get Log File</summary>
    ''' <value></value>
    Public ReadOnly Property LogFile() As String
        Get
            Return m_LogFile
        End Get
    End Property
#End Region 'Properties

#Region "Methods"
    ''' <summary>Constructor</summary>
    ''' <param name="LogDateTime"></param>
    Public Sub New(Optional ByVal LogDateTime As Boolean = False)
        ' With no name given, the file is created in the temp folder as "log.log". If creation
        ' fails, m_Log stays Nothing and every later Log call writes nothing.
        CreateLogFile()
        m_LogDateTime = LogDateTime
    End Sub


    ''' <summary>Constructor</summary>
    ''' <param name="FileName"></param>
    ''' <param name="LogDateTime">Append each log entry with date time information</param>
    Public Sub New(ByVal FileName As String, Optional ByVal LogDateTime As Boolean = False)
        CreateLogFile(FileName)
        m_LogDateTime = LogDateTime
    End Sub

    ''' <summary>Cleanup log system on object terminate.</summary>
    Public Sub Close()
        ' Close can be called more than once. After it, Log returns without writing because
        ' m_Log is Nothing.
        If m_Log IsNot Nothing Then
            m_Log.Close()
            m_Log = Nothing
        End If
    End Sub


    ''' <summary>Write information to logging output.</summary>
    ''' <param name="sMsg"></param>
    Public Overrides Sub Log(ByVal sMsg As String)
        If UseDefaultLabel Then
            Log(DefaultLabel(), sMsg)
        Else
            Log("", sMsg)
        End If
    End Sub


    ''' <summary>Write Information to logging output.</summary>
    ''' <param name="sLabel"></param>
    ''' <param name="sMsg"></param>
    Public Overrides Sub Log(ByVal sLabel As String, ByVal sMsg As String)
        ' A Nothing or empty message writes nothing, not even the label or timestamp.
        If sMsg Is Nothing OrElse sMsg.Length = 0 Then Return
        ' There is no open file when creation failed or Close was called, and the entry is
        ' dropped silently.
        If m_Log Is Nothing Then Return

        Try
            Dim sLogEntry = ""
            If sLabel.Length > 0 Then
                sLogEntry = sLabel & ": " & sMsg
            Else
                sLogEntry = sMsg
            End If

            If m_LogDateTime Then
                ' The timestamp goes at the end, giving "label: message: time", formatted by
                ' the current culture.
                sLogEntry = sLogEntry & ": " & Now
            End If

            ' The StreamWriter from AppendText or CreateText is set to flush automatically, so
            ' each entry reaches the file as it is written.
            m_Log.WriteLine(sLogEntry)
        Catch ex As System.Exception
            ' MyBase.LogException still dispatches to this class's Log overrides, so the error
            ' report is written to the same file.
            If Not m_InLogException Then
                m_InLogException = True
                Try
                    MyBase.LogException("Exception sending to file '" & m_LogFile & "'", ex)
                Finally
                    m_InLogException = False
                End Try
            End If
        End Try
    End Sub


    ''' <summary>log exception using default label</summary>
    ''' <param name="ex">exception to log</param>
    Public Overrides Sub LogException(ByVal ex As System.Exception)
        If UseDefaultLabel Then
            LogException(DefaultLabel(), ex)
        Else
            LogException("", ex)
        End If
    End Sub


    ''' <summary>Log exception and message using the given label</summary>
    ''' <param name="sMsg">optionally empty message</param>
    ''' <param name="ex">exception to log</param>
    Public Overrides Sub LogException(ByVal sMsg As String, ByVal ex As System.Exception)
        'Get the exception message and trace
        Dim sMsgEx As String = New Esri.Dorvito.Common.Exception.ExceptionWrapper(ex).ToString
        ' A Nothing or empty message logs only the exception text; otherwise the message comes
        ' first, followed by ", ".
        If sMsg IsNot Nothing AndAlso sMsg.Length > 0 Then
            Log(sMsg & ", " & sMsgEx)
        Else
            Log(sMsgEx)
        End If
    End Sub


#End Region 'Methods

#Region "Helper Methods"
    ''' <summary>Create the file that will be used for logging.</summary>
    ''' <param name="FilePathAndName"></param>
    ''' <remarks></remarks>
    Private Sub CreateLogFile(Optional ByVal FilePathAndName As String = "")
        Try
            Dim sPath As String = ""

            ' The folder part of the given name is used when there is one; otherwise the temp
            ' folder is used.
            If IO.FileName.HasPath(FilePathAndName) Then
                sPath = IO.FileName.GetPathFromFile(FilePathAndName, True)
            Else
                sPath = IO.FileName.GetTempPath
            End If
            ' The directory must exist before the file is opened. CreateDirectory also creates
            ' any missing parent folders.
            If Not System.IO.Directory.Exists(sPath) Then
                System.IO.Directory.CreateDirectory(sPath)
            End If

            Dim fileName = IO.FileName.GetFileNameFromPath(FilePathAndName)
            If fileName = String.Empty Then fileName = c_DEFAULT_FILE_NAME
            ' "trace" becomes "trace.log", while "trace.txt" keeps its own extension.
            If Not System.IO.Path.HasExtension(fileName) Then fileName = fileName & "." & c_DEAULT_LOG_EXTENSION
            m_LogFile = System.IO.Path.Combine(sPath, fileName)

            ' An existing file is appended to and never truncated, so entries from earlier
            ' runs are kept.
            If System.IO.File.Exists(m_LogFile) Then
                m_Log = System.IO.File.AppendText(m_LogFile)
            Else
                m_Log = System.IO.File.CreateText(m_LogFile)
            End If
            m_Log.AutoFlush = True
        Catch ex As System.Exception
            ' Errors are swallowed, so the constructor does not throw from here, and m_Log may
            ' remain Nothing.
            MyBase.LogException(ex)
        End Try
    End Sub

#End Region 'Helper Methods


End Class 'class FileLogger
