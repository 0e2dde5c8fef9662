''' <summary>
''' Event arguments that carry a copy of an item list and a cancelled flag, both set at
''' construction.
''' </summary>
Public Class GPItemEventArgs
    Inherits EventArgs
    Private marrGPItems As ArrayList
    Private mbCancelled As Boolean
    Public Sub New(ByVal arrGPItems As ArrayList, ByVal bCancelled As Boolean)
        ' Copying means later changes to the caller's list don't show here; passing Nothing
        ' throws.
        marrGPItems = New ArrayList(arrGPItems)
        mbCancelled = bCancelled
    End Sub

    ''' <summary>
    ''' Returns the internal copy itself, so handlers can still change its contents.
    ''' </summary>
    Public ReadOnly Property CommandItems() As System.Collections.IList
        Get
            Return marrGPItems
        End Get
    End Property

    Public ReadOnly Property Cancelled() As Boolean
        Get
            Return mbCancelled
        End Get
    End Property

End Class
