''' <summary>
'''  Task Assistant namespace contains classes and interfaces that provide users the ability to configure, execute, validate and save workflows directly inside apps. 
''' </summary>
''' <remarks> </remarks>
''' <summary>
''' Has no members; it only carries the namespace summary for documentation.
''' </summary>
Public Class NamespaceDoc

End Class
