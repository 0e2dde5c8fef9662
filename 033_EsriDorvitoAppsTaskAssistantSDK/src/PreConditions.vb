''' <summary>
''' Declares a public class named PreConditions that has no members of its own.
''' </summary>
Public Class PreConditions
End Class
