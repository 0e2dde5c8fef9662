''' <summary>
''' Gives a step precondition the display name "Commands Enabled" and an Evaluate method that takes
''' a StepInfo, implementing IStepPrecondition.
''' </summary>
Public Class CommandsEnabledPrecondition
   Implements IStepPrecondition

   Public Function DisplayName() As String Implements IStepPrecondition.DisplayName
      Return "Commands Enabled"
   End Function

   Public Function Evaluate(ByVal ipStepInfo As StepInfo) As Boolean Implements IStepPrecondition.Evaluate
      Dim bIsEnabled As Boolean
      Return bIsEnabled

   End Function
End Class
