''' <summary>
''' Gives a step precondition the display name "Selection Set Exists" and an Evaluate method that
''' takes a StepInfo, implementing IStepPrecondition.
''' </summary>
Public Class SelectionSetPrecondition
   Implements IStepPrecondition

   Public Function DisplayName() As String Implements IStepPrecondition.DisplayName
      Return "Selection Set Exists"
   End Function

   Public Function Evaluate(ByVal ipStepInfo As StepInfo) As Boolean Implements IStepPrecondition.Evaluate
      Dim bPrecondition As Boolean
      Return bPrecondition

   End Function
End Class
