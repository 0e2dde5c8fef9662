''' <summary>
''' Reads step settings from a configuration XML node and writes them back as indented XML text.
''' </summary>
Public Interface IStepInfoConfig
   Sub PopulateFromConfigXmlNode(ByVal pNode As System.Xml.XmlNode)
   Sub WriteToConfigXMLString(ByVal sBuf As System.Text.StringBuilder, ByVal sIndent As String)

End Interface
