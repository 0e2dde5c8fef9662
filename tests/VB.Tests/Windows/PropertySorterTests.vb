Imports System.ComponentModel
Imports Esri.Dorvito.Windows

Public Class PropertySorterTests
    ''' <summary>
    ''' The TypeConverter attribute makes the property sorter decide the order in which
    ''' StepSettings' properties are listed.
    ''' </summary>
    <TypeConverter(GetType(DorvitoPropertySorter))>
    Public Class StepSettings
        <PropertyOrder(2)> Public Property Zoom As Integer
        <PropertyOrder(1)> Public Property Layer As String
        Public Property Comment As String
        Public Property Author As String
    End Class

    <Fact>
    Public Sub PropertiesAreListedByTheirOrderThenByName()
        Dim props As PropertyDescriptorCollection = TypeDescriptor.GetConverter(GetType(StepSettings)).GetProperties(New StepSettings)
        ' Properties without PropertyOrder come first, sorted by name. Layer (order 1) then comes
        ' before Zoom (order 2), even though Zoom is declared first.
        Assert.Equal({"Author", "Comment", "Layer", "Zoom"}, props.Cast(Of PropertyDescriptor).Select(Function(p) p.Name))
    End Sub
End Class
