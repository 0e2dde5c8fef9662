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


''' <summary>
''' The contract adds category and severity overloads. BaseLogger and the loggers derived from it
''' here do not implement it, so they cannot be passed where an DorvitoLogger is expected.
''' </summary>
Public Interface DorvitoLogger
    'Interface Methods
    Sub Log(ByVal sMessage As String)
    Sub Log(ByVal sMessage As String, ByVal enumCategory As LogCategory)
    Sub LogException(ByVal ex As System.Exception)
    Sub LogException(ByVal sMsg As String, ByVal ex As System.Exception)
    Sub Log(ByVal sMessage As String, ByVal enumCategory As LogCategory, ByVal enumSeverity As LogSeverity)


    ''' <summary>
    ''' These return the display text for a category or severity, used to filter logs.
    ''' </summary>
    Function GetCategoryString(ByVal enumCategory As LogCategory) As String

    Function GetSeverityString(ByVal enumSeverity As LogSeverity) As String
End Interface
