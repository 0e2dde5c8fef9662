Imports System.Text
Imports System.ComponentModel
Imports System.Xml
Imports Esri.Dorvito.Windows.WinForms

''' <summary>
''' Class that holds contents of a single step within a workflow.
''' </summary>
<Serializable()> _
<Editor(GetType(TemplateItemEditor), GetType(System.Drawing.Design.UITypeEditor))> _
Public Class StepTemplateInfo
    Implements IStepInfoComponentWorkflow
    Implements ICloneable
    Implements IComparable


    Private msDataFrameName As String
    Private msLayerName As String
    Private msTemplateName As String
    Private mbIsComposite As Boolean
    Private mConstructionTool As ConstructionToolItem


    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()
        ' Initialize data.
        Init()
    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="sDataFrameName">Name of this template's data frame.</param>
    ''' <param name="sLayerName">Layer name.</param>
    ''' <param name="sTemplateName">Template name.</param>
    Public Sub New(ByVal sDataFrameName As String, ByVal sLayerName As String, ByVal sTemplateName As String)
        StepInfoLogger.Log("New StepTemplateInfo")

        msDataFrameName = sDataFrameName
        ' Set through the property so that the composite flag is derived from the layer name; the
        ' other fields are stored directly.
        Me.LayerName = sLayerName
        msTemplateName = sTemplateName
        mConstructionTool = New ConstructionToolItem()
    End Sub

    ''' <summary>
    ''' Copy constructor
    ''' </summary>
    ''' <param name="pStepTemplateInfo">Object to be copied.</param>
    Public Sub New(ByVal pStepTemplateInfo As StepTemplateInfo)
        ' Init must run first: CopyStepInfo copies the tool into the existing mConstructionTool,
        ' which would otherwise be Nothing.
        Me.New()

        CopyStepInfo(pStepTemplateInfo)
    End Sub

    ''' <summary>
    ''' Data frame name.
    ''' </summary>
    ''' <value>String.</value>
    ''' <returns>String</returns>
    <Browsable(False)> _
    Public Property DataFrameName() As String
        Get
            Return msDataFrameName
        End Get
        Set(ByVal value As String)
            msDataFrameName = value
        End Set
    End Property

    ''' <summary>
    ''' Template name.
    ''' </summary>
    ''' <value>String.</value>
    ''' <returns>String</returns>
    <Browsable(False)> _
    Public Property TemplateName() As String
        Get
            Return msTemplateName
        End Get
        Set(ByVal value As String)
            msTemplateName = value
        End Set
    End Property

    ''' <summary>
    ''' Selection layer name.
    ''' </summary>
    ''' <value>String.</value>
    ''' <returns>String</returns>
    <Browsable(False)> _
    Public Property LayerName() As String
        Get
            Return msLayerName
        End Get
        Set(ByVal value As String)
            msLayerName = value
            ' Only an exact, case-sensitive match of the "#Composite#" marker marks the template
            ' as composite; a Nothing value throws here.
            If (msLayerName.CompareTo("#Composite#") = 0) Then
                mbIsComposite = True
            Else
                mbIsComposite = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Composite flag.
    ''' </summary>
    ''' <value>Boolean.</value>
    ''' <returns>Boolean</returns>
    ''' <remarks>True if this template item is a composite layer.</remarks>
    <Browsable(False)> _
    Public ReadOnly Property IsComposite() As Boolean
        Get
            Return mbIsComposite
        End Get
    End Property

    ''' <summary>
    ''' Optional construction tool for this template.
    ''' </summary>
    ''' <value>ConstructionToolItem.</value>
    ''' <returns>ConstructionToolItem</returns>
    <Browsable(False)> _
    Public Property ConstructionTool() As ConstructionToolItem
        Get
            Return mConstructionTool
        End Get
        Set(ByVal value As ConstructionToolItem)
            mConstructionTool = value
        End Set
    End Property

    ''' <summary>
    ''' Copy the contents of the given source object into this object.
    ''' </summary>
    ''' <param name="pStepInfoSource">Object to be copied.</param>
    Public Sub CopyStepInfo(ByVal pStepInfoSource As IStepInfoComponentWorkflow) Implements IStepInfoComponentWorkflow.CopyStepInfo
        ' The source must be a StepTemplateInfo or Nothing; CType throws InvalidCastException for
        ' any other type.
        Dim pStepTemplateInfoSource As StepTemplateInfo = CType(pStepInfoSource, StepTemplateInfo)

        If (Not pStepTemplateInfoSource Is Nothing) Then
            msDataFrameName = pStepTemplateInfoSource.DataFrameName
            msLayerName = pStepTemplateInfoSource.LayerName
            msTemplateName = pStepTemplateInfoSource.TemplateName
            ' The flag is copied as stored rather than derived again from the layer name.
            mbIsComposite = pStepTemplateInfoSource.IsComposite
            ' The tool's contents are copied into this object's own ConstructionToolItem, so the
            ' two objects do not share one tool instance.
            mConstructionTool.CopyStepInfo(pStepTemplateInfoSource.ConstructionTool)
        Else
            ' Set this object to default values
            Init()
        End If
    End Sub

    ''' <summary>
    ''' Load from a workflow XML file.
    ''' </summary>
    ''' <param name="pNode">XMLNode containing the definition for this object.</param>
    Public Sub PopulateFromWorkflowXmlNode(ByVal pNode As XmlNode) Implements IStepInfoComponentWorkflow.PopulateFromWorkflowXmlNode
        Dim sValue As String = pNode.InnerText
        Dim sToolArray() As String

        ' Defaults are set first, so an entry without ';' or with the wrong field count leaves an
        ' empty template.
        Init()

        If (sValue.Contains(";")) Then
            sToolArray = sValue.Split(";".ToCharArray()) 'data frame ; layer name ; template name ; tool name
            ' The entry must split into exactly four fields. "Layers;Roads;Main;" gives four, with
            ' an empty tool. A name that itself contains ';' gives five, and the whole entry is
            ' ignored.
            If (sToolArray.Length = 4) Then
                msDataFrameName = sToolArray(0)
                msLayerName = sToolArray(1)
                msTemplateName = sToolArray(2)
                ' A blank tool field keeps the default tool from Init.
                If (sToolArray(3).Trim().Length > 0) Then
                    mConstructionTool.Tool = sToolArray(3)
                End If
                If (msLayerName.CompareTo("#Composite#") = 0) Then mbIsComposite = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Add this object to a workflow XML file string.
    ''' </summary>
    ''' <param name="sBuf">String builder holding the workflow XML.</param>
    ''' <param name="sIndent">Prefix to be applied to these new lines.</param>
    Public Sub WriteToWorkflowXMLString(ByVal sBuf As StringBuilder, ByVal sIndent As String) Implements IStepInfoComponentWorkflow.WriteToWorkflowXMLString
        ' A step with no layer name is not written. The field order must match what
        ' PopulateFromWorkflowXmlNode expects when the entry is read back.
        If (msLayerName.Length > 0) Then
            sBuf.Append(sIndent & "<edit_template>" & "<![CDATA[" & msDataFrameName & ";" & msLayerName & ";" & msTemplateName & ";" & mConstructionTool.Tool & "]]>" & "</edit_template>" & vbNewLine)
        End If
    End Sub

    ''' <summary>
    ''' Not currently used.
    ''' </summary>
    ''' <param name="sValue">Object description in string form.</param>
    Protected Friend Overridable Sub ConfigFromString(ByVal sValue As String)
    End Sub

    ''' <summary>
    ''' Not currently used.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks>Not currently used.</remarks>
    Protected Friend Overridable Function ConvertToString() As String
        Return ToStringInternal()
    End Function

    ''' <summary>
    ''' Clone this object.
    ''' </summary>
    ''' <returns>Clone.</returns>
    Private Function CloneMe() As Object Implements System.ICloneable.Clone
        ' Goes through the copy constructor, so the clone gets its own ConstructionToolItem.
        Return New StepTemplateInfo(Me)
    End Function

    ''' <summary>
    ''' Clone this object, with return type.
    ''' </summary>
    ''' <returns>Clone.</returns>
    Public Shadows Function Clone() As StepTemplateInfo
        Return DirectCast(CloneMe(), StepTemplateInfo)
    End Function

    ''' <summary>
    ''' Compare with another StepTemplateInfo object.
    ''' </summary>
    ''' <param name="obj">Object to be compared.</param>
    ''' <returns>Integer</returns>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        ' Ordering uses the lower-cased ToString text. obj must be a non-Nothing StepTemplateInfo,
        ' otherwise the cast or the call throws.
        Return Me.ToString().ToLower().CompareTo(CType(obj, StepTemplateInfo).ToString().ToLower())
    End Function

    ''' <summary>
    ''' Initialize this object's properties to default values.
    ''' </summary>
    Private Sub Init()
        msDataFrameName = ""
        msLayerName = ""
        msTemplateName = ""
        mbIsComposite = False
        mConstructionTool = Nothing
        mConstructionTool = New ConstructionToolItem()
    End Sub

    ''' <summary>
    ''' String representation.
    ''' </summary>
    ''' <returns>String</returns>
    Public Overrides Function ToString() As String
        ' This returns the same resource text for every instance; ToStringInternal gives the
        ' per-step description.
        Return My.Resources.Resources.sTemplateItem
    End Function

    ''' <summary>
    ''' String representation.
    ''' </summary>
    ''' <returns>String</returns>
    Protected Friend Overridable Function ToStringInternal() As String
        Dim sbuf As String = ""

        ' An empty layer name yields an empty description, matching the case that
        ' WriteToWorkflowXMLString skips.
        If (msLayerName.Length > 0) Then
            ' A composite template shows its template name instead of the layer name.
            If (mbIsComposite) Then
                sbuf = "  " & My.Resources.Resources.sStepInfoCompositeTemplate & " " & msTemplateName
            Else
                sbuf = "  " & My.Resources.Resources.sStepInfoTemplateLayer & " " & msLayerName

                If (msTemplateName.Length > 0) Then
                    sbuf &= vbNewLine & "  " & My.Resources.Resources.sStepInfoTemplateTemplate & " " & msTemplateName
                End If
            End If

            ' Whether a tool is set is tested on Tool, but the line shows ToolName.
            If (mConstructionTool.Tool.Length > 0) Then
                sbuf &= vbNewLine & "  " & My.Resources.Resources.sStepInfoTemplateTool & " " & mConstructionTool.ToolName
            End If
        End If

        Return sbuf
    End Function
End Class
