''' <summary>
''' Kinds of validation finding: values 0 to 10 have the err prefix and values 11 to 13 have the
''' warning prefix.
''' </summary>
Public Enum enumValidationItemType
   errNodeStyle = 0
   errDataFrame = 1
   errLayers = 2
   errEditTask = 3
   errTargetLayer = 4
   errCommand = 5
   errGPItem = 6
   errSnapAgents = 7
   errTemplate = 8
   errConstructionTool = 9
   errElementNotSupported = 10
   warningNotConfigured = 11
   warningParentConfigured = 12
   warningNoDescription = 13
End Enum
