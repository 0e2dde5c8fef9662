Imports System.Xml
Imports Esri.Dorvito.Apps.TaskAssistantSDK

Namespace StepModel
    <Collection("WinForms")>
    Public Class StepRuleTests
        Private Shared Function Node(ByVal sXml As String) As XmlNode
            Dim doc As New XmlDocument()
            doc.LoadXml(sXml)
            Return doc.DocumentElement
        End Function

        <Fact>
        Public Sub EditTemplateEntryNeedsItsFourFields()
            Dim pTemplate As New StepTemplateInfo()
            pTemplate.PopulateFromWorkflowXmlNode(Node("<edit_template>Layers;#Composite#;Block;</edit_template>"))
            Assert.True(pTemplate.IsComposite)
            Assert.Equal("Block", pTemplate.TemplateName)
            Dim sb As New Text.StringBuilder()
            pTemplate.WriteToWorkflowXMLString(sb, "")
            Assert.StartsWith("<edit_template><![CDATA[Layers;#Composite#;Block;", sb.ToString())
            pTemplate.PopulateFromWorkflowXmlNode(Node("<edit_template>Layers;Roads;Main;x;y</edit_template>"))
            Assert.Equal("", pTemplate.LayerName & pTemplate.TemplateName)
        End Sub

        <Fact>
        Public Sub StepChecksItsDataFrameLayerAndTemplateAgainstTheConfiguration()
            Dim cfg As StepConfiguration = StepConfiguration.Instance
            cfg.ClearAllContent()
            Dim pLayer As New LayerItemConfig("Roads", "FeatureLayer", "Polyline")
            pLayer.AddTemplate(New TemplateItemConfig("Main road", Guid.NewGuid()))
            cfg.AddLayerItem("Main map", pLayer)
            Dim pStep As New StepInfo(Node("<task_step><name>Digitize</name><description>d</description><dataframe>Main map</dataframe>" &
                                           "<edit_template>Main map;Roads;Side road;</edit_template></task_step>"))
            pStep.TreeNode = New Windows.Forms.TreeNode(pStep.Name)
            pStep.Validate(True, False)
            Dim items As ValidationItem() = pStep.ValidationItems.Cast(Of ValidationItem)().ToArray()
            Assert.Equal("errTemplate", String.Join(",", items.Where(Function(i) i.IsError).Select(Function(i) i.ValidationType.ToString())))
            Assert.Equal("Side road", items.First(Function(i) i.IsError).GetErrorItem())
            pStep.TemplateItem.TemplateName = "Main road"
            pStep.DataFrame = "Other map"
            pStep.Validate(True, False)
            Assert.Equal("errDataFrame", String.Join(",", pStep.ValidationItems.Cast(Of ValidationItem)().Where(Function(i) i.IsError).Select(Function(i) i.ValidationType.ToString())))
        End Sub
    End Class
End Namespace
