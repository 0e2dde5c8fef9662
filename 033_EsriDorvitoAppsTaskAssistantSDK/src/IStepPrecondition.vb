''' <summary>
''' The contract each step precondition meets: a display name and a Boolean check against a
''' StepInfo.
''' </summary>
Public Interface IStepPrecondition
   Function DisplayName() As String
   Function Evaluate(ByVal ipStepInfo As StepInfo) As Boolean
End Interface
