Imports System.Xml

Public Class LayerItemConfig
    Inherits System.Collections.CollectionBase
    Implements IStepInfoConfig

Dim msName As String
    Dim msType As String
    Dim msShapeType As String
    Dim mTemplates As New ArrayList
    Dim mCompositeTemplates As New Specialized.HybridDictionary

    Public Sub New(ByVal sLayerName As String, ByVal sLayerType As String, ByVal sShapeType As String)
        msName = sLayerName
        msType = sLayerType
        msShapeType = sShapeType
        If msType.Length = 0 Then
            msType = "FeatureLayer"
            msShapeType = "Point"
        End If
    End Sub

    Public Sub New(ByVal xmlConfig As XmlNode)
        'get the config info from the xmlnode
        PopulateFromConfigXmlNode(xmlConfig)
    End Sub

#Region "Public properties"
    Public ReadOnly Property LayerName() As String
        Get
            Return msName
        End Get
    End Property
    Public ReadOnly Property LayerType() As String
        Get
            Return msType
        End Get
    End Property
    Public ReadOnly Property ShapeType() As String
        Get
            Return msShapeType
        End Get
    End Property
    Public ReadOnly Property LayerSubtypes() As System.Collections.IList
        Get
            Return Me.List
        End Get
    End Property
    Public ReadOnly Property LayerTemplates() As System.Collections.IList
        Get
            Return mTemplates
        End Get
    End Property
    Public ReadOnly Property LayerCompositeTemplates() As System.Collections.Specialized.HybridDictionary
        Get
            Return mCompositeTemplates
        End Get
    End Property
#End Region

#Region "Public methods"
    Public Sub AddSubtype(ByVal sLayerSubtype As String)
        MyBase.List.Add(sLayerSubtype)
    End Sub

    Public Sub RemoveTemplateByName(ByVal sTemplateName As String, ByVal tool As Guid)
        Dim bFound As Boolean = False
        'Need to remove the template from the template catalog layer 
        'item and all the composite template catalog layer items that contain it
        Dim idx As Integer = 0
        For Each oTemplate As TemplateItemConfig In mTemplates
            If oTemplate.TemplateName.ToLower.CompareTo(sTemplateName.ToLower) = 0 And oTemplate.DefaultToolGuidAsString.ToLower.CompareTo(tool.ToString.ToLower) = 0 Then
                bFound = True
                Exit For
            End If
            idx += 1
        Next
        If bFound Then
            mTemplates.RemoveAt(idx)
        End If
    End Sub
    Public Sub AddTemplate(ByVal template As TemplateItemConfig)
        mTemplates.Add(template)
    End Sub
    Public Sub AddCompositeTemplate(ByVal sTemplateName As String, ByVal cTemplate As CompositeTemplateItemConfig)
        Dim osc As Specialized.StringCollection
        If Not mCompositeTemplates.Contains(cTemplate) Then
            osc = New Specialized.StringCollection
            osc.Add(sTemplateName.Replace("&", ""))
            mCompositeTemplates.Add(cTemplate, osc)
        Else
            osc = DirectCast(mCompositeTemplates.Item(cTemplate), Specialized.StringCollection)
            osc.Add(sTemplateName.Replace("&", ""))
        End If
    End Sub
    Public Function ContainsTemplateWithText(ByVal sText As String) As Boolean
        If sText.Length = 0 Then
            Return True
        Else
            For Each oTemplate As TemplateItemConfig In LayerTemplates
                If oTemplate.TemplateName.ToLower().Contains(sText.ToLower) Then
                    Return True
                End If
            Next
            Return False
        End If
    End Function

#End Region

