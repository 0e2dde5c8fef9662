''' <summary>
''' Unset variables default to byFeatureClass, which holds value 0, not None.
''' </summary>
Public Enum enumLayerSearchOption
    byFeatureClass
    byLayerName
    None
End Enum
