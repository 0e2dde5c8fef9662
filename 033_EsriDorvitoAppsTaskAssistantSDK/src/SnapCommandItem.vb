Imports System.ComponentModel
Imports System.Text
Imports System.Xml

''' <summary>
''' Represents a snap command in a snap command collection
''' </summary>
Public Class SnapCommandItem
    Inherits SnapAgentInfo
    ''' <summary>
    ''' Identifies the item to snap. SnapAgentInfo does not carry it, so every copy path must
    ''' set it separately.
    ''' </summary>
    Protected msGuid As String

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="sSnapAgent">The snapagent name</param>
    ''' <param name="sSnapGuid">The guid of the item being snapped</param>
    ''' <param name="sSnapCategory">The category description of the item</param>
    Public Sub New(ByVal sSnapAgent As String, ByVal sSnapGuid As String, ByVal sSnapCategory As String)
        MyBase.New(sSnapAgent, sSnapCategory)
        ' guid identifier
        msGuid = sSnapGuid
    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="pSnapCmd">The snap command to initialize with</param>
    Public Sub New(ByVal pSnapCmd As SnapCommandItem)
        ' The base copy constructor runs first. CopyStepInfo then copies the base fields again
        ' and adds the guid.
        MyBase.New(pSnapCmd)
        ' Copy over the data
        CopyStepInfo(pSnapCmd)
    End Sub
    ''' <summary>
    ''' The guid identifier of the item to snap
    ''' </summary>
    ''' <value>GUID string</value>
    ''' <returns>The string guid of the item to snap</returns>
    <Browsable(False)> _
    Property SnapGuid() As String
        Get
            Return msGuid
        End Get
        Set(ByVal Value As String)
            msGuid = Value
        End Set
    End Property

    ''' <summary>
    ''' Interface implementation
    ''' </summary>
    ''' <param name="pStepInfoSource">The info that contains the information to populate from</param>
    ''' <remarks>Copy snap command information from this item</remarks>
    Public Overloads Sub CopyStepInfo(ByVal pStepInfoSource As IStepInfoComponentWorkflow)
        ' The cast comes before the base copy, so a source of any other type throws before
        ' this item changes.
        Dim pOrig As SnapCommandItem = pStepInfoSource
        MyBase.CopyStepInfo(pStepInfoSource)
        ' The guid is not part of the base copy.
        SnapGuid = pOrig.SnapGuid
    End Sub

    ''' <summary>
    ''' Interface implementation
    ''' </summary>
    ''' <param name="pNode">Xml node to populate from</param>
    ''' <remarks>The current xml node in the navigator points to the
    ''' immediate invoking section of the snapping info</remarks>
    Public Overloads Sub PopulateFromWorkflowXmlNode(ByVal pNode As XmlNode)
        ' We already know the immediate parent is a snap_cmd node, just
        ' get child nodes

        ' Agent name
        Dim pCurItemNode As XmlNode
        ' A missing snapagent or snap child makes SelectSingleNode return Nothing, and reading
        ' InnerText then throws.
        pCurItemNode = pNode.SelectSingleNode("snapagent")
        msSnapAgent = pCurItemNode.InnerText.Trim()

        ' Snap setting
        pCurItemNode = pNode.SelectSingleNode("snap")
        ' The text must be the integer form of enumChangeState that WriteToWorkflowXMLString
        ' writes. The implicit conversion turns it back into the enum.
        mSnap = pCurItemNode.InnerText.Trim()
    End Sub

    ''' <summary>
    ''' Interface implementation
    ''' </summary>
    ''' <param name="sBuf">String buffer to add content to</param>
    ''' <param name="sIndent">Indent characters</param>
    ''' <remarks>Output snapping info in interop workflow xml format</remarks>
    Public Overloads Sub WriteToWorkflowXMLString(ByVal sBuf As StringBuilder, ByVal sIndent As String)

        ' Unchanged commands are left out. On reading, those items keep whatever value the
        ' collection already had.
        If mSnap <> StepInfo.enumChangeState.Unchanged Then
            sBuf.Append(sIndent + "<snap_cmd>" + vbCrLf)
            ' CDATA lets the name contain characters such as < or & without escaping.
            sBuf.Append(sIndent + StepInfoGlobal.sTab + "<snapagent><![CDATA[" + msSnapAgent + "]]></snapagent>" + vbCrLf)
            ' The enum is written as its integer value, not its name.
            sBuf.Append(sIndent + StepInfoGlobal.sTab + "<snap>" + CStr(CInt(mSnap)) + "</snap>" + vbCrLf)
            sBuf.Append(sIndent + "</snap_cmd>" + vbCrLf)
        End If
    End Sub
End Class
