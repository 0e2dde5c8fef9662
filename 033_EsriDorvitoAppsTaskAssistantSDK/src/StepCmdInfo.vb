''' <summary>
''' A serializable list of command items that property grids edit through CmdItemEditor, and that
''' shows a resource string as its text. Clone builds a new StepCmdInfo from CloneItems, so items
''' that implement ICloneable are copied.
''' </summary>
<Serializable(), _
System.ComponentModel.Editor(GetType(CmdItemEditor), GetType(System.Drawing.Design.UITypeEditor))> _
Public Class StepCmdInfo
   Inherits StepPropertyHlpr

   Public Sub New()
      MyBase.New()
   End Sub

   Public Sub New(ByVal arrItemList As System.Collections.IList)
      MyBase.New(arrItemList)
   End Sub

   Public Overrides Function ToString() As String
      Return My.Resources.sCommandItems
   End Function

   Protected Overrides Function CloneMe() As Object
      Return New StepCmdInfo(MyBase.CloneItems())
   End Function

   Public Shadows Function Clone() As StepCmdInfo
      Return CType(CloneMe(), StepCmdInfo)
   End Function
End Class
