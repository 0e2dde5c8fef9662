' Exposes one position of a SnapAgentInfoCollection as an editable property, so a property grid
' shows each snap agent as its own row. SnapAgentInfoCollection.GetProperties builds one
' descriptor per index and subscribes its HandleSnappingChanged to each descriptor's event. The
' getters read the item at that index each time, taking the row label and category from it.
' SetValue converts the edited value to a change state, raises BeforeSnapAgentInfoChanged and only
' then stores the new Snap value.
Imports System
Imports System.ComponentModel

Public Class SnapAgentCollectionPropertyDescriptor
    Inherits PropertyDescriptor


    Private collection As SnapAgentInfoCollection = Nothing
    ''' <summary>
    ''' The index is fixed at construction but the item is fetched again on every access, so the row
    ''' follows whichever item sits at that position; SnapAgent returns Nothing when the index is at
    ''' or past the count.
    ''' </summary>
    Private idx As Integer = -1

    Public Event BeforeSnapAgentInfoChanged(ByVal sender As Object, ByVal e As SnapAgentInfoEventArgs)

    Public Sub New(ByVal coll As SnapAgentInfoCollection, ByVal i As Integer)
        ' The base name is "#" plus the index, for example "#2" for index 2, matching what Name
        ' returns.
        MyBase.New("#" + i.ToString(), Nothing)
        collection = coll
        idx = i
    End Sub

    Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
        Return True
    End Function

    Public Overrides Function GetValue(ByVal component As Object) As Object
        Return collection.SnapAgent(idx)
    End Function

    Public Overrides ReadOnly Property ComponentType() As System.Type
        Get
            Return collection.GetType()
        End Get
    End Property

    Public Overrides ReadOnly Property PropertyType() As System.Type
        Get
            Dim snapAgent As SnapAgentInfo = collection.SnapAgent(idx)
            If Not (snapAgent Is Nothing) Then
                Return snapAgent.GetType()
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Sub ResetValue(ByVal component As Object)
        'Do nothing - Reset will not be a option for this
    End Sub

    Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
        Return True
    End Function

    Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
        Dim snapAgent As SnapAgentInfo = collection.SnapAgent(idx)

        'Convert the value from string to enum and assign it to the Snap property
        Dim oConverter As LocalizedEnumConverter = New LocalizedEnumConverter(GetType(StepInfo.enumChangeState))
        ' The grid hands over the value in its displayed form, which the localized enum converter
        ' turns back into the enum.
        Dim newSnapping As StepInfo.enumChangeState = oConverter.ConvertFrom(value)

        ' Handlers run while the item still holds its previous Snap value.
        OnBeforeSnapAgentInfoChanged(New SnapAgentInfoEventArgs(snapAgent, snapAgent.SnapAgent, newSnapping))

        snapAgent.Snap = newSnapping
    End Sub

    Public Overrides ReadOnly Property Attributes() As System.ComponentModel.AttributeCollection
        Get
            Return New AttributeCollection(Nothing)
        End Get
    End Property

    Public Overrides ReadOnly Property DisplayName() As String
        Get
            Dim snapAgent As SnapAgentInfo = collection.SnapAgent(idx)
            If Not (snapAgent Is Nothing) Then
                Return snapAgent.SnapAgent
            Else
                ' A single space is returned, not an empty string, when no item exists at this
                ' index.
                Return " "
            End If
        End Get
    End Property

    Public Overrides ReadOnly Property Description() As String
        Get
            Return Me.DisplayName
        End Get
    End Property

    Public Overrides ReadOnly Property Category() As String
        Get
            Dim snapCmd As SnapAgentInfo = collection.SnapAgent(idx)
            If Not (snapCmd Is Nothing) Then
                Return snapCmd.Category
            Else
                Return " "
            End If
        End Get
    End Property

    Public Overrides ReadOnly Property Name() As String
        Get
            Return "#" + idx.ToString()
        End Get
    End Property

    Protected Overridable Sub OnBeforeSnapAgentInfoChanged(ByVal e As SnapAgentInfoEventArgs)
        ' The collection, not this descriptor, is passed as sender.
        RaiseEvent BeforeSnapAgentInfoChanged(collection, e)
    End Sub

End Class
