' Stores one construction tool chosen for a workflow step as a tool Guid plus a category, and
' derives a display name by looking the Guid up in the configured construction tool categories.
' Every path that sets the Guid (the constructors, the Tool setter, copying and both parsers) goes
' through SetConstructionTool, so the name is refreshed each time. Workflow XML holds the pair as
' 'guid;category' in one CDATA element, and ConfigFromString still reads an older comma-separated
' form. Sorting and ToString use the Guid and category, while ToolName and ToStringInternal give
' the resolved name.
Imports System.ComponentModel
Imports System.Collections
Imports System.Text
Imports System.Xml

''' <summary>
''' This is a description of a construction tool in the Task Assistant Workflow
''' </summary>
<Serializable()> _
<DefaultPropertyAttribute("Tool")> _
<LocalizedDescriptionAttribute("DescAttConstructionToolItem")> _
Partial Public Class ConstructionToolItem
    Implements IStepInfoComponentWorkflow, ICloneable, IComparable


    ''' <summary>
    ''' Tool Guid as stored; it is matched against configured tool Guids ignoring letter case.
    ''' </summary>
    Private msConstructionTool As String
    ''' <summary>
    ''' Display name derived from msConstructionTool; apart from resets to empty, only
    ''' SetConstructionTool writes it.
    ''' </summary>
    Private msConstructionToolName As String
    Private msCategory As String

    Public Sub New()
        msConstructionTool = ""
        msConstructionToolName = ""
        msCategory = ""
    End Sub

    Public Sub New(ByVal sConstructionTool As String)
        SetConstructionTool(sConstructionTool)
        msCategory = ""

    End Sub

    ''' <summary>
    ''' Me.New() first sets all three fields to empty, so the item is fully initialised before
    ''' copying; the name is then re-resolved from the Guid rather than copied.
    ''' </summary>
    Public Sub New(ByVal pConstructionItem As ConstructionToolItem)
        Me.New()
        CopyStepInfo(pConstructionItem)

    End Sub

    <Browsable(True)> _
    <LocalizedDisplayName("ConstructionToolName")> _
    <LocalizedDescriptionAttribute("DescAttConstructionToolName")> _
    Public ReadOnly Property ToolName() As String
        Get
            Return msConstructionToolName
        End Get
    End Property

    <Browsable(True)> _
    <LocalizedDisplayName("ConstructionToolCategory")> _
    <LocalizedDescriptionAttribute("DescAttConstructionToolCategory")> _
    Public ReadOnly Property ToolCategory() As String
        Get
            Return msCategory
        End Get
    End Property

    <Browsable(False)> _
    <Description("DescAttSelectConstructionTool")> _
    Public Property Tool() As String
        Get
            Return msConstructionTool
        End Get
        Set(ByVal value As String)
            SetConstructionTool(value)
        End Set
    End Property

    <Browsable(False)> _
    <LocalizedDescriptionAttribute("DescAttSelectConstructionToolCategory")> _
    Public Property Category() As String
        Get
            Return msCategory
        End Get
        Set(ByVal value As String)
            msCategory = value
        End Set
    End Property


    Public Sub CopyStepInfo(ByVal pStepInfoSource As IStepInfoComponentWorkflow) _
        Implements IStepInfoComponentWorkflow.CopyStepInfo

        ' CType throws InvalidCastException for any other IStepInfoComponentWorkflow type, so only
        ' Nothing reaches the Else branch, which clears every field.
        Dim pCommand As ConstructionToolItem = CType(pStepInfoSource, ConstructionToolItem)
        If Not pCommand Is Nothing Then
            SetConstructionTool(pCommand.Tool)
            msCategory = pCommand.Category
        Else
            msConstructionTool = ""
            msConstructionToolName = ""
            msCategory = ""
        End If

    End Sub

    Public Sub PopulateFromWorkflowXmlNode(ByVal pNode As System.Xml.XmlNode) _
        Implements IStepInfoComponentWorkflow.PopulateFromWorkflowXmlNode

        Dim sValue As String
        Dim msTokens() As String
        sValue = pNode.InnerText
        ' Example: InnerText '{A1};Roads' gives Guid '{A1}' and category 'Roads'. Tokens after the
        ' second are ignored, and 'x;' yields an empty category.
        If sValue.Contains(";") Then
            msTokens = sValue.Split(";".ToCharArray)
            SetConstructionTool(msTokens(0))
            msCategory = msTokens(1)
        Else
            SetConstructionTool(sValue)
            msCategory = ""
        End If

    End Sub

    Public Sub WriteToWorkflowXMLString(ByVal sBuf As System.Text.StringBuilder, ByVal sIndent As String) Implements IStepInfoComponentWorkflow.WriteToWorkflowXMLString
        ' An empty Guid is written as a self-closing element; reading that back gives empty
        ' InnerText, so the item returns to an empty tool and category.
        If msConstructionTool.Length > 0 Then
            sBuf.Append(sIndent + "<construction_tool><![CDATA[" + msConstructionTool + ";" + msCategory + "]]></construction_tool>" + vbCrLf)
        Else
            sBuf.Append(sIndent + "<construction_tool/>" + vbCrLf)
        End If

    End Sub


    Protected Friend Overridable Sub ConfigFromString(ByVal sValue As String)
        'Legacy Support
        Dim msTokens() As String
        ' An empty string leaves every field untouched, whereas the XML reader always resets the
        ' category.
        If sValue.Length > 0 Then
            If InStr(sValue, ",") > 0 Then
                msTokens = Split(sValue, ",")
                SetConstructionTool(msTokens(0))
                msCategory = msTokens(1)
            Else
                SetConstructionTool(sValue)
                msCategory = ""
            End If
        End If

    End Sub

    Protected Friend Overridable Function ConvertToString() As String
        Return ToStringInternal()
    End Function


    Private Function CloneMe() As Object Implements ICloneable.Clone
        Return New ConstructionToolItem(Me)
    End Function

    Public Function Clone() As ConstructionToolItem
        Return Me.CloneMe
    End Function

    ''' <summary>
    ''' Orders by the lower-cased 'guid;category' text, so items with the same Guid sort by
    ''' category; obj must be a ConstructionToolItem.
    ''' </summary>
    Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Return Me.ToString.ToLower.CompareTo(CType(obj, ConstructionToolItem).ToString.ToLower)

    End Function

    Protected Friend Function ToStringInternal() As String
        Return msConstructionToolName
    End Function

    Public Overrides Function ToString() As String
        Return Me.msConstructionTool & ";" & msCategory
    End Function

    ''' <summary>
    ''' Walks every category's tool list in order and stops at the first Guid match, comparing
    ''' lower-cased strings. If no category holds the Guid, the Guid itself becomes the name, so an
    ''' unknown tool still shows something; if the configuration lookup throws, the name is set to
    ''' empty instead.
    ''' </summary>
    Private Sub SetConstructionTool(ByVal sToolGuid As String)
        Me.msConstructionTool = sToolGuid

        Try
            Dim sName As String = ""
            Dim lstCats As IList
            Dim cat As ConstructionToolCategoryConfig
            Dim tool As ConstructionToolItemConfig
            Dim bFound As Boolean

            lstCats = StepConfiguration.Instance.GetAllConstructionToolCategories
            For Each cat In lstCats
                bFound = False
                For Each tool In cat.ConstructionTools
                    If tool.msGuid.ToLower.CompareTo(sToolGuid.ToLower) = 0 Then
                        sName = tool.msCaption
                        bFound = True
                        Exit For
                    End If
                Next

                If bFound Then
                    Exit For
                End If
            Next
            cat = Nothing

            If bFound = False Then
                sName = sToolGuid
            End If

            Me.msConstructionToolName = sName
        Catch ex As Exception
            Me.msConstructionToolName = ""
        End Try


    End Sub

End Class
