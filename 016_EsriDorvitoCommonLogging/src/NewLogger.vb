#Region "Documentor Info - Summary Comments, Standards, and Current Bugs "
'Summary Comments
'----------------
'The entry point for logging used by all of ArcPublisher logging. By default the dlls go through
'the logger returned by this class, which is a message queue logger.
'
'The DorvitoLogger.vb interface defines the following methods:
'
'Log(string) - this will log the string
'
'Logxception(exception) - this will log the exception
'
'Log(string, LogCategory) - this will log the string with category, the categorys help filtering the logs
'
'Log(string, LogCategory,Logseverity) - this will log the string with category, as above plus the severity of the line
'
'GetCategoryString(logCategory)- you can get the string for the category with this function
'
'GetSeveritystring(logSeverity) - you can get the string for the severity with this function
'
#End Region 'Summary Comments, Standards, and Current Bugs

Public Class NewLogger
    ''' <summary>
    ''' The shared field is created once, when NewLogger is first used, and that is when the queue
    ''' connection is made. All callers share this instance and its UseDefaultLabel setting.
    ''' </summary>
    Public Shared DefaultLogger As BaseLogger = GetDefaultLogger()
    
    Public Sub New()
        ''''PURPOSE: THIS CLASS IS REPLACINT LOGGER. Logger is
        ''''RESPONSIBLE FOR LOGGING TO SOME STORE - File,
        ''''message queue, debug output, database. Logger will
        ''''know where its store should be logging to.
    End Sub

    Public shared Function GetDefaultLogger() As BaseLogger

        ' Each call connects a new MSMQLogger to the default queue, separate from the shared
        ' DefaultLogger instance.
        Return New MSMQLogger
    End Function

    Public shared Function GetMessageQueueLogger() As BaseLogger

        ' This behaves like GetDefaultLogger: it returns a new logger on the default queue each
        ' time.
        Return New MSMQLogger
    End Function
End Class
