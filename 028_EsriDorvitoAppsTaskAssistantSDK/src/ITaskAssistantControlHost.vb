''' <summary>
''' Lets the control ask its host for the editing-template and snapping settings.
''' </summary>
Public Interface ITaskAssistantControlHost

#Region "Interface Methods"
    Function UsingEditTemplates() As Boolean
    Function UsingClassicSnapping() As Boolean
#End Region

End Interface
