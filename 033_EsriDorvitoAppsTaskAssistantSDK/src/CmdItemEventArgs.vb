'''<summary>
''' Provide information about command items.
''' </summary>
Public Class CmdItemEventArgs
    Inherits EventArgs

    Private marrCmdItems As ArrayList ' includes CmdItem or CmdItemCollection
    Private mbCancelled As Boolean

    Public Sub New(ByVal arrCmdItems As ArrayList, ByVal bCancelled As Boolean)
        ' Shallow copy: later adds or removes on the caller's list do not show here, but the
        ' items themselves are shared. A Nothing list throws ArgumentNullException.
        marrCmdItems = New ArrayList(arrCmdItems)
        mbCancelled = bCancelled
    End Sub

    ''' <summary>
    ''' The command items related to this event.  This can include CmdItem and/or CmdItemCollection objects.
    ''' </summary>
    Public ReadOnly Property CommandItems As IList
        Get
            Return marrCmdItems
        End Get
    End Property

    ''' <summary>
    ''' Gets a value indicating whether the operation has been canceled.
    '''</summary>
    Public ReadOnly Property Cancelled As Boolean
        Get
            Return mbCancelled
        End Get
    End Property
End Class
