' Keeps the ordered list of member template names for a composite template, on top of the base
' template's name and tool settings. The list is filled from a caller's collection, with "&"
' stripped, or from the "template" child elements of a config XML node. WriteToConfigXMLString
' writes it back out as a CTemplate fragment. Templates returns the live collection, so changes
' callers make to it show up in the next write.
Imports System.Text
Imports System.Xml

Public Class CompositeTemplateItemConfig
    Inherits TemplateItemConfig

#Region "CompositeTemplateItemConfig member variables and member functions"
    Private msTemplates As New System.Collections.Specialized.StringCollection
    ''' <summary>
    ''' Copies each incoming name with every "&amp;" removed, so "Sub&amp;Type" is stored as
    ''' "SubType". An empty collection leaves the list empty.
    ''' </summary>
    Public Sub New(ByVal sTemplateName As String, ByVal gTool As System.Guid, ByVal sTemplates As System.Collections.Specialized.StringCollection)
        MyBase.New(sTemplateName, gTool)

        With sTemplates
            Dim s As String
            'remove & from template name
            msTemplates.Clear()
            Dim strEnum As System.Collections.Specialized.StringEnumerator = sTemplates.GetEnumerator()
            While strEnum.MoveNext
                s = strEnum.Current()

                msTemplates.Add(s.Replace("&", ""))

            End While
        End With
    End Sub 'Composite template

    Public Sub New(ByVal xmlConfig As XmlNode)
        ' Calls the base class makes to PopulateFromConfigXmlNode reach the base version, not
        ' the Shadows method below, so that method is called here to fill Templates.
        MyBase.New(xmlConfig)
        Me.PopulateFromConfigXmlNode(xmlConfig)

    End Sub


    Public ReadOnly Property Templates() As System.Collections.Specialized.StringCollection
        Get
            Return msTemplates
        End Get
    End Property

    Public Shadows Sub PopulateFromConfigXmlNode(ByVal pNode As System.Xml.XmlNode)
        MyBase.PopulateFromConfigXmlNode(pNode)
        ' Clearing first means that populating again replaces the list instead of appending
        ' duplicates.
        msTemplates.Clear()

        Dim nodeList As System.Xml.XmlNodeList = pNode.SelectNodes("template")
        If nodeList.Count > 0 Then

            Dim snode As System.Xml.XmlNode
            For Each snode In nodeList
                ' Whitespace around each name is trimmed. Names are kept in document order.
                msTemplates.Add(snode.InnerText.Trim)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds the fragment in a separate buffer and appends it to sBuf only after LoadXml parses
    ''' it. If parsing fails, for example because a name contains "]]&gt;", the exception is
    ''' swallowed and nothing is written.
    ''' </summary>
    Public Overloads Sub WriteToConfigXMLString(ByVal sBuf As System.Text.StringBuilder, ByVal sIndent As String)
        Dim s As New System.Text.StringBuilder
        Dim xmlDoc As XmlDocument = New XmlDocument

        Try
            s.Append(sIndent & "<CTemplate>" & vbCrLf)
            s.Append(sIndent & sIndent & "<templatename><![CDATA[" & msName & "]]></templatename>" & vbCrLf)
            s.Append(sIndent & sIndent & "<tool><![CDATA[" & DefaultToolGuidAsString & "]]></tool>" & vbCrLf)
            For i As Integer = 0 To msTemplates.Count - 1 'sequence templates arrayList
                s.Append(sIndent & StepInfoGlobal.sTab & "<template><![CDATA[" & msTemplates(i).ToString & "]]></template>" & vbCrLf)
            Next
            s.Append(sIndent & "</CTemplate>" & vbCrLf)

            xmlDoc.LoadXml(s.ToString)

            sBuf.Append(s.ToString)
        Catch ex As Exception
        Finally
            xmlDoc = Nothing
            s = Nothing
        End Try
    End Sub
#End Region
End Class
