' Holds one layer's settings for a workflow step: a name, an optional subtype, three snapping
' states (vertex, edge, end) and three TOC states (visibility, selectable, highlight), each a
' StepInfo.enumChangeState that starts as Unchanged. Values come in through the constructors,
' through a copy from another LayerInfo, or from a workflow XML node. They go out as a workflow
' XML fragment or as a readable summary, and both outputs skip every state still Unchanged. The
' AllSnapping and AllTOC setters copy one value into three member states each. Init resets every
' field before each load so that no old value carries over. Instances sort by case-insensitive
' name.
Imports System.ComponentModel

''' <summary>
''' DefaultProperty makes Name the entry a property grid selects first, and Serializable lets the
''' private fields be serialized as they stand.
''' </summary>
<Serializable(), DefaultProperty("Name"), Description("Contains the step config. for Arcmap FeatureLayer settings")> _
Public Class LayerInfo
    Implements IStepInfoComponentWorkflow, ICloneable, System.IComparable

#Region "Private Members"
    ''' <summary>
    ''' Empty after Init; the string constructors refuse an empty name, but an XML node without a
    ''' non-empty name element leaves it empty.
    ''' </summary>
    Private msName As String
    Private msSubtype As String
    ''' <summary>
    ''' Set only by Init and the AllSnapping setter; it is neither copied by CopyStepInfo nor
    ''' written to XML, so a clone or reloaded instance reads it as Unchanged.
    ''' </summary>
    Private mAllSnapping As StepInfo.enumChangeState
    ''' <summary>
    ''' Like mAllSnapping, set only by Init and its own setter and never copied or written out.
    ''' </summary>
    Private mAllTOC As StepInfo.enumChangeState
    Private mVertex As StepInfo.enumChangeState
    Private mEdge As StepInfo.enumChangeState
    Private mEnd As StepInfo.enumChangeState
    Private mVisible As StepInfo.enumChangeState
    Private mSelectable As StepInfo.enumChangeState
    Private mTOCHighlight As StepInfo.enumChangeState
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Every other constructor path reaches Init, either through this constructor or through the
    ''' load and copy methods.
    ''' </summary>
    Public Sub New()
        Call Init()
    End Sub

    Public Sub New(ByVal sName As String)
        Me.New()
        ' Only Nothing and a zero-length name throw; a name of just spaces passes because only
        ' Length is tested.
        If sName IsNot Nothing AndAlso sName.Length > 0 Then
            msName = sName
        Else
            Throw New System.ArgumentException(My.Resources.sLayerNameNotNull)
        End If
        msSubtype = ""
    End Sub

    Public Sub New(ByVal sName As String, ByVal sSubType As String)
        'Calls the New(sName) constructor
        Me.New(sName)
        ' The subtype is stored without checks, so Nothing is kept as given.
        msSubtype = sSubType
    End Sub

    Public Sub New(ByVal sName As String, ByVal sSubType As String, _
                    ByVal vertex As StepInfo.enumChangeState, _
                    ByVal edge As StepInfo.enumChangeState, _
                    ByVal [end] As StepInfo.enumChangeState, _
                    ByVal visible As StepInfo.enumChangeState, _
                    ByVal selectable As StepInfo.enumChangeState, _
                    ByVal tocHighlight As StepInfo.enumChangeState)
        'Calls the New(sName, sSubType) constructor
        Me.New(sName, sSubType)
        ' The six states are assigned one by one, so AllSnapping and AllTOC stay Unchanged even
        ' when all three of a group match.
        Me.mVertex = vertex
        Me.mEdge = edge
        Me.mEnd = [end]
        Me.mVisible = visible
        Me.mSelectable = selectable
        Me.mTOCHighlight = tocHighlight
    End Sub

    Public Sub New(ByVal xmlWorkflowLayerInfo As Xml.XmlNode)
        ' Skips the name check of the string constructors; the name is whatever the XML supplies,
        ' possibly empty.
        MyBase.New()
        Call PopulateFromWorkflowXmlNode(xmlWorkflowLayerInfo)
    End Sub

    Public Sub New(ByVal infoLyr As LayerInfo)
        MyBase.New()
        ' Copies through CopyStepInfo, which also serves as the body of Clone.
        Call CopyStepInfo(infoLyr)
    End Sub
#End Region


#Region "Public Properties"
    <LocalizedCategoryAttribute("Appearance") _
    , AlwaysVisible() _
    , ClassicSnapping() _
    , System.ComponentModel.ReadOnly(True) _
    , LocalizedDisplayName("LayerInfoName") _
    , LocalizedDescriptionAttribute("DescAttLayerInfoName")> _
  Public ReadOnly Property Name() As String
        Get
            ' Read-only outside the class; only the constructors, CopyStepInfo and
            ' PopulateFromWorkflowXmlNode assign msName.
            Name = msName
        End Get
    End Property

    <LocalizedCategoryAttribute("Appearance") _
    , System.ComponentModel.Browsable(False) _
    , System.ComponentModel.DefaultValue("") _
    , LocalizedDisplayName("LayerInfoSubtype") _
    , LocalizedDescriptionAttribute("DescAttLayerInfoSubtype")> _
    Public Property Subtype() As String
        Get
            Subtype = msSubtype
        End Get
        Set(ByVal Value As String)
            msSubtype = Value
        End Set
    End Property

    <LocalizedCategoryAttribute("Snapping") _
    , System.ComponentModel.ReadOnly(False) _
    , ClassicSnapping() _
    , System.ComponentModel.DefaultValue(StepInfo.enumChangeState.Unchanged) _
    , RefreshProperties(RefreshProperties.All) _
    , LocalizedDisplayName("LayerInfoAllSnapping") _
    , LocalizedDescriptionAttribute("DescAttLayerInfoAllSnapping")> _
    Public Property AllSnapping() As StepInfo.enumChangeState
        Get
            AllSnapping = mAllSnapping
        End Get
        Set(ByVal Value As StepInfo.enumChangeState)
            ' Writing AllSnapping overwrites Vertex, Edge and End, and RefreshProperties.All makes
            ' the grid reread them. Setting one of those later does not change AllSnapping, so the
            ' two can disagree; output uses only the three members.
            mAllSnapping = Value
            mVertex = mAllSnapping
            mEdge = mAllSnapping
            mEnd = mAllSnapping
        End Set
    End Property

    <LocalizedCategoryAttribute("Snapping") _
    , System.ComponentModel.ReadOnly(False) _
    , ClassicSnapping() _
    , System.ComponentModel.DefaultValue(StepInfo.enumChangeState.Unchanged) _
    , LocalizedDisplayName("LayerInfoVertex") _
    , LocalizedDescriptionAttribute("DescAttLayerInfoVertex")> _
    Public Property [Vertex]() As StepInfo.enumChangeState
        Get
            [Vertex] = mVertex
        End Get
        Set(ByVal Value As StepInfo.enumChangeState)
            mVertex = Value
        End Set
    End Property

    <LocalizedCategoryAttribute("Snapping") _
    , System.ComponentModel.ReadOnly(False) _
    , ClassicSnapping() _
    , System.ComponentModel.DefaultValue(StepInfo.enumChangeState.Unchanged) _
    , LocalizedDisplayName("LayerInfoEdge") _
    , LocalizedDescriptionAttribute("DescAttLayerInfoEdge")> _
    Public Property Edge() As StepInfo.enumChangeState
        Get
            Edge = mEdge
        End Get
        Set(ByVal Value As StepInfo.enumChangeState)
            mEdge = Value
        End Set
    End Property

    <LocalizedCategoryAttribute("Snapping") _
    , System.ComponentModel.ReadOnly(False) _
    , ClassicSnapping() _
    , System.ComponentModel.DefaultValue(StepInfo.enumChangeState.Unchanged) _
    , LocalizedDisplayName("LayerInfoEnd") _
    , LocalizedDescriptionAttribute("DescAttLayerInfoEnd")> _
    Public Property [End]() As StepInfo.enumChangeState
        Get
            [End] = mEnd
        End Get
        Set(ByVal Value As StepInfo.enumChangeState)
            mEnd = Value
        End Set
    End Property

    <LocalizedCategoryAttribute("TOC") _
    , System.ComponentModel.ReadOnly(False) _
    , AlwaysVisible() _
    , ClassicSnapping() _
    , System.ComponentModel.DefaultValue(StepInfo.enumChangeState.Unchanged) _
    , RefreshProperties(RefreshProperties.All) _
    , LocalizedDisplayName("LayerInfoAllTOC") _
    , LocalizedDescriptionAttribute("DescAttLayerInfoAllTOC")> _
    Public Property AllTOC() As StepInfo.enumChangeState
        Get
            AllTOC = mAllTOC
        End Get
        Set(ByVal Value As StepInfo.enumChangeState)
            ' Same pattern as AllSnapping: the value goes into Visibility, Selectable and
            ' TOCHighlight, which are the values actually written out.
            mAllTOC = Value
            mVisible = mAllTOC
            mSelectable = mAllTOC
            mTOCHighlight = mAllTOC
        End Set
    End Property

    <LocalizedCategoryAttribute("TOC") _
    , System.ComponentModel.ReadOnly(False) _
    , AlwaysVisible() _
    , ClassicSnapping() _
    , System.ComponentModel.DefaultValue(StepInfo.enumChangeState.Unchanged) _
    , LocalizedDisplayName("LayerInfoVisibility") _
    , LocalizedDescriptionAttribute("DescAttLayerInfoVisible")> _
    Public Property Visibility() As StepInfo.enumChangeState
        Get
            Visibility = mVisible
        End Get
        Set(ByVal Value As StepInfo.enumChangeState)
            mVisible = Value
        End Set
    End Property

    <LocalizedCategoryAttribute("TOC") _
    , System.ComponentModel.ReadOnly(False) _
    , AlwaysVisible() _
    , ClassicSnapping() _
    , System.ComponentModel.DefaultValue(StepInfo.enumChangeState.Unchanged) _
    , LocalizedDisplayName("LayerInfoSelectable") _
    , LocalizedDescriptionAttribute("DescAttLayerInfoSelectable")> _
    Public Property Selectable() As StepInfo.enumChangeState
        Get
            Selectable = mSelectable
        End Get
        Set(ByVal Value As StepInfo.enumChangeState)
            mSelectable = Value
        End Set
    End Property

    <LocalizedCategoryAttribute("TOC") _
    , System.ComponentModel.ReadOnly(False) _
    , AlwaysVisible() _
    , ClassicSnapping() _
    , System.ComponentModel.DefaultValue(StepInfo.enumChangeState.Unchanged) _
    , LocalizedDisplayName("LayerInfoTOCHighlight") _
    , LocalizedDescriptionAttribute("DescAttLayerInfoHighlight")> _
  Public Property TOCHighlight() As StepInfo.enumChangeState
        Get
            TOCHighlight = mTOCHighlight
        End Get
        Set(ByVal Value As StepInfo.enumChangeState)
            mTOCHighlight = Value
        End Set
    End Property
#End Region

#Region "Public Methods"
    Public Sub CopyStepInfo(ByVal pStepInfoSource As IStepInfoComponentWorkflow) Implements IStepInfoComponentWorkflow.CopyStepInfo
        Call Init()
        ' DirectCast requires the source to be a LayerInfo; any other IStepInfoComponentWorkflow
        ' implementation raises InvalidCastException. AllSnapping and AllTOC are not copied and
        ' keep Init's Unchanged.
        With DirectCast(pStepInfoSource, LayerInfo)
            Me.msName = .Name
            Me.msSubtype = .Subtype
            Me.mVertex = .Vertex
            Me.mEdge = .Edge
            Me.mEnd = .End
            Me.mVisible = .Visibility
            Me.mSelectable = .Selectable
            Me.mTOCHighlight = .TOCHighlight
        End With
    End Sub

    Public Sub PopulateFromWorkflowXmlNode(ByVal pNode As System.Xml.XmlNode) Implements IStepInfoComponentWorkflow.PopulateFromWorkflowXmlNode
        Call Init()

        ' The XPath picks child elements that have a non-empty text node, so empty elements are
        ' skipped and their fields keep Init's Unchanged.
        Dim nodeList As System.Xml.XmlNodeList = pNode.SelectNodes("*[text()!='']")
        Dim xmlNode As System.Xml.XmlNode

        For Each xmlNode In nodeList
            ' Element names are matched case-sensitively; unknown elements are ignored, and if an
            ' element repeats, the last one wins.
            If xmlNode.Name.CompareTo("name") = 0 Then
                Me.msName = xmlNode.InnerText.Trim()
            ElseIf xmlNode.Name.CompareTo("visible") = 0 Then
                ' The trimmed text is converted implicitly to the enum, so numeric text such as
                ' "1" becomes that value, matching the CInt output of WriteToWorkflowXMLString;
                ' text that is not numeric raises InvalidCastException.
                Me.mVisible = xmlNode.InnerText.Trim()
            ElseIf xmlNode.Name.CompareTo("selectable") = 0 Then
                Me.mSelectable = xmlNode.InnerText.Trim()
            ElseIf xmlNode.Name.CompareTo("TOCHighlight") = 0 Then
                Me.mTOCHighlight = xmlNode.InnerText.Trim()
            ElseIf xmlNode.Name.CompareTo("snap_vertex") = 0 Then
                Me.mVertex = xmlNode.InnerText.Trim()
            ElseIf xmlNode.Name.CompareTo("snap_edge") = 0 Then
                Me.mEdge = xmlNode.InnerText.Trim()
            ElseIf xmlNode.Name.CompareTo("snap_end") = 0 Then
                Me.mEnd = xmlNode.InnerText.Trim()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends nothing when all six states are Unchanged, so the name alone is never written.
    ''' </summary>
    Public Sub WriteToWorkflowXMLString(ByVal sBuf As System.Text.StringBuilder, ByVal sIndent As String) Implements IStepInfoComponentWorkflow.WriteToWorkflowXMLString
        'If all are unchanged... nothing to do  
        If mVisible = StepInfo.enumChangeState.Unchanged And mSelectable = StepInfo.enumChangeState.Unchanged And _
            mTOCHighlight = StepInfo.enumChangeState.Unchanged And mVertex = StepInfo.enumChangeState.Unchanged And _
            mEdge = StepInfo.enumChangeState.Unchanged And mEnd = StepInfo.enumChangeState.Unchanged Then
            Exit Sub
        End If

        sBuf.Append(sIndent & "<layer>" & vbNewLine)
        ' The name goes inside CDATA so characters such as < or & need no escaping; it is written
        ' whether or not it is empty.
        sBuf.Append(sIndent & StepInfoGlobal.sTab & "<name><![CDATA[" & msName & "]]></name>" & vbNewLine)
        ' Each changed state is written as its integer value. For example, with only Visibility
        ' changed, the block holds just the layer, name and visible lines.
        If mVisible <> StepInfo.enumChangeState.Unchanged Then _
            sBuf.Append(sIndent & StepInfoGlobal.sTab & "<visible>" & CInt(mVisible) & "</visible>" & vbNewLine)
        If mSelectable <> StepInfo.enumChangeState.Unchanged Then _
            sBuf.Append(sIndent & StepInfoGlobal.sTab & "<selectable>" & CInt(mSelectable) & "</selectable>" & vbNewLine)
        If mTOCHighlight <> StepInfo.enumChangeState.Unchanged Then _
            sBuf.Append(sIndent & StepInfoGlobal.sTab & "<TOCHighlight>" & CInt(mTOCHighlight) & "</TOCHighlight>" & vbNewLine)
        If mVertex <> StepInfo.enumChangeState.Unchanged Then _
            sBuf.Append(sIndent & StepInfoGlobal.sTab & "<snap_vertex>" & CInt(mVertex) & "</snap_vertex>" & vbNewLine)
        If mEdge <> StepInfo.enumChangeState.Unchanged Then _
            sBuf.Append(sIndent & StepInfoGlobal.sTab & "<snap_edge>" & CInt(mEdge) & "</snap_edge>" & vbNewLine)
        If mEnd <> StepInfo.enumChangeState.Unchanged Then _
            sBuf.Append(sIndent & StepInfoGlobal.sTab & "<snap_end>" & CInt(mEnd) & "</snap_end>" & vbNewLine)
        sBuf.Append(sIndent & "</layer>" & vbNewLine)
    End Sub

    ''' <summary>
    ''' The early return checks the snapping states too. So when only snapping changed and
    ''' bClassicSnapping is False, the result is the name line alone, not an empty string.
    ''' </summary>
    Protected Friend Overloads Function ToStringInternal(ByVal bClassicSnapping As Boolean) As String
        'If all step info component are unchanged... nothing to do
        If mVisible = StepInfo.enumChangeState.Unchanged And mSelectable = StepInfo.enumChangeState.Unchanged And _
            mTOCHighlight = StepInfo.enumChangeState.Unchanged And mVertex = StepInfo.enumChangeState.Unchanged And _
            mEdge = StepInfo.enumChangeState.Unchanged And mEnd = StepInfo.enumChangeState.Unchanged Then
            Return ""
        End If

        Dim sBuf As New System.Text.StringBuilder(256)
        ' EnumConverter turns each state into its enum member name instead of the number used in
        ' the XML.
        Dim enumConv As New EnumConverter(GetType(StepInfo.enumChangeState))

        ' The name line is indented two spaces and each state line four, with localized labels
        ' taken from resources.
        sBuf.Append("  " & My.Resources.sStepInfoLayerName & " " & msName)
        If mVisible <> StepInfo.enumChangeState.Unchanged Then _
            sBuf.Append(vbNewLine & "    " & My.Resources.sStepInfoLayerVisible & " " & _
            CStr(enumConv.ConvertTo(mVisible, GetType(String))))
        If mSelectable <> StepInfo.enumChangeState.Unchanged Then _
            sBuf.Append(vbNewLine & "    " & My.Resources.sStepInfoLayerSelectable & " " & _
            CStr(enumConv.ConvertTo(mSelectable, GetType(String))))
        If mTOCHighlight <> StepInfo.enumChangeState.Unchanged Then _
            sBuf.Append(vbNewLine & "    " & My.Resources.sStepInfoLayerHighlight & " " & _
            CStr(enumConv.ConvertTo(mTOCHighlight, GetType(String))))
        ' The snapping lines appear only when the caller asks for them; the TOC lines are always
        ' included when changed.
        If bClassicSnapping Then
            If mVertex <> StepInfo.enumChangeState.Unchanged Then _
                sBuf.Append(vbNewLine & "    " & My.Resources.sStepInfoLayerSnapVertex & " " & _
                CStr(enumConv.ConvertTo(mVertex, GetType(String))))
            If mEdge <> StepInfo.enumChangeState.Unchanged Then _
                sBuf.Append(vbNewLine & "    " & My.Resources.sStepInfoLayerSnapEdge & " " & _
                CStr(enumConv.ConvertTo(mEdge, GetType(String))))
            If mEnd <> StepInfo.enumChangeState.Unchanged Then _
                sBuf.Append(vbNewLine & "    " & My.Resources.sStepInfoLayerSnapEnd & " " & _
                CStr(enumConv.ConvertTo(mEnd, GetType(String))))
        End If

        Return (sBuf.ToString)

    End Function

    Public Overrides Function ToString() As String
        ' The public text form always includes the snapping lines.
        Return ToStringInternal(True)
    End Function
