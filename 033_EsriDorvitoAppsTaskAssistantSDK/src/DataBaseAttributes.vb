''' <summary>
'''  This attribute defines whether a command is always visible.
''' Apply to: Add-In Commands, Editing Commands, Data View Commands, Utility Commands
''' </summary>
Public Class AlwaysVisibleAttribute
    Inherits Attribute
End Class

''' <summary>
''' This attribute defines that a command requires template editing.
''' Apply to: Editing Commands, Data View Commands, Composite Commands
''' </summary>
Public Class TemplateEditingAttribute
    Inherits Attribute
End Class

''' <summary>
''' This attribute defines that a command requires Editing Task.
''' Apply to: Editing Commands, Data View Commands
''' </summary>
Public Class TaskEditingAttribute
    Inherits Attribute
End Class

''' <summary>
''' This attribute defines that a command requires Classic Snapping of ArcGIS.
''' Apply to: Editing Commands, Data View Commands
''' </summary>
Public Class ClassicSnappingAttribute
    Inherits Attribute
End Class
