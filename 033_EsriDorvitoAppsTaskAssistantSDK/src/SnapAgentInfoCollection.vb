Imports System
Imports System.ComponentModel
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Represents a collection of SnapAgentInfo objects
''' </summary>
Public Class SnapAgentInfoCollection
    Inherits CollectionBase
    Implements ICustomTypeDescriptor, IStepInfoComponentWorkflow, ICloneable

    ''' <summary>
    ''' Subscribers hear about row edits before the new state is applied.
    ''' </summary>
    Public Delegate Sub BeforeSnapAgentInfoChangedEventHandler(ByVal sender As Object, ByVal e As SnapAgentInfoEventArgs)
    Public Event BeforeSnapAgentInfoChanged As BeforeSnapAgentInfoChangedEventHandler

    ''' <summary>
    ''' The items are held in CollectionBase's List. ICustomTypeDescriptor lets the property
    ''' grid show each item as its own row.
    ''' </summary>
    Public Sub New()
        Init()
    End Sub
    ''' <summary>
    ''' Constructors and CopyStepInfo call this, so copying replaces the contents instead of
    ''' adding to them.
    ''' </summary>
    Public Sub Init()
        List.Clear()
    End Sub
    Public Sub New(ByVal pColl As SnapAgentInfoCollection)
        ' Calls the overridable CopyStepInfo, so a derived type's override runs if it routes
        ' through this constructor.
        CopyStepInfo(pColl)
    End Sub

    ''' <summary>
    ''' Add a new item
    ''' </summary>
    ''' <param name="snapAgent">snapagent to add</param>
    Public Sub Add(ByVal snapAgent As SnapAgentInfo)
        List.Add(snapAgent)
    End Sub
    ''' <summary>
    ''' Remove a snapping rule
    ''' </summary>
    ''' <param name="snapAgent">snapagent to remove</param>
    Public Sub Remove(ByVal snapAgent As SnapAgentInfo)
        List.Remove(snapAgent)
    End Sub
    ''' <summary>
    ''' Get the snapping info for an index
    ''' </summary>
    ''' <param name="index">Index of the item to fetch</param>
    ''' <returns>Snapping item in that index</returns>
    ''' <remarks>Nothing is returned if the index is past the end</remarks>
    Public Function SnapAgent(ByVal index As Integer) As SnapAgentInfo
        Dim agentInfo As SnapAgentInfo
        ' Only the upper bound is checked. A negative index reaches List.Item, which throws
        ' ArgumentOutOfRangeException.
        If (index < List.Count) Then
            agentInfo = CType(List.Item(index), SnapAgentInfo)
        Else
            agentInfo = Nothing
        End If
        Return agentInfo
    End Function
    ''' <summary>
    ''' Make a copy of this object
    ''' </summary>
    ''' <returns>A new object that is a copy of this</returns>
    Protected Overridable Function CloneMe() As Object _
            Implements ICloneable.Clone
        ' Derived collections override this so their clones keep the derived type.
        Return New SnapAgentInfoCollection(Me)
    End Function
    ''' <summary>
    ''' Make a copy of this object
    ''' </summary>
    ''' <returns>A new SnapAgentInfoCollection object that is a copy of this</returns>
    Public Overridable Shadows Function Clone() As SnapAgentInfoCollection
        ' Shadows ICloneable.Clone with a typed return, so callers need no cast.
        Return CType(CloneMe(), SnapAgentInfoCollection)
    End Function


    Public Function GetClassName() As String Implements ICustomTypeDescriptor.GetClassName
        Return TypeDescriptor.GetClassName(Me, True)
    End Function

    Public Function GetAttributes() As AttributeCollection Implements ICustomTypeDescriptor.GetAttributes
        Return TypeDescriptor.GetAttributes(Me, True)
    End Function

    Public Function GetComponentName() As String Implements ICustomTypeDescriptor.GetComponentName
        Return TypeDescriptor.GetComponentName(Me, True)
    End Function

    Public Function GetConverter() As TypeConverter Implements ICustomTypeDescriptor.GetConverter
        Return TypeDescriptor.GetConverter(Me, True)
    End Function

    Public Function GetDefaultEvent() As EventDescriptor Implements ICustomTypeDescriptor.GetDefaultEvent
        Return TypeDescriptor.GetDefaultEvent(Me, True)
    End Function

    Public Function GetDefaultProperty() As PropertyDescriptor Implements ICustomTypeDescriptor.GetDefaultProperty
        Return TypeDescriptor.GetDefaultProperty(Me, True)
    End Function

    Public Function GetEditor(ByVal editorBaseType As Type) As Object Implements ICustomTypeDescriptor.GetEditor
        Return TypeDescriptor.GetEditor(Me, editorBaseType, True)
    End Function

    Public Function GetEvents() As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return TypeDescriptor.GetEvents(Me, True)
    End Function

    Public Function GetEvents(ByVal attributes() As Attribute) As EventDescriptorCollection Implements ICustomTypeDescriptor.GetEvents
        Return TypeDescriptor.GetEvents(Me, attributes, True)
    End Function

    Public Function GetPropertyOwner(ByVal pd As PropertyDescriptor) As Object Implements ICustomTypeDescriptor.GetPropertyOwner
        ' The grid reads and writes every row through this collection.
        Return Me
    End Function

    Public Function GetProperties(ByVal attributes() As Attribute) As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        ' The attribute filter is ignored, so every item always appears.
        Return GetProperties()
    End Function

    Public Function GetProperties() As PropertyDescriptorCollection Implements ICustomTypeDescriptor.GetProperties
        ' Each call builds fresh descriptors, one per item, named "#0" to "#n-1". An empty
        ' collection yields no rows.
        Dim props As New PropertyDescriptorCollection(Nothing)
        Dim i As Integer = 0

        While i <= (List.Count - 1)
            Dim prop As New SnapAgentCollectionPropertyDescriptor(Me, i)
            props.Add(prop)
            ' Every descriptor handed out is wired to this collection, so an edit in any row
            ' raises BeforeSnapAgentInfoChanged here.
            AddHandler prop.BeforeSnapAgentInfoChanged, AddressOf Me.HandleSnappingChanged

            i = i + 1
        End While
        Return props
    End Function

    Public Overridable Sub CopyStepInfo(ByVal pStepInfoSource As IStepInfoComponentWorkflow) Implements IStepInfoComponentWorkflow.CopyStepInfo
        Init()
        Dim pOrigColl As SnapAgentInfoCollection = pStepInfoSource
        For Each pOrig As SnapAgentInfo In pOrigColl
            ' Each item gets a new SnapAgentInfo, so this collection does not hold the
            ' source's instances.
            Dim pSnapCmd As New SnapAgentInfo(pOrig)
            Add(pSnapCmd)
        Next
    End Sub

    Public Overridable Sub PopulateFromWorkflowXmlNode(ByVal pNode As XmlNode) Implements IStepInfoComponentWorkflow.PopulateFromWorkflowXmlNode

        ' Reads only direct children named snapping. Like the snap_cmd reader, it updates
        ' existing items and logs unknown names without adding any.
        Dim xmlNodes As XmlNodeList = pNode.SelectNodes("*[name() = 'snapping']")
        For Each xmlItem As XmlNode In xmlNodes
            Dim snapAgentName As String = xmlItem.SelectSingleNode("snapagent").InnerText.Trim()
            ' Find the snap agent
            Dim snapAgent As SnapAgentInfo = SnapAgentByName(snapAgentName)
            If Not snapAgent Is Nothing Then
                snapAgent.PopulateFromWorkflowXmlNode(xmlItem)
            Else
                StepInfoLogger.Log("PopulateFromWorkflowXmlNode: Invalid snapagent name '" + snapAgentName + "'")
            End If
        Next
    End Sub

    Public Overridable Sub WriteToWorkflowXMLString(ByVal sBuf As StringBuilder, ByVal sIndent As String) Implements IStepInfoComponentWorkflow.WriteToWorkflowXMLString
        ' Items are written in list order.
        For Each agentInfo As SnapAgentInfo In List
            agentInfo.WriteToWorkflowXMLString(sBuf, sIndent)
        Next
    End Sub

    ''' <summary>
    ''' Set snapping values for all items in the collection
    ''' </summary>
    ''' <param name="state">New change state</param>
    Public Sub SetAllSnapping(ByVal state As StepInfo.enumChangeState)
        For Each agentInfo As SnapAgentInfo In List
            agentInfo.Snap = state
        Next
    End Sub
    ''' <summary>
    ''' Set snapping values for one item
    ''' </summary>
    ''' <param name="sSnapAgent">Name of the snap agent</param>
    ''' <param name="state">New change state</param>
    Public Sub SetSnapping(ByVal sSnapAgent As String, ByVal state As StepInfo.enumChangeState)
        ' An unknown name is ignored without logging.
        Dim agentInfo As SnapAgentInfo = SnapAgentByName(sSnapAgent)
        If Not agentInfo Is Nothing Then
            agentInfo.Snap = state
        End If
    End Sub
    ''' <summary>
    ''' Find a snapagent by name
    ''' </summary>
    ''' <param name="sName">Name of item to find</param>
    ''' <returns>Item in the collection, null if not found</returns>
    Protected Function SnapAgentByName(ByVal sName As String) As SnapAgentInfo
        For Each snapAgent As SnapAgentInfo In List
            ' The match ignores case, so "Vertex" finds "vertex". With duplicate names, the
            ' first in list order wins.
            If snapAgent.SnapAgent.ToLower().CompareTo(sName.ToLower()) = 0 Then
                Return snapAgent
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Event handler for a changed snapagent info item
    ''' </summary>
    ''' <param name="sender">The object generating the event</param>
    ''' <param name="e"></param>
    Friend Sub HandleSnappingChanged(ByVal sender As Object, ByVal e As SnapAgentInfoEventArgs)
        ' Re-raised with this collection as the sender, whatever the descriptor passed.
        RaiseEvent BeforeSnapAgentInfoChanged(Me, e)
    End Sub
    ''' <summary>
    ''' Get a string representation of this class
    ''' </summary>
    ''' <returns>String</returns>
    Protected Friend Function ToStringInternal() As String
        ' Item strings are joined with no separator. An empty collection yields "".
        Dim sBuf As New StringBuilder(32)
        For Each item As SnapAgentInfo In List
            sBuf.Append(item.ToStringInternal())
        Next
        Return sBuf.ToString()
    End Function
    ''' <summary>
    ''' Get a string representation of this class
    ''' </summary>
    ''' <returns>String</returns>
    Overrides Function ToString() As String
        ' A single space, so the grid cell for the collection appears blank.
        Return " "
    End Function
End Class
