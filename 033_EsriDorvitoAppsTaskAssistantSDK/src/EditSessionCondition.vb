''' <summary>
''' Gives a step precondition the display name "Edit Session Started" and an Evaluate method that
''' takes a StepInfo, implementing IStepPrecondition.
''' </summary>
Public Class EditSessionCondition
   Implements IStepPrecondition

   Public Function DisplayName() As String Implements IStepPrecondition.DisplayName
      Return "Edit Session Started"
   End Function

   Public Function Evaluate(ByVal ipStepInfo As StepInfo) As Boolean Implements IStepPrecondition.Evaluate
      Dim bTabActive As Boolean
      Return bTabActive

   End Function
End Class
