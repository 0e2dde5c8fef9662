Imports System.Xml

''' <summary>
''' A feature template of a layer, with the Guid of its default construction tool, as it is kept in the
''' config file (a Template element holding templatename and tool).
''' </summary>
Public Class TemplateItemConfig
    ''' <summary>
    ''' When the XML node lacks an element, these defaults remain: an empty name and Guid.Empty for
    ''' the tool.
    ''' </summary>
    Protected msName As String = ""
    Protected mgTool As System.Guid = System.Guid.Empty

    Public Sub New(ByVal sTemplateName As String, ByVal gTool As System.Guid)
        msName = sTemplateName
        mgTool = gTool
    End Sub

    ''' <summary>
    ''' Values come only from PopulateFromConfigXmlNode, so a node without templatename or tool
    ''' keeps the field defaults above.
    ''' </summary>
    Public Sub New(ByVal xmlConfig As XmlNode)
        PopulateFromConfigXmlNode(xmlConfig)
    End Sub

    Public ReadOnly Property TemplateName() As String
        Get
            Return msName
        End Get
    End Property

    Public ReadOnly Property DefaultToolGuidAsString() As String
        Get
            Return mgTool.ToString
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return msName
    End Function

    ''' <summary>
    ''' A missing templatename keeps the current name, and an empty or missing tool keeps the
    ''' current Guid; tool text that is not in a Guid format makes New Guid throw a FormatException.
    ''' </summary>
    Public Sub PopulateFromConfigXmlNode(ByVal pNode As XmlNode)
        Dim pName As XmlNode = pNode.SelectSingleNode("templatename")
        Dim pTool As XmlNode = pNode.SelectSingleNode("tool")
        If pName IsNot Nothing Then msName = pName.InnerText.Trim
        If pTool IsNot Nothing AndAlso pTool.InnerText.Trim.Length > 0 Then mgTool = New System.Guid(pTool.InnerText.Trim)
    End Sub

    ''' <summary>
    ''' Uses the element names that PopulateFromConfigXmlNode reads, so the output reads back the
    ''' same; a tool never set is written as the Guid.Empty string and read back as Guid.Empty.
    ''' </summary>
    Public Sub WriteToConfigXMLString(ByVal sBuf As System.Text.StringBuilder, ByVal sIndent As String)
        sBuf.Append(sIndent & "<Template>" & vbCrLf)
        sBuf.Append(sIndent & StepInfoGlobal.sTab & "<templatename><![CDATA[" & msName & "]]></templatename>" & vbCrLf)
        sBuf.Append(sIndent & StepInfoGlobal.sTab & "<tool><![CDATA[" & DefaultToolGuidAsString & "]]></tool>" & vbCrLf)
        sBuf.Append(sIndent & "</Template>" & vbCrLf)
    End Sub
End Class
