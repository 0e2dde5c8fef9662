Imports System.Text
Imports System.Xml
Imports System.Drawing.Design

''' <summary>
''' Represents a collection of SnapCommandItem objects. 
''' </summary>
Public Class SnapCommandItemCollection
    Inherits SnapAgentInfoCollection

    ''' <summary>
    ''' The implicit base constructor calls Init, so a new collection starts empty.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="pColl">The collection of items to initialize with</param>
    Public Sub New(ByVal pColl As SnapCommandItemCollection)
        ' The implicit base constructor runs first. The CopyStepInfo override below then fills
        ' the list with SnapCommandItem copies, so each guid is kept.
        CopyStepInfo(pColl)
    End Sub
    ''' <summary>
    ''' Interface implementation
    ''' </summary>
    ''' <param name="pStepInfoSource">The info that contains the information to populate from</param>
    ''' <remarks>Copies snap command information from the item passed in.</remarks>
    Public Overrides Sub CopyStepInfo(ByVal pStepInfoSource As IStepInfoComponentWorkflow)
        ' Clearing first makes a copy replace the current items rather than append to them.
        Init()
        ' The source must be a SnapCommandItemCollection; any other type fails this conversion
        ' with InvalidCastException.
        Dim pOrigColl As SnapCommandItemCollection = pStepInfoSource
        For Each pOrig As SnapCommandItem In pOrigColl
            Dim pSnapCmd As New SnapCommandItem(pOrig)
            Add(pSnapCmd)
        Next
    End Sub
    ''' <summary>
    ''' Interface implementation
    ''' </summary>
    ''' <param name="pNode">Xml node to populate from</param>
    ''' <remarks>The current xml node in the navigator points to the
    ''' immediate invoking section of the snapping info</remarks>
    Public Overrides Sub PopulateFromWorkflowXmlNode(ByVal pNode As XmlNode)
        ' Only commands already in the list are updated. A snap_cmd entry whose name matches
        ' no item is logged and skipped, so reading XML never adds items.
        Dim xmlNodes As XmlNodeList = pNode.SelectNodes("*[name() = 'snap_cmd']")
        For Each xmlItem As XmlNode In xmlNodes
            ' A snap_cmd element without a snapagent child makes SelectSingleNode return
            ' Nothing, and reading InnerText then throws.
            Dim snapCmdName As String = xmlItem.SelectSingleNode("snapagent").InnerText.Trim()
            ' Find the command
            Dim snapCmd As SnapCommandItem = SnapAgentByName(snapCmdName)
            If Not snapCmd Is Nothing Then
                snapCmd.PopulateFromWorkflowXmlNode(xmlItem)
            Else
                StepInfoLogger.Log("PopulateFromWorkflowXmlNode: Invalid snapcmd name '" + snapCmdName + "'")
            End If
        Next
    End Sub
    ''' <summary>
    ''' Interface implementation
    ''' </summary>
    ''' <param name="sBuf">String buffer to add content to</param>
    ''' <param name="sIndent">Indent characters</param>
    ''' <remarks>Output snapping info in interop workflow xml format</remarks>
    Public Overrides Sub WriteToWorkflowXMLString(ByVal sBuf As StringBuilder, ByVal sIndent As String)
        ' Each item decides for itself whether to write. Items left Unchanged write nothing.
        For Each item As SnapCommandItem In List
            item.WriteToWorkflowXMLString(sBuf, sIndent)
        Next
    End Sub
    ''' <summary>
    ''' Overriding CloneMe makes Clone return a SnapCommandItemCollection of SnapCommandItem
    ''' copies rather than a base collection.
    ''' </summary>
    Protected Overrides Function CloneMe() As Object
        Return New SnapCommandItemCollection(Me)
    End Function

End Class
