Imports System
Imports System.Text
Imports System.Xml

''' <summary>
''' Represents a snap command that is parsed from a configuration file
''' </summary>
<Serializable()> _
Public Class SnapCommandItemConfig
    Implements ICloneable, IComparable

    Public msGuid As String = ""
    Public msProgId As String = ""
    ''' <summary>
    ''' Until a caption is set, it holds the "not available" resource text. ToString then falls
    ''' back to the progid.
    ''' </summary>
    Public msCaption As String = My.Resources.sNotAvailable
    ''' <summary>
    ''' Unlike the other fields, this has no initializer and stays Nothing until assigned.
    ''' </summary>
    Public msCategory As String

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="sProgid">Program ID for the command</param>
    ''' <param name="sCaption">The caption the command will display</param>
    Public Sub New(ByVal sProgid As String, ByVal sCaption As String, ByVal sCategory As String, ByVal sGuid As String)
        msProgId = sProgid
        If (sCaption Is Nothing = False) Then
            ' Removes menu accelerator markers, e.g. "&Snap" becomes "Snap".
            msCaption = sCaption.Replace("&", "")
        End If
        msCategory = ""
        If (sCategory Is Nothing = False) Then
            msCategory = sCategory
        End If
        ' A Nothing guid leaves the default "".
        If (sGuid Is Nothing = False) Then
            msGuid = sGuid
        End If
    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="cmdItem">Copy</param>
    Public Sub New(ByVal cmdItem As SnapCommandItemConfig)
        ' Copy over the data
        CopyConfigInfo(cmdItem)
    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="xmlCmdConfig">Config xml node to populate from</param>
    Public Sub New(ByVal xmlCmdConfig As XmlNode)
        ' PopulateFromXmlNode resets every field first, so values absent from the node take
        ' their defaults.
        PopulateFromXmlNode(xmlCmdConfig)
    End Sub
    ''' <summary>
    ''' Suitable for showing in a list
    ''' </summary>
    ''' <returns>The object as a string</returns>
    ''' <remarks>The caption if there is one, otherwise the progid</remarks>
    Public Overloads Overrides Function ToString() As String
        Dim ret As String = ""
        ' The caption is shown unless it is empty or equals the "not available" text, ignoring
        ' case. Otherwise the progid is used.
        If (msCaption.Length > 0) And (msCaption.ToLower().CompareTo((My.Resources.sNotAvailable.ToLower())) <> 0) Then
            ret = msCaption
        Else
            ret = msProgId
        End If
        Return ret
    End Function
    ''' <summary>
    ''' Populate this object from the xml node
    ''' </summary>
    ''' <param name="pNode">Node to populate from</param>
    Public Sub PopulateFromXmlNode(ByVal pNode As XmlNode)
        ' Resetting first keeps values from an earlier load from surviving fields the node
        ' lacks.
        Init()
        ' Only child elements with non-empty text are read. An empty element leaves its
        ' default. A whitespace-only one passes the filter and becomes "" after Trim.
        ' Unrecognized element names are ignored.
        Dim xmlNodes As XmlNodeList = pNode.SelectNodes("*[text()!='']")
        For Each xmlItem As XmlNode In xmlNodes
            Dim sName As String = xmlItem.Name
            Select Case sName
                Case "guid"
                    msGuid = xmlItem.InnerText.Trim()
                Case "progid"
                    msProgId = xmlItem.InnerText.Trim()
                Case "caption"
                    msCaption = xmlItem.InnerText.Trim()
                Case "category"
                    msCategory = xmlItem.InnerText.Trim()
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Write to configuration style xml
    ''' </summary>
    ''' <param name="sBuf">Place to write to</param>
    ''' <param name="sIndent">Indent level</param>
    ''' <param name="bForWorkflow">Write to workflow style or to configuration style</param>
    ''' <remarks>If writing for workflow the guid is used, else for 
    ''' configuration the hard coded progid is used </remarks>
    Public Sub WriteToXMLString(ByVal sBuf As StringBuilder, ByVal sIndent As String, ByVal bForWorkflow As Boolean)
        If bForWorkflow Then
            ' The workflow form refers to the command by guid alone.
            sBuf.Append(sIndent + "<snapcmditem><![CDATA[" + msGuid + "]]></snapcmditem>" + vbCrLf)
        Else
            sBuf.Append(sIndent + "<snapcmditem>" + vbCrLf)
            sBuf.Append(sIndent + StepInfoGlobal.sTab + "<guid><![CDATA[" + msGuid + "]]></guid>" + vbCrLf)
            ' The progid is written as plain text, without CDATA.
            sBuf.Append(sIndent + StepInfoGlobal.sTab + "<progid>" + msProgId + "</progid>" + vbCrLf)
            ' Angle brackets are removed from the caption and category, e.g. "<All>" becomes
            ' "All".
            sBuf.Append(sIndent + StepInfoGlobal.sTab + "<caption>" + StripBrackets(msCaption).Replace("&", "&amp;") + "</caption>" + vbCrLf)
            sBuf.Append(sIndent + StepInfoGlobal.sTab + "<category>" + StripBrackets(msCategory).Replace("&", "&amp;") + "</category>" + vbCrLf)
            sBuf.Append(sIndent + "</snapcmditem>" + vbCrLf)
        End If
    End Sub
    ''' <summary>
    ''' Initialize to a copy of cmdItem
    ''' </summary>
    ''' <param name="cmdItemInfo">Item to copy</param>
    Public Sub CopyConfigInfo(ByVal cmdItemInfo As SnapCommandItemConfig)
        Init()
        msGuid = cmdItemInfo.msGuid
        msProgId = cmdItemInfo.msProgId
        msCaption = cmdItemInfo.msCaption
        msCategory = cmdItemInfo.msCategory
    End Sub
    ''' <summary>
    ''' Initialize this object
    ''' </summary>
    Protected Sub Init()
        msGuid = ""
        msProgId = ""
        msCaption = My.Resources.sNotAvailable
        msCategory = ""
    End Sub
    ''' <summary>
    ''' Make a copy of this object
    ''' </summary>
    ''' <returns></returns>
    Protected Function CloneMe() As Object _
            Implements ICloneable.Clone
        Return New SnapCommandItemConfig(Me)
    End Function
    ''' <summary>
    ''' Make a copy of this object
    ''' </summary>
    ''' <returns>Copy of this object</returns>
    Public Shadows Function Clone() As SnapCommandItemConfig
        Return CType(CloneMe(), SnapCommandItemConfig)
    End Function
    ''' <summary>
    ''' Interface implementation so the items can be listed in a sorted order
    ''' </summary>
    ''' <param name="obj">Item to compare with</param>
    ''' <returns>Comparison result</returns>
    ''' <remarks>The items are compared by 
    ''' progid, not by the caption or the guid, since those
    ''' fields can be blank. The progid is used 
    ''' to find this command so the commands have to be
    ''' sorted on that field to predict the order.</remarks>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        ' Ordering ignores case and uses only the progid. The argument must be a
        ' SnapCommandItemConfig, or the conversion throws InvalidCastException.
        Return msProgId.ToLower().CompareTo(CType(obj, SnapCommandItemConfig).msProgId.ToLower())
    End Function
    ''' <summary>
    ''' Retrieves a string without the angle brackets around it
    ''' </summary>
    ''' <param name="sItem"></param>
    ''' <returns></returns>
    Protected Function StripBrackets(ByVal sItem As String) As String
        ' Every < and > is removed, not just a leading and trailing pair. "a<b>c" becomes
        ' "abc".
        Return sItem.Replace("<", "").Replace(">", "")
    End Function
End Class
