''' -----------------------------------------------------------------------------
''' <summary>
''' Provides an attribute to be attached to class properties for setting the display
''' order in a PropertyGrid. 
''' </summary>
''' -----------------------------------------------------------------------------
<AttributeUsage(AttributeTargets.Property)> _
Public Class PropertyOrderAttribute
    Inherits Attribute

    Private _order As Integer

    ''' <summary>
    ''' Lower values are shown first. Properties without this attribute count as 0, so negative
    ''' values place a property ahead of them.
    ''' </summary>
    Public Sub New(ByVal order As Integer)
        _order = order
    End Sub

    Public ReadOnly Property Order() As Integer
        Get
            Return _order
        End Get
    End Property

End Class