#Region "Configuration file information"
    Public Overrides Function ToString() As String
        Return msName
    End Function

    Public Sub PopulateFromConfigXmlNode(pNode As XmlNode) Implements IStepInfoConfig.PopulateFromConfigXmlNode
        ' Get the configuration for this layer item
        msName = pNode.SelectSingleNode("layername").InnerText.Trim
        If Not pNode.SelectSingleNode("layertype") Is Nothing Then
            msType = pNode.SelectSingleNode("layertype").InnerText.Trim
        Else
            msType = "FeatureLayer"
            msShapeType = "Point"
        End If
        If Not pNode.SelectSingleNode("shapetype") Is Nothing Then
            msShapeType = pNode.SelectSingleNode("shapetype").InnerText.Trim
        End If

        'layer subtypes
        Dim oSubtypeNodes As XmlNodeList = pNode.SelectNodes("layersubtype")
        Dim oSubtypeNode As XmlNode
        If oSubtypeNodes.Count > 0 Then
            For Each oSubtypeNode In oSubtypeNodes
                AddSubtype(oSubtypeNode.InnerText.Trim)
            Next
        End If

        'layer templates
        Dim oTemplateNodes As XmlNodeList = pNode.SelectNodes("Template")
        Dim oTemplateNode As XmlNode
        If oTemplateNodes.Count > 0 Then
            For Each oTemplateNode In oTemplateNodes
                AddTemplate(New TemplateItemConfig(oTemplateNode))
            Next
        End If

        'layer composite templates
        oTemplateNodes = pNode.SelectNodes("layercompositetemplate")
        If oTemplateNodes.Count > 0 Then
            For Each oTemplateNode In oTemplateNodes
                'validate that we have a children node and a CTemplate node
                Dim oChildrenNode, oCTemplateNode As XmlNode
                oChildrenNode = oTemplateNode.SelectSingleNode("children")
                oCTemplateNode = oTemplateNode.SelectSingleNode("CTemplate")
                If Not oChildrenNode Is Nothing And Not oCTemplateNode Is Nothing Then
                    Dim sChildren As String = oChildrenNode.InnerText.Trim
                    Dim oCTemplate As New CompositeTemplateItemConfig(oCTemplateNode)
                    If sChildren.Contains(";") Then
                        Dim sChildArray() As String = sChildren.Split(";".ToCharArray)
                        For i As Integer = 0 To sChildArray.Length - 2
                            AddCompositeTemplate(sChildArray(i), oCTemplate)
                        Next
                    End If
                Else
                    Continue For
                End If
            Next
        End If

    End Sub

    Public Sub WriteToConfigXMLString(ByVal sBuf As System.Text.StringBuilder, ByVal sIndent As String) Implements IStepInfoConfig.WriteToConfigXMLString
        ' Create an XML node and insert it into the configuration
        Dim sbXML As New Text.StringBuilder
        Dim xmlConfig As New XmlDocument
        Try

            sbXML.Append(sIndent & "<layer>" & vbCrLf)
            sbXML.Append(sIndent & sIndent & "<layername><![CDATA[" & msName & "]]></layername>" & vbCrLf)
            sbXML.Append(sIndent & sIndent & "<layertype><![CDATA[" & msType & "]]></layertype>" & vbCrLf)
            If msShapeType.Length > 0 Then
                sbXML.Append(sIndent & sIndent & "<shapetype><![CDATA[" & msShapeType & "]]></shapetype>" & vbCrLf)
            End If

            'layer subtypes
            Dim iIndex As Integer
            For iIndex = 0 To List.Count - 1
                sbXML.Append(sIndent & StepInfoGlobal.sTab & "<layersubtype><![CDATA[" & List.Item(iIndex).ToString & "]]></layersubtype>" & vbCrLf)
            Next

            'layer templates
            For iIndex = 0 To mTemplates.Count - 1
                DirectCast(mTemplates.Item(iIndex), TemplateItemConfig).WriteToConfigXMLString(sbXML, sIndent & StepInfoGlobal.sTab)
            Next

            'layer composite templates
            Dim oLayerCompositeTemplates As Specialized.HybridDictionary = mCompositeTemplates
            Dim oCTemplate As CompositeTemplateItemConfig
            Dim oChildren As System.Collections.IEnumerable
            Dim sChildren, sChildItem As String
            For Each oCTemplate In oLayerCompositeTemplates.Keys
                oChildren = DirectCast(mCompositeTemplates.Item(oCTemplate), System.Collections.IEnumerable)
                sChildren = ""
                For Each sChildItem In oChildren
                    sChildren = sChildren & sChildItem & ";"
                Next
                sbXML.Append(sIndent & StepInfoGlobal.sTab & "<layercompositetemplate>" & vbCrLf)
                sbXML.Append(sIndent & sIndent & StepInfoGlobal.sTab & "<children><![CDATA[" & sChildren & "]]></children>" & vbCrLf)
                oCTemplate.WriteToConfigXMLString(sbXML, sIndent & sIndent & StepInfoGlobal.sTab)
                sbXML.Append(sIndent & StepInfoGlobal.sTab & "</layercompositetemplate>" & vbCrLf)
            Next

            sbXML.Append(sIndent & "</layer>" & vbCrLf)

            'Validate that the xml is OK
            xmlConfig.LoadXml(sbXML.ToString)

            'Insert this node into the configuration xml
            sBuf.Append(sbXML.ToString)

        Catch ex As Exception
            ' Catch the exception but do nothing
        Finally
            xmlConfig = Nothing
            sbXML = Nothing
        End Try
    End Sub
#End Region

End Class
