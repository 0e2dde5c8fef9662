Imports Esri.Dorvito.Common.Exception

#Region "Documentor Info - Summary Comments, Standards, and Current Bugs "
'Summary Comments
'----------------
'A simple logger that uses the behaviour of the base logger.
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
''' A simple logger that uses the behaviour of the base logger.
''' </summary> 
Public Class SimpleLogger
    Inherits BaseLogger
#Region "Variables"

#End Region 'Variables

#Region "Properties"
#End Region 'Properties

#Region "Methods"
#End Region 'Methods

End Class 
