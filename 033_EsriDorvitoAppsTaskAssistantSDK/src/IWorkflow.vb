''' <summary>
''' Two contracts for step data held in workflow XML. Each one reads from an XmlNode, writes
''' indented XML into a StringBuilder, and copies from another instance of the same interface. Only
''' the step variant's writer takes a flag for edit templates.
''' </summary>
Public Interface IStepInfoWorkflow
   Sub PopulateFromWorkflowXmlNode(ByVal pNode As System.Xml.XmlNode)
   Sub WriteToWorkflowXMLString(ByVal sBuf As System.Text.StringBuilder, ByVal bUsingEditTemplates As Boolean, ByVal sIndent As String)
   Sub CopyStepInfo(ByVal pStepInfoSource As IStepInfoWorkflow)
End Interface
Public Interface IStepInfoComponentWorkflow
   Sub PopulateFromWorkflowXmlNode(ByVal pNode As System.Xml.XmlNode)
   Sub WriteToWorkflowXMLString(ByVal sBuf As System.Text.StringBuilder, ByVal sIndent As String)
   Sub CopyStepInfo(ByVal pStepInfoSource As IStepInfoComponentWorkflow)
End Interface
