''' <summary>
''' A typed CollectionBase of ValidationItem objects. ValidationItem(index) returns Nothing for any
''' index at or past Count. ErrorCount and WarningCount each walk the list and count items whose
''' IsError or IsWarning flag is set, so one item can add to both counts. ValidationItemByType
''' returns the first item of the given type, or Nothing if there is none. ToStringInternal puts
''' each item's internal text on its own line with a " - " prefix and a CRLF ending; for example,
''' two items give two such lines.
''' </summary>
Public Class ValidationItemCollection
   Inherits System.Collections.CollectionBase

   Public Sub New()
      Init()
   End Sub

   Public Sub Init()
      Me.List.Clear()
   End Sub

   Public Sub Add(ByVal pItem As ValidationItem)
      Me.List.Add(pItem)
   End Sub

   Public Sub Remove(ByVal pItem As ValidationItem)
      Me.List.Remove(pItem)
   End Sub

   Public Function ValidationItem(ByVal index As Integer) As ValidationItem
      If index < Me.List.Count Then
         Return CType(Me.List(index), ValidationItem)
      Else
         Return Nothing
      End If
   End Function

   Private Function ValidationItemByType(ByVal vType As enumValidationItemType) As ValidationItem
      For Each apItem As ValidationItem In List
         If apItem.ValidationType = vType Then
            Return apItem
         End If
      Next
      Return Nothing
   End Function

   Public Function ErrorCount() As Integer
      Dim iCount As Integer = 0
      Dim pItem As ValidationItem
      For Each pItem In Me.List
         If pItem.IsError Then
            iCount += 1
         End If
      Next
      Return iCount
   End Function

   Public Function WarningCount() As Integer
      Dim iCount As Integer = 0
      Dim pItem As ValidationItem
      For Each pItem In Me.List
         If pItem.IsWarning Then
            iCount += 1
         End If
      Next
      Return iCount
   End Function

   Protected Friend Function ToStringInternal() As String
      Dim sb As New System.Text.StringBuilder(32)
      Dim pItem As ValidationItem
      For Each pItem In Me.List
         sb.Append(" - " + pItem.ToStringInternal() + ControlChars.CrLf)
      Next
      Return sb.ToString
   End Function

   Public Overrides Function ToString() As String
      Return " " 'Note: If return empty string, will display Type instead of ""
   End Function

End Class
