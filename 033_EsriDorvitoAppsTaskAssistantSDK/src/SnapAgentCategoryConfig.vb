' Holds one snap agent category and the snap agent names under it, read from config XML and
' written back as XML text, while LayerInfoEventArgs passes a StepLayerInfo to event handlers.
' PopulateFromConfigXmlNode and WriteToConfigXMLString are the IStepInfoConfig pair: each written
' snapagent element holds one name with the category repeated beside it.
Imports System.Windows.Forms
Imports System.Xml
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Windows.Controls
Imports Esri.Dorvito.Windows.Components
Imports Esri.Dorvito.Common.ConfigFile


Partial Public Class LayerInfoEventArgs : Inherits EventArgs
    Private mpSteplayerInfo As StepLayerInfo

    Sub New(ByVal pStepLayerInfo As StepLayerInfo)
        mpSteplayerInfo = pStepLayerInfo
    End Sub
    Public ReadOnly Property SelectedStepLayerInfo() As StepLayerInfo
        Get
            Return mpSteplayerInfo
        End Get
    End Property
End Class 'LayerInfoEventArgs

Public Class SnapAgentCategoryConfig : Inherits CollectionBase
    Implements IStepInfoConfig

    Private msName As String

    Public Sub New(ByVal sSnapAgentCategory As String)
        ' Every "&" is removed, so "&Vertex" is stored as "Vertex".
        msName = sSnapAgentCategory.Replace("&", "")
    End Sub

    Public Sub New(ByVal xmlConfig As System.Xml.XmlNode)
        PopulateFromConfigXmlNode(xmlConfig)
    End Sub

    Public ReadOnly Property Category() As String
        Get
            Category = msName
        End Get
    End Property

    Public Sub Add(ByVal sSnapAgent As String)
        List.Add(sSnapAgent.Replace("&", ""))
    End Sub

    Public Function SnapAgents() As IList
        SnapAgents = List
    End Function

    Public Overrides Function ToString() As String
        ToString = msName
    End Function

    Public Sub PopulateFromConfigXmlNode(ByVal pNode As XmlNode) Implements IStepInfoConfig.PopulateFromConfigXmlNode

        ' Only child elements with a non-empty text node are matched, so empty elements are
        ' skipped.
        Dim nl As XmlNodeList = pNode.SelectNodes("*[text()!='']")

        For Each n As XmlNode In nl
            Select Case n.Name
                Case "category"
                    ' If several category elements appear, the last one wins.
                    msName = n.InnerText.Trim
                Case "name"
                    ' Goes through Add, so names from XML lose their "&" as well.
                    Add(n.InnerText.Trim)
            End Select
        Next 'n

    End Sub

    Public Sub WriteToConfigXMLString(ByVal sBuf As System.Text.StringBuilder, ByVal sIndent As String) Implements IStepInfoConfig.WriteToConfigXMLString
        Dim i As Integer
        ' With no agents nothing is written, so the category name is not written either.
        For i = 0 To List.Count - 1
            sBuf.Append(sIndent + "<snapagent>" + vbCrLf)
            sBuf.Append(sIndent + StepInfoGlobal.sTab + "<name><![CDATA[" + List.Item(i).ToString + "]]></name>" + vbCrLf)
            sBuf.Append(sIndent + StepInfoGlobal.sTab + "<category><![CDATA[" + msName + "]]></category>" + vbCrLf)
            sBuf.Append(sIndent + "</snapagent>" + vbCrLf)
        Next
    End Sub

End Class
