' Holds the layer entries of a task step together with the name of the data frame they belong to,
' building on the item list kept by StepPropertyHlpr. Layers are matched by name through each
' LayerInfo's CompareTo, and the Editor attribute hands property-grid editing to LayerItemEditor.
' Cloning goes through CloneMe.
<Serializable(), _
System.ComponentModel.Editor(GetType(LayerItemEditor), GetType(System.Drawing.Design.UITypeEditor))> _
Partial Public Class StepLayerInfo
   Inherits StepPropertyHlpr
   Private msDataFrameName As String

   Public Sub New()
      MyBase.New()
   End Sub

   Public Sub New(ByVal sDataFrameName As String)
      MyBase.New()
      StepInfoLogger.Log("New StepLayerInfo")
      msDataFrameName = sDataFrameName
   End Sub

   ''' <summary>
   ''' This constructor leaves the data frame name unset.
   ''' </summary>
   Public Sub New(ByVal arrItemList As System.Collections.IList)
      MyBase.New(arrItemList)
   End Sub

   Public Sub New(ByVal sDataFrameName As String, ByVal arrItemList As System.Collections.IList)
      Me.New(sDataFrameName)
      AddItemInfo(arrItemList)
   End Sub

   Friend Property DataFrameName() As String
      Get
         Return msDataFrameName
      End Get
      Set(ByVal Value As String)
         msDataFrameName = Value
      End Set
   End Property

   Public Function ContainsLayerName(ByVal sName As String) As Boolean
      For Each pLayerInfo As LayerInfo In GetItemInfo()
         If pLayerInfo.CompareTo(sName) = 0 Then
            Return True
         End If
      Next
      Return False
   End Function

   Public Overrides Function ToString() As String
      StepInfoLogger.Log("StepLayerInfo ToString")
      ' The label is the same fixed resource text whatever layers are held.
      Return My.Resources.sLayerItems
   End Function

   Protected Overrides Function CloneMe() As Object
      ' Passing DataFrameName keeps the frame name on the copy alongside the cloned items.
      Return New StepLayerInfo(DataFrameName, MyBase.CloneItems())
   End Function

   Public Shadows Function Clone() As StepLayerInfo
      Return CType(CloneMe(), StepLayerInfo)
   End Function
End Class
