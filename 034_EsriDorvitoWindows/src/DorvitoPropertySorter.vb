Imports Esri.Dorvito.Common.Logging
Imports System.ComponentModel

''' -----------------------------------------------------------------------------
''' <summary>
''' Handles Sorting the properties listed in a Property Grid
''' </summary>
''' -----------------------------------------------------------------------------
Public Class DorvitoPropertySorter
    Inherits ExpandableObjectConverter

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Returning True for every context makes the property grid ask GetProperties for the sorted
    ''' list.
    ''' </summary>
    Public Overloads Overrides Function GetPropertiesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        ' Force conditions to call GetProperties method
        Return True
    End Function

    ''' <summary>
    ''' Properties are ordered by PropertyOrderAttribute.Order, then by name. Unmarked properties
    ''' count as order 0. With A (order 2), B (unmarked) and C (order 1), the result is B, C, A.
    ''' </summary>
    Public Overloads Overrides Function GetProperties(ByVal context As ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As Attribute) As PropertyDescriptorCollection
        Dim unsortedProperties As PropertyDescriptorCollection
        unsortedProperties = TypeDescriptor.GetProperties(value, attributes)
        Dim list As ArrayList = New ArrayList
        Try
            For Each ThisProperty As PropertyDescriptor In unsortedProperties
                Dim att As System.Attribute = _
                    ThisProperty.Attributes(GetType(PropertyOrderAttribute))
                If Not (att Is Nothing) Then
                    Dim poa As PropertyOrderAttribute = CType(att, PropertyOrderAttribute)
                    list.Add(New PropertyOrderPair(ThisProperty.Name, poa.Order))
                Else
                    list.Add(New PropertyOrderPair(ThisProperty.Name, 0))
                End If
            Next
            ' Perform the actual order using the value PropertyOrderPair classes
            ' implementation of IComparable to sort.
            list.Sort()

            ' Build a string list of the ordered names
            Dim propertyNames As ArrayList = New ArrayList
            For Each pair As PropertyOrderPair In list
                propertyNames.Add(pair.Name)
            Next

            ' Pass in the ordered list for the PropertyDescriptorCollection to sort by.
            Dim namesArray As String() = CType(propertyNames.ToArray(GetType(String)), String())

            ' Sort with a name array places the listed names first, in that order. Every property
            ' is listed, so the whole collection follows it.
            Return unsortedProperties.Sort(namesArray)
        Catch ex As Exception
            ' Any failure is logged and the default name sort is used instead.
            LogException("PropertySorter.GetProperties", ex)
        End Try

        ' Use default sort if there's an error with the custom sort
        Return unsortedProperties.Sort()
    End Function

    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

    Private Class PropertyOrderPair
        Implements System.IComparable

        Private _order As Integer
        Private _name As String

        Public Sub New(ByVal name As String, ByVal order As Integer)
            _order = order
            _name = name
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return _name
            End Get
        End Property

        ''' <summary>
        ''' obj must be a PropertyOrderPair, and only pairs built in GetProperties are compared
        ''' here. The lower order sorts first, and equal orders fall back to the name.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Dim otherOrder As Integer = CType(obj, PropertyOrderPair)._order
            If otherOrder = Me._order Then
                ' If the orders are equal, then we will sort by the 
                ' names. 
                Dim otherName As String = CType(obj, PropertyOrderPair)._name
                ' String implementation of IComparable.CompareTo gives
                ' us an alphabetical sort given the two names. 
                Return (_name.CompareTo(otherName))
            Else
                ' The ordering is not equal, so let's sort based on 
                ' the defined ordering. 
                If otherOrder > _order Then
                    Return -1
                Else
                    Return 1
                End If
            End If
        End Function
    End Class

End Class
