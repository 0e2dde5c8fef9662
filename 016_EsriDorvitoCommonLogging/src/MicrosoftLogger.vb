Imports Esri.Dorvito.Common.Exception

#Region "Documentor Info - Summary Comments, Standards, and Current Bugs "
'Summary Comments
'----------------
'A Default Logger. This logger will only log to the application log of My.Application.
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
''' A Default application details Logger which will log to the application log. This logger
''' works does not log to database and hence does not need to connect to the database.
''' See Logger class comments for usage details.
''' </summary>
''' <remarks></remarks>
Public Class MicrosoftLogger
    Inherits BaseLogger


#Region "Methods"
    ''' <summary>
    ''' Sub <b>Log</b> logs a string message under the label: "sLabel"
    ''' </summary>
    ''' <param name="sLabel">Label Name</param>
    ''' <param name="sMsg">Message to be logged</param>
    ''' <remarks></remarks>
    Public Shared Shadows Sub Log(ByVal sLabel As String, ByVal sMsg As String)
        ' These methods are Shared Shadows, not overrides. A call through a BaseLogger
        ' reference runs BaseLogger.Log, which writes nothing, so only calls made through
        ' MicrosoftLogger reach the application log. AndAlso keeps a Nothing label from
        ' reaching Length.
        If (Not (sLabel Is Nothing)) AndAlso (sLabel.Length > 0) Then
            ' WriteEntry without a severity writes at Information level to the listeners
            ' configured for My.Application.Log.
            My.Application.Log.WriteEntry(sLabel & ": " & sMsg)
        Else
            My.Application.Log.WriteEntry(sMsg)
        End If
    End Sub 'Log - Public Shared Shadows Sub 

    ''' <summary>
    ''' This is the default logger, there is only one way to write it.
    ''' </summary>
    ''' <param name="sMsg"></param>
    ''' <remarks></remarks>
    Public Shared Shadows Sub Log(ByVal sMsg As String)
        ' The empty label means the message is written alone, without a prefix.
        Log("", sMsg)
    End Sub 'Log - Public Shared Shadows Sub 
#End Region 'Methods

End Class 'End class MicrosoftLogger
