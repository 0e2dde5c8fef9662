''' <summary>
''' A command that a workflow step runs with a parameter string.
''' </summary>
Public Interface ICommandParams
    Function GetParameters() As String
    Sub SetParameters(ByVal sParams As String)
    Sub ClearParameters()
End Interface

''' <summary>
''' A step command that also tells the step designer how to edit its parameters.
''' </summary>
Public Interface ICommandParams2
    Inherits ICommandParams
    Function GetParameterDialogEditStyle() As enumParameterDialogEditStyle
    Function GetParameterDialogText() As String
    Function GetParameterDialogValues() As String
End Interface

''' <summary>
''' How the step designer edits a command's parameters. The values are those of the designer's own dialog
''' styles (SDK enumParameterDialogEditStyle): 0 a text box, 1 one of the values, 2 a file, 3 a file and
''' arguments, 4 several of the values.
''' </summary>
Public Enum enumParameterDialogEditStyle
    WIDE_TEXT_BOX = 0
    modeInputBox = 0
    PARAMS_AS_CSV = 1
    DOCWN = 1
    SWFL = 2
    modeFileSelect = 3
    MUILTY = 4
    modeCustomEditor = 4
End Enum
