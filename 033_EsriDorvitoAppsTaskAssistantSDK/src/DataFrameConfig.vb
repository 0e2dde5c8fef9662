' Holds one map's configuration: an ordered list of layer records with a name index kept beside
' it, and a separate set of composite templates keyed by template name. PopulateFromConfigXmlNode
' fills both from a map element, and WriteToConfigXMLString writes them back, layers first in list
' order and then templates. Add and AddCompositeTemplate skip names already present, so each layer
' and template name is held once when added through them.
Imports System.Collections
Imports System.Collections.Specialized
Imports System.Text
Imports System.Xml
Imports Esri.Dorvito.Common.ImageUtils

''' <summary>
''' This class represents a data frame in Task Assistant
''' </summary>
Public Class DataFrameConfig
    Inherits CollectionBase
    Implements IStepInfoConfig

    Dim msName As String
    ''' <summary>
    ''' Name index for the layer list; its keys must match the LayerName of items in List. Keys
    ''' compare case-sensitively, so 'Roads' and 'roads' count as different layers.
    ''' </summary>
    Private mHashTable As Hashtable
    ''' <summary>
    ''' Templates keyed by TemplateName; the default HybridDictionary compares keys case-sensitively
    ''' and promises no enumeration order.
    ''' </summary>
    Dim mCompositeTemplates As New HybridDictionary


    Public Sub New(ByVal sDataFrameName As String)
        msName = sDataFrameName
        mHashTable = New Hashtable
    End Sub

    Public ReadOnly Property DataFrameName() As String
        Get
            Return msName
        End Get
    End Property

    ''' <summary>
    ''' A later layer with an existing name is dropped without notice; the first one added is kept.
    ''' </summary>
    Public Sub Add(ByVal Layer As LayerItemConfig)
        If Not Me.Contains(Layer.LayerName) Then
            mHashTable.Add(Layer.LayerName, Layer.LayerName)
            List.Add(Layer)
        End If
    End Sub

    Public Sub Remove(ByVal sLayerName As String)

        Dim cItem As LayerItemConfig = Nothing
        ' The index entry is removed first, then the list item whose name matches exactly, keeping
        ' the two in step.
        If Me.Contains(sLayerName) Then
            mHashTable.Remove(sLayerName)
            For Each cItem In List
                If cItem.LayerName.CompareTo(sLayerName) = 0 Then
                    Exit For
                End If
            Next
            If Not cItem Is Nothing Then
                List.Remove(cItem)
            End If
        End If

    End Sub

    Public Sub Remove(ByVal Layer As LayerItemConfig)
        Remove(Layer.LayerName)
    End Sub

    ''' <summary>
    ''' Returns the live inner list; items added through it bypass the name index, so Contains and
    ''' GetLayer will not find them.
    ''' </summary>
    Public Function Layers() As IList
        Return List
    End Function

    Public Function Contains(ByVal sLayerName As String) As Boolean
        Return mHashTable.Contains(sLayerName)
    End Function

    Public Function GetLayer(ByVal sLayerName As String) As LayerItemConfig
        Dim pLayer As LayerItemConfig
        ' Contains is case-sensitive, so a name passes only in its stored case. The loop then
        ' matches the exact name and takes the first hit.
        If Contains(sLayerName) Then
            For Each pItm As LayerItemConfig In List
                If String.Equals(pItm.LayerName, sLayerName) Then
                    pLayer = pItm
                    Exit For
                End If
            Next
        Else
            pLayer = Nothing
        End If
        Return pLayer
    End Function

    ''' <summary>
    ''' Adds a composite template to the DataFrame
    ''' </summary>
    ''' <param name="template"></param>
    ''' <remarks></remarks>
    Public Sub AddCompositeTemplate(ByVal template As CompositeTemplateItemConfig)
        If Not ContainsCompositeTemplate(template.TemplateName) Then
            mCompositeTemplates.Add(template.TemplateName, template)
        End If
    End Sub

    Public Function ContainsCompositeTemplate(ByVal sTemplateName As String) As Boolean
        Return mCompositeTemplates.Contains(sTemplateName)
    End Function

    ''' <summary>
    ''' Retrieves a template from the DataFrame. Null if not found.
    ''' </summary>
    ''' <param name="sTemplateName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCompositeTemplate(ByVal sTemplateName As String) As CompositeTemplateItemConfig
        Dim template As CompositeTemplateItemConfig = Nothing
        If ContainsCompositeTemplate(sTemplateName) Then
            template = mCompositeTemplates(sTemplateName)
        End If

        Return template
    End Function

    ''' <summary>
    ''' Returns all Composite Templates configured for the data frame
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CompositeTemplates() As IList
        ' Returns a new ArrayList, so changes to it do not alter the templates held here.
        Return New ArrayList(mCompositeTemplates.Values)
    End Function

    Public Overrides Function ToString() As String
        Return msName
    End Function


    ''' <summary>
    ''' Interface Implementation for Configuration Information
    ''' </summary>
    ''' <param name="pNode"></param>
    ''' <remarks></remarks>
    Public Sub PopulateFromConfigXmlNode(ByVal pNode As System.Xml.XmlNode) Implements IStepInfoConfig.PopulateFromConfigXmlNode
        Dim pnodelist As XmlNodeList
        Dim pnode2 As XmlNode
        Dim pnode3 As XmlNode

        Try
            ' Only a non-empty mapname element matches; when none does, SelectSingleNode returns
            ' Nothing and reading InnerText throws, so the problem is logged and the map takes the
            ' not-available text as its name.
            Me.msName = pNode.SelectSingleNode("mapname[text() !='']").InnerText
        Catch ex As Exception
            StepInfoLogger.Log("<mapname> node is missing for current map")
            msName = My.Resources.sNotAvailable
        End Try

        ' Layers already held are kept and names seen before are skipped. Direct layer children
        ' and their own layer children are flattened into one list; layers nested any deeper are
        ' not read.
        pnodelist = pNode.SelectNodes("layer")
        For Each pnode2 In pnodelist
            Me.Add(New LayerItemConfig(pnode2))

            'Find sub layers within the group layer
            Dim pnodeList2 As XmlNodeList
            pnodeList2 = pnode2.SelectNodes("layer")
            If pnodeList2.Count > 0 Then
                For Each pnode3 In pnodeList2
                    Me.Add(New LayerItemConfig(pnode3))
                Next
            End If
        Next

        pnodelist = pNode.SelectNodes("CTemplate")
        For Each pnode2 In pnodelist
            Me.AddCompositeTemplate(New CompositeTemplateItemConfig(pnode2))
        Next
    End Sub

    ''' <summary>
    ''' Interface Implemntation for Configuration Information
    ''' </summary>
    ''' <param name="sBuf"></param>
    ''' <param name="sIndent"></param>
    ''' <remarks></remarks>
    Public Sub WriteToConfigXMLString(ByVal sBuf As System.Text.StringBuilder, ByVal sIndent As String) Implements IStepInfoConfig.WriteToConfigXMLString
        sBuf.Append(sIndent + "<map>" + vbCrLf)
        ' Child indentation doubles sIndent instead of adding one tab: with four spaces passed in,
        ' mapname and each layer get eight. The map name goes into CDATA without escaping.
        sBuf.Append(sIndent + sIndent + "<mapname><![CDATA[" + Me.msName + "]]></mapname>" + vbCrLf)

        Dim i As Integer
        For i = 0 To Me.List.Count - 1
            CType(Me.List(i), LayerItemConfig).WriteToConfigXMLString(sBuf, sIndent + sIndent)

        Next

        'Composite Templates
        For Each template As String In mCompositeTemplates.Keys
            CType(mCompositeTemplates.Item(template), CompositeTemplateItemConfig).WriteToConfigXMLString(sBuf, sIndent + sIndent)
        Next

        sBuf.Append(sIndent + "</map>" + vbCrLf)

    End Sub

End Class
