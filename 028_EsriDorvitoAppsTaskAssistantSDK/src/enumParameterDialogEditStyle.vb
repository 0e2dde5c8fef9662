''' <summary>
''' Numeric values are explicit, so reordering or adding members leaves the existing values
''' unchanged.
''' </summary>
Public Enum enumParameterDialogEditStyle
    [Default] = 0
    DropDown = 1
    BrowseSimple = 2
    BrowseComplex = 3
    ListItem = 4
End Enum