#End Region

#Region "IClonable Implementation"
    ''' <summary>
    ''' Resets every field so that loading or copying starts from a known state; the constructors
    ''' and both population methods rely on it.
    ''' </summary>
    Private Sub Init()
        Me.msName = ""
        Me.msSubtype = ""
        Me.mAllSnapping = StepInfo.enumChangeState.Unchanged
        Me.mAllTOC = StepInfo.enumChangeState.Unchanged
        Me.mVertex = StepInfo.enumChangeState.Unchanged
        Me.mEdge = StepInfo.enumChangeState.Unchanged
        Me.mEnd = StepInfo.enumChangeState.Unchanged
        Me.mVisible = StepInfo.enumChangeState.Unchanged
        Me.mSelectable = StepInfo.enumChangeState.Unchanged
        Me.mTOCHighlight = StepInfo.enumChangeState.Unchanged
    End Sub

    Private Function CloneMe() As Object Implements System.ICloneable.Clone
        ' Goes through the copy constructor, so a clone has the name, subtype and six states,
        ' while AllSnapping and AllTOC are reset to Unchanged.
        Return New LayerInfo(Me)
    End Function

    Public Function Clone() As LayerInfo
        ' A typed wrapper over the private ICloneable implementation, so callers get a LayerInfo
        ' without casting.
        Return CType(Me.CloneMe(), LayerInfo)
    End Function
#End Region

#Region "Implement IComparable"
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        'it allows sorting collections based on feature layer name
        If TypeOf (obj) Is String Then
            ' Both sides are lowercased, so "Roads" and "roads" compare equal. A string argument
            ' lets a sorted collection be searched by name directly.
            Return Me.msName.ToLower.CompareTo(CStr(obj).ToLower)
        Else
            ' Any object that is neither a String nor a LayerInfo raises InvalidCastException, and
            ' Nothing raises NullReferenceException when .Name is read.
            Return Me.msName.ToLower.CompareTo(CType(obj, LayerInfo).Name.ToLower)
        End If
    End Function
#End Region

End Class
