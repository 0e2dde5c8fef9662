''' <summary>
''' Gives a step precondition the display name "Layers exist in TOC" and an Evaluate method that
''' takes a StepInfo, implementing IStepPrecondition.
''' </summary>
Public Class LayersPrecondition
   Implements IStepPrecondition

   Public Function DisplayName() As String Implements IStepPrecondition.DisplayName
      Return "Layers exist in TOC"
   End Function

   Public Function Evaluate(ByVal ipStepInfo As StepInfo) As Boolean Implements IStepPrecondition.Evaluate
      Dim bPrecondition As Boolean

      Return bPrecondition

   End Function

End Class
