' The base class for step properties that hold a list of items in an ArrayList. The list
' constructor and AddItemInfo copy the given list's references into a new ArrayList, so passing
' Nothing makes the ArrayList constructor throw. GetItemInfo returns the live list, not a copy.
' CloneItems builds the list for subclasses' CloneMe, which serves as ICloneable.Clone: each
' ICloneable item is cloned and every other item is shared by reference.
<Serializable()> _
Partial Public MustInherit Class StepPropertyHlpr
   Implements ICloneable
   Protected marrItemInfo As System.Collections.ArrayList

   Public Sub New()
      marrItemInfo = New System.Collections.ArrayList
   End Sub

   Public Sub New(ByVal arrItemList As System.Collections.IList)
      Me.AddItemInfo(arrItemList)
   End Sub

   Friend Overridable Sub ClearItems()
      marrItemInfo.Clear()
   End Sub

   Friend Overridable Function GetItemInfo() As System.Collections.IList
      Return marrItemInfo
   End Function

   Friend Overridable Sub AddItem(ByVal item As Object)
      marrItemInfo.Add(item)
   End Sub

   Friend Overridable Sub AddItemInfo(ByVal arrItemList As System.Collections.IList)
      If Not marrItemInfo Is Nothing Then
         marrItemInfo.Clear()
         marrItemInfo = Nothing
      End If
      marrItemInfo = New System.Collections.ArrayList(arrItemList)
   End Sub

   Protected Overridable Function CloneItems() As System.Collections.ArrayList
      Dim pNewList As New System.Collections.ArrayList(marrItemInfo.Count)
      Dim pItem As Object
      For Each pItem In marrItemInfo
         If TypeOf pItem Is ICloneable Then
            pNewList.Add(CType(pItem, ICloneable).Clone())
         Else
            pNewList.Add(pItem)
         End If
      Next
      Return pNewList
   End Function

   Protected MustOverride Function CloneMe() As Object Implements ICloneable.Clone

   Public Overrides Function ToString() As String
      Return "(Collection)"
   End Function

End Class
