''' <summary>
''' Holds a single shared Hashtable that maps property keys to editor names; the first editor
''' registered for a key is kept.
''' </summary>
Friend Class StepInfoEditorAttributes

	Friend mList As Hashtable
	Public Shared ReadOnly Instance As New StepInfoEditorAttributes()

	Public Sub New()
		mList = New Hashtable()
	End Sub

	Public Sub AddEditorAttribute(ByVal sKeyProperty As String, ByVal sEditor As String)
		If Not mList.Contains(sKeyProperty) Then
			mList.Add(sKeyProperty, sEditor)
		End If
	End Sub

End Class
