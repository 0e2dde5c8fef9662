' Describes a construction tool as a command configuration record, adding a construction category
' to the fields inherited from ArcCommandItemConfig. Records come from explicit values, a copy of
' another record, or a config XML node; the XML constructor and PopulateFromXmlNode reset the
' record through Init before reading child elements. WriteToXMLString turns the record back into a
' constructiontask element for the config file, and ToString supplies the text shown for the tool.
Imports System.Drawing

<Serializable()> _
Public Class ConstructionToolItemConfig
    Inherits ArcCommandItemConfig

    ''' <summary>
    ''' Starts as the not-available resource text, but Init sets it to empty, so a record loaded
    ''' from XML without a constructioncategory element ends up empty.
    ''' </summary>
    Public msConstructionCategory As String = My.Resources.sNotAvailable

    Public Sub New(ByVal sProgid As String, ByVal sCategory As String, ByVal sConstructionCategory As String, ByVal sCaption As String, ByVal sGuid As String, _
      ByVal sName As String, ByVal sMessage As String, ByVal bmpImage As Bitmap)
        MyBase.New(sProgid, sCategory, sCaption, sGuid, sName, sMessage, "", bmpImage)

        msConstructionCategory = sConstructionCategory

    End Sub

    Public Sub New(ByVal cmdItem As ConstructionToolItemConfig)
        MyBase.New(cmdItem)
        CopyConfigInfo(cmdItem)
    End Sub

    'Creating a constructor to receive an xml node and set properties
    Public Sub New(ByVal xmlCmdConfig As System.Xml.XmlNode)
        MyBase.New("")
        PopulateFromXmlNode(xmlCmdConfig)
    End Sub

    ''' <summary>
    ''' Overridden to return Caption as Text
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        Dim sText As String = ""
        ' Falls back to the ProgID when the caption is empty or equals the not-available text in
        ' any letter case; msCaption must not be Nothing, as its Length is read first.
        If Me.msCaption.Length > 0 And Me.msCaption.ToLower.CompareTo(My.Resources.sNotAvailable.ToLower) <> 0 Then
            sText = Me.msCaption
        Else
            sText = Me.msProgId
        End If

        Return sText
    End Function

    Public Overloads Sub PopulateFromXmlNode(ByVal pNode As System.Xml.XmlNode)

        ' Clears values from any earlier load, so fields whose elements are absent or empty end at
        ' their Init defaults instead of keeping old data.
        Me.Init()

        Dim nltmp As System.Xml.XmlNodeList
        Dim xmlNode As System.Xml.XmlNode
        'Note any item that is empty will not be returned by this xpath selection
        nltmp = pNode.SelectNodes("*[text()!='']")

        ' Element names are matched exactly and case-sensitively; unknown elements and bitmap are
        ' skipped, and each accepted value is trimmed. A repeated element overwrites the earlier
        ' one, so the last occurrence wins.
        For Each xmlNode In nltmp
            Select Case xmlNode.Name
                Case "guid"
                    Me.msGuid = xmlNode.InnerText.Trim
                Case "progid"
                    Me.msProgId = xmlNode.InnerText.Trim
                Case "category"
                    Me.msCategory = xmlNode.InnerText.Trim
                Case "name"
                    Me.msName = xmlNode.InnerText.Trim
                Case "bitmap"
                Case "message"
                    Me.msMessage = xmlNode.InnerText.Trim
                Case "caption"
                    Me.msCaption = xmlNode.InnerText.Trim
                Case "paramDlgStyle"
                    Me.mParamDlgStyle = xmlNode.InnerText.Trim
                Case "paramDlgValues"
                    Me.msParamDlgValues = xmlNode.InnerText.Trim

                Case "constructioncategory"
                    Me.msConstructionCategory = xmlNode.InnerText.Trim
                Case Else

            End Select

        Next

    End Sub

    Public Overloads Sub WriteToXMLString(ByVal sBuf As System.Text.StringBuilder, ByVal sIndent As String, ByVal bForWorkflow As Boolean)
        If Me.msParams Is Nothing Then Me.msParams = String.Empty

        'When in config file we treat construction tools differently than ArcGIS commands
        If bForWorkflow Then
            Dim tmp As String = Me.msProgId + ";" + Me.msCategory + ";" + Me.msCaption
        Else
            Dim sCmdBuf As New System.Text.StringBuilder
            Dim xmlDoc As System.Xml.XmlDocument = New Xml.XmlDocument
            Try
                sCmdBuf.Append(sIndent + "<constructiontask>" + vbCrLf)
                ' Only the Guid is wrapped in CDATA; the other values go in as escaped text, most
                ' after StripBrackets.
                sCmdBuf.Append(sIndent + StepInfoGlobal.sTab + "<guid><![CDATA[" + Me.msGuid + "]]></guid>" + vbCrLf)
                ' SecurityElement.Escape replaces the five XML special characters, so a ProgID
                ' such as 'A&B' is written as 'A&amp;B'.
                sCmdBuf.Append(sIndent + StepInfoGlobal.sTab + "<progid>" + System.Security.SecurityElement.Escape(Me.msProgId) + "</progid>" + vbCrLf)
                sCmdBuf.Append(sIndent + StepInfoGlobal.sTab + "<category>" + System.Security.SecurityElement.Escape(StripBrackets(Me.msCategory)) + "</category>" + vbCrLf)
                sCmdBuf.Append(sIndent + StepInfoGlobal.sTab + "<constructioncategory>" + System.Security.SecurityElement.Escape(StripBrackets(Me.msConstructionCategory)) + "</constructioncategory>" + vbCrLf)
                sCmdBuf.Append(sIndent + StepInfoGlobal.sTab + "<name>" + System.Security.SecurityElement.Escape(StripBrackets(Me.msName)) + "</name>" + vbCrLf)
                sCmdBuf.Append(sIndent + StepInfoGlobal.sTab + "<bitmap/>" + vbCrLf)
                sCmdBuf.Append(sIndent + StepInfoGlobal.sTab + "<message>" + System.Security.SecurityElement.Escape(StripBrackets(Me.msMessage)) + "</message>" + vbCrLf)
                sCmdBuf.Append(sIndent + StepInfoGlobal.sTab + "<caption>" + System.Security.SecurityElement.Escape(StripBrackets(Me.msCaption)) + "</caption>" + vbCrLf)
                sCmdBuf.Append(sIndent + "</constructiontask>" + vbCrLf)
                ' Parsing the fragment in a scratch document checks that it is well-formed before
                ' anything reaches sBuf; if any step throws, the empty Catch leaves this tool out
                ' of the output and sBuf unchanged.
                xmlDoc.LoadXml(sCmdBuf.ToString)

                'Write the string to the existing xml file
                sBuf.Append(sCmdBuf.ToString)
            Catch ex As Exception
            Finally
                xmlDoc = Nothing
                sCmdBuf = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Base fields are copied first, then the one field this class adds.
    ''' </summary>
    Overloads Sub CopyConfigInfo(ByVal constructionTool As ConstructionToolItemConfig)
        MyBase.CopyConfigInfo(constructionTool)
        Me.msConstructionCategory = constructionTool.msConstructionCategory
    End Sub

    Private Overloads Sub Init()
        MyBase.Init()
        Me.msConstructionCategory = ""
    End Sub

    Overloads Function Clone() As ConstructionToolItemConfig
        Return CloneMe()
    End Function


End Class
