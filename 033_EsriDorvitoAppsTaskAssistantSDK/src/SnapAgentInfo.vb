' Holds one snap agent's name, category and change state, shows it in a property grid as a single
' dropdown value, and reads and writes it as workflow XML. Cloning goes through the overridable
' CloneMe, which uses the copy constructor and thus CopyStepInfo, so derived types can clone as
' themselves. CompareTo orders agents by name, ignoring case, against another SnapAgentInfo or a
' plain string. SnapAgentChangeStateItemConverter limits the grid value to three localized state
' names.
Imports System.ComponentModel
Imports System.Text
Imports System.Windows.Forms

''' <summary>
''' The converter makes the grid show each instance as its ToString text with a fixed dropdown of
''' state names.
''' </summary>
<Serializable(), TypeConverter(GetType(SnapAgentChangeStateItemConverter))> _
Public Class SnapAgentInfo
    Implements ICloneable, IStepInfoComponentWorkflow, IComparable
    ''Fields
    Private msCategory As String
    Protected msSnapAgent As String
    Protected mSnap As StepInfo.enumChangeState

    Public Sub New( _
        ByVal sSnapAgent As String)
        ' Agents built from a name alone fall into the "Misc" category.
        msCategory = "Misc"
        msSnapAgent = sSnapAgent
        mSnap = StepInfo.enumChangeState.Unchanged
    End Sub

    Public Sub New(ByVal sSnapAgent As String, ByVal sCategory As String)
        msCategory = sCategory
        msSnapAgent = sSnapAgent
        mSnap = StepInfo.enumChangeState.Unchanged
    End Sub

    Public Sub New( _
        ByVal sSnapAgent As String, ByVal enumSnapVal As StepInfo.enumChangeState)
        ' Chains to the name-only constructor, so the category is "Misc" here too.
        Me.New(sSnapAgent)
        mSnap = enumSnapVal
    End Sub

    Public Sub New( _
        ByVal pSnapAgentInfo As SnapAgentInfo)
        CopyStepInfo(pSnapAgentInfo)
    End Sub

    ''Properties
    <Browsable(False)> _
    Public Property Category() As String
        Get
            Return msCategory
        End Get
        Set(ByVal value As String)
            msCategory = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property SnapAgent() As String
        Get
            Return (msSnapAgent)
        End Get
        Set(ByVal sSnapAgent As String)
            msSnapAgent = sSnapAgent
        End Set
    End Property

    <Browsable(False)> _
    Public Property Snap() As StepInfo.enumChangeState
        Get
            Return (mSnap)
        End Get
        Set(ByVal enumSnapVal As StepInfo.enumChangeState)
            mSnap = enumSnapVal
        End Set
    End Property

    Public Sub CopyStepInfo(ByVal pStepInfoSource As IStepInfoComponentWorkflow) Implements IStepInfoComponentWorkflow.CopyStepInfo
        ' The source must really be a SnapAgentInfo, or the cast throws an InvalidCastException.
        Dim pSourceSnapAgent As SnapAgentInfo = pStepInfoSource

        Category = pSourceSnapAgent.Category
        SnapAgent = pSourceSnapAgent.SnapAgent
        Snap = pSourceSnapAgent.Snap

    End Sub

    Public Sub PopulateFromWorkflowXmlNode( _
        ByVal pNode As System.Xml.XmlNode) Implements IStepInfoComponentWorkflow.PopulateFromWorkflowXmlNode
        Dim pElem As System.Xml.XmlNode

        ' Expects pNode to be the snapping element written by WriteToWorkflowXMLString; a missing
        ' child leaves pElem Nothing and throws. Category is not read and keeps its constructed
        ' value.
        pElem = pNode.SelectSingleNode("snapagent")
        msSnapAgent = pElem.InnerText.Trim

        pElem = pNode.SelectSingleNode("snap")
        ' The state is stored as an integer, so text that is not numeric throws an
        ' InvalidCastException.
        mSnap = CInt(pElem.InnerText.Trim)
    End Sub

    Public Sub WriteToWorkflowXMLString( _
        ByVal sBuf As StringBuilder, _
        ByVal sIndent As String) Implements IStepInfoComponentWorkflow.WriteToWorkflowXMLString
        ' Agents left Unchanged write nothing, so a workflow read back only holds agents whose
        ' state was changed.
        If mSnap <> StepInfo.enumChangeState.Unchanged Then
            sBuf.Append(sIndent & "<snapping>" & vbCrLf)
            sBuf.Append(sIndent & StepInfoGlobal.sTab & "<snapagent><![CDATA[" & msSnapAgent & "]]></snapagent>" & vbCrLf)
            ' mSnap is written as its integer value, matching the CInt parse on reading.
            sBuf.Append(sIndent & StepInfoGlobal.sTab & "<snap>" & mSnap & "</snap>" & vbCrLf)
            sBuf.Append(sIndent & "</snapping>" & vbCrLf)
        End If
    End Sub

    Public Overrides Function ToString() As String
        ' Only the localized state name is returned, not the agent name, because it is the value
        ' the grid row shows.
        Dim oConv As New LocalizedEnumConverter(GetType(StepInfo.enumChangeState))
        Return oConv.ConvertTo(mSnap, GetType(String))
    End Function


    Protected Friend Function ToStringInternal() As String
        ' A plain EnumConverter gives the unlocalized member name, formatted as a new line, two
        ' spaces, then "name: State".
        Dim oConv As New EnumConverter(GetType(StepInfo.enumChangeState))
        Return vbCrLf & "  " & msSnapAgent & ": " & oConv.ConvertTo(mSnap, GetType(String))
    End Function

    ''       -cast to enum type
    ''       -or convert to deriving type implement this method
    Protected Friend Overridable Sub ConfigFromString(ByVal sValue As String)
        ' Inverse of ConvertToString, which writes the state as its integer text.
        Me.mSnap = CInt(sValue)
    End Sub

    Protected Friend Overridable Function ConvertToString() As String
        Return CStr(mSnap)
    End Function

    ' Specialized Clone method
    Protected Overridable Function CloneMe() As Object
        ' Derived types override this to return their own type, so both Clone and ICloneable.Clone
        ' yield that type.
        Return New SnapAgentInfo(Me)
    End Function
    Private Function Clone1() As Object Implements ICloneable.Clone
        Return CloneMe()
    End Function
    ' Type-safe Clone method
    Public Overridable Function Clone() As SnapAgentInfo
        Return CType(CloneMe(), SnapAgentInfo)
    End Function
    ' Type-safe IComparable implementation
    Public Overridable Function CompareTo(obj As Object) As Integer _
              Implements IComparable.CompareTo
        Dim nResult As Integer

        If TypeOf obj Is SnapAgentInfo Then
            ' Both names are lowercased first, so "Vertex" and "vertex" compare as 0.
            nResult = SnapAgent.ToLower.CompareTo(CType(obj, SnapAgentInfo).SnapAgent.ToLower)
        ElseIf TypeOf obj Is String Then
            nResult = SnapAgent.ToLower.CompareTo(CType(obj, String).ToLower)
        Else
            ' Any other type, including Nothing, is rejected.
            Throw New ArgumentException("The parameter must be a String or a SnapAgentInfo")
        End If
        Return nResult
    End Function
