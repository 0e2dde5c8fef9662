#Region "Documentor Info - Summary Comments, Standards, and Current Bugs "
'Summary Comments
'----------------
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

#Region "Types"

#Region "LogSeverity"

''' <summary>
''' Values are numbered from 0 in declaration order, so Unspecified (0) is the value of an
''' uninitialised field.
''' </summary>
Public Enum LogSeverity
    Unspecified
    Information
    Warning
    [Error]
End Enum

#End Region 'LogSeverity

#Region "Severity"

''' <summary>
''' This has the same members and numbers as LogSeverity but is a separate type, so converting
''' between them needs a cast.
''' </summary>
Public Enum Severity
    Unspecified
    Information
    Warning
    [Error]
End Enum

#End Region 'Severity

#Region "LogCategory"

''' <summary>
''' LogDebug is 0 and is therefore the default category.
''' </summary>
Public Enum LogCategory
    LogDebug
    LogDataAccess
    LogGeneral
    LogProblem
    LogUI
End Enum

#End Region 'LogCategory
#End Region 'Types
