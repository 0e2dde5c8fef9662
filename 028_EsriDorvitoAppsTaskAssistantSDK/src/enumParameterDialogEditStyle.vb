''' <summary>
''' Edit styles a parameter dialog can use, numbered 0 to 4.
''' </summary>
Public Enum enumParameterDialogEditStyle
    None = 0
    ComboBox = 1
    BrowseSingle = 2
    BrowseSingleWithAdditional = 3
    List = 4
End Enum