End Class

''SnapAgentChangeStateItemConverter

Public Class SnapAgentChangeStateItemConverter
    Inherits System.ComponentModel.StringConverter
    ''' <summary>
    ''' Rebuilt on each GetStandardValues call so the names follow the current localization.
    ''' </summary>
    Private arrValues As ArrayList

    Private Sub GetList()
        arrValues = Nothing
        Dim oConv As New LocalizedEnumConverter(GetType(StepInfo.enumChangeState))
        arrValues = New ArrayList
        ' Sets the dropdown order as Off, On, Unchanged.
        arrValues.Add(CStr(oConv.ConvertTo(StepInfo.enumChangeState.Off, GetType(String))))
        arrValues.Add(CStr(oConv.ConvertTo(StepInfo.enumChangeState.On, GetType(String))))
        arrValues.Add(CStr(oConv.ConvertTo(StepInfo.enumChangeState.Unchanged, GetType(String))))
    End Sub

    Public Sub New()
        MyBase.New()
        GetList()
    End Sub

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        GetList()
        Return New StandardValuesCollection(arrValues)
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        ' Exclusive values make the grid offer only this dropdown, with no free text.
        Return True
    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        ' StringConverter returns a string value as that same string.
        Return MyBase.ConvertFrom(context, culture, value)
    End Function
End Class
