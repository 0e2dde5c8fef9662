''' <summary>
''' Names two result choices; an unset variable holds First, which is 0.
''' </summary>
Public Enum enumLayerSearchResults
    First
    All
End Enum
