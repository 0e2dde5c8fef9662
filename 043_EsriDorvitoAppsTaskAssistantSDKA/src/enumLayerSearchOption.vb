''' <summary>
''' Unset variables default to byFeatureClassName, which holds value 0, not None.
''' </summary>
Public Enum enumLayerSearchOption
    byFeatureClassName
    byLayerName
    None
End Enum
