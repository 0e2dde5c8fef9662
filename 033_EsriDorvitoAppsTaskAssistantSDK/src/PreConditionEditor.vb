''' <summary>
''' A UITypeEditor for preconditions that asks for a modal editing style whenever the context and
''' its Instance are both non-null, and otherwise uses the base class's style. It also holds
''' ControlInvoked, a shared Boolean flag that belongs to the class rather than to any one instance.
''' </summary>
Public Class PreConditionEditor
   Inherits System.Drawing.Design.UITypeEditor

   Public Shared ControlInvoked As Boolean

   Public Sub New()
      MyBase.New()
   End Sub

   Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
      Return Nothing
   End Function

   Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
      If Not context Is Nothing AndAlso Not context.Instance Is Nothing Then
         Return System.Drawing.Design.UITypeEditorEditStyle.Modal
      Else
         Return MyBase.GetEditStyle(context)
      End If
   End Function
End Class
