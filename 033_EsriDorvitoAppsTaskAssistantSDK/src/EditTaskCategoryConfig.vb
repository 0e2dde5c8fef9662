' Holds one edit task category name and the list of edit task names in it. The string constructor
' and Add strip '&' from what they store. The object can be filled from a config XML node and
' written back as config XML, where each task becomes its own edittask element that carries the
' category name again.
Imports System.Text
Imports System.Xml

Public Class EditTaskCategoryConfig
    Inherits CollectionBase
    Implements IStepInfoConfig

    Private msName As String


#Region "constructors"

    Public Sub New(ByVal sEditTaskCategory As String)
        ' Example: "&Modify Features" is stored as "Modify Features".
        msName = sEditTaskCategory.Replace("&", "")
    End Sub

    Public Sub New(ByVal xmlConfig As XmlNode)
        PopulateFromConfigXmlNode(xmlConfig)
    End Sub

#End Region

#Region "properties"

    Public ReadOnly Property Category() As String
        Get
            Return msName
        End Get

    End Property


#End Region


    Public Sub Add(ByVal sEditTask As String)
        List.Add(sEditTask.Replace("&", ""))

    End Sub

    Public Function EditTasks() As IList
        Return List
    End Function

    ''' <summary>
    ''' create a string for this object
    ''' </summary>
    ''' <returns>name of this edittask category</returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String

        Return msName
    End Function

    Public Sub PopulateFromConfigXmlNode(ByVal pNode As XmlNode) Implements IStepInfoConfig.PopulateFromConfigXmlNode
        ' tracking config values
        Dim eNodes As XmlNodeList = pNode.SelectNodes("*[text()!='']")    ' ignore empty element values

        For Each eNode As XmlNode In eNodes
            Select Case eNode.Name
                Case "category"
                    Me.msName = eNode.InnerText.Trim
                Case "name"
                    Me.Add(eNode.InnerText.Trim)
            End Select

        Next

    End Sub

    Public Sub WriteToConfigXMLString(ByVal sBuf As System.Text.StringBuilder, ByVal sIndent As String) Implements IStepInfoConfig.WriteToConfigXMLString

        ' An empty list writes nothing, not even the category.
        For i As Integer = 0 To List.Count - 1

            sBuf.Append(sIndent + "<edittask>" + vbCrLf)
            sBuf.Append(sIndent + Esri.Dorvito.Apps.TaskAssistantSDK.StepInfoGlobal.sTab + "<name><![CDATA[" + Me.List(i).ToString + "]]></name>" + vbCrLf)
            sBuf.Append(sIndent + Esri.Dorvito.Apps.TaskAssistantSDK.StepInfoGlobal.sTab + "<category><![CDATA[" + msName + "]]></category>" + vbCrLf)
            sBuf.Append(sIndent + "</edittask>" + vbCrLf)

        Next
    End Sub


End Class
