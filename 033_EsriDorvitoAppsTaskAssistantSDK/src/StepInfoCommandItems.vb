Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Drawing
Imports System.Text
Imports System.Xml

''' <summary>
''' Represents the configuration of a command item in a GP tool 
''' </summary>
''' <remarks>
'''  A CommandItemConfig can either represent GP Commands or ArcMap Commands. However, this
'''  class represents how GP Commands are configured for a Tool11k aka a StepInfo.
'''  This will later be derived into an ArcMapCommandItemConfig and a GPCommandItemConfig class.
'''  The "progid" attribute can take on either of two forms:
'''  The first form of the "progid" is as an ArcMap Command: "ControlProgID;Category". For example: 
'''  "esriControls.ControlsOpenDocCommand;File" for an "Open Document" ArcMap command.
'''  The second form of the "progid" is as a GP Command: "toolboxName.ToolName". 
'''  For example: "Address Locator.Create Address Locator Incremental"
''' </remarks>
<Serializable()> _
Public Class ArcCommandItemConfig
    Implements ICloneable, IComparable
    '' <summary>
    ''The ArcGIS Server GUID for the command item.  This is used for the Desktop toolbar.
    '' </summary>
    Public msGuid As String = ""
    Public msProgId As String = ""
    Public msCategory As String = My.Resources.sNotAvailable
    Public msName As String = My.Resources.sNotAvailable
    Public msMessage As String = My.Resources.sNotAvailable
    Public msCaption As String = My.Resources.sNotAvailable
    Public mBmpImage As Bitmap = Nothing
    Public msParams As String = ""
    Public mParamDlgStyle As enumParameterDialogEditStyle = enumParameterDialogEditStyle.None
    Public msParamDlgValues As String = ""
    Public msParamDlgText As String = ""
    ''' <summary>
    ''' Constructor with the Program Id. 
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' <param name="sProgid">A ArcGIS Server Command Program ID in assembly qualifier form, namely,
    ''' assemblyName.className, for example, "esriControls.ControlsOpenDocCommand".</param>
    Public Sub New(ByVal sProgid As String)
        If sProgid Is Nothing Then Throw New ArgumentNullException(My.Resources.sCommandProgIdNotNull)
        ' A semicolon at index 0 is not treated as a separator, so such a string is kept whole as
        ' the progid. "progid;category" splits into two parts. For example,
        ' "esriControls.ControlsOpenDocCommand;&File" gives progid
        ' "esriControls.ControlsOpenDocCommand" and category "File".
        If sProgid.IndexOf(";") > 0 Then
            Dim sParts() As String = Split(sProgid, ";"c)
            Select Case sParts.Length
                Case 2
                    msProgId = sParts(0)
                    msCategory = sParts(1).Replace("&", "")
                    Exit Sub
                ' The third part is dropped, so msGuid stays empty.
                Case 3 ' This will handle loading the config information from the no longer supported config xml.  That 
                    ' xml included an extra param for guid which we will throw away and create a new guid when the config is saved.
                    msProgId = sParts(0)
                    msCategory = sParts(1).Replace("&", "")
                    Exit Sub
            End Select
            ' Any other part count, such as four parts, keeps the whole string, semicolons
            ' included, as the progid and leaves the category at sNotAvailable.
            msProgId = sProgid
        Else
            msProgId = sProgid
        End If
    End Sub
    Public Sub New(ByVal sProgid As String, _
                   ByVal sCategory As String, _
                   ByVal sCaption As String, _
                   ByVal sGuid As String, _
                   ByVal sName As String, _
                   ByVal sMessage As String, _
                   ByVal sParams As String, _
                   ByVal bmpImage As Bitmap)
        msProgId = sProgid
        ' A Nothing argument keeps the field default. Ampersands are removed from category,
        ' caption, name and message, but progid, guid and params are stored unchanged.
        If Not sCategory Is Nothing Then msCategory = sCategory.Replace("&", "") '' replacing & char 7SEP09
        If Not sCaption Is Nothing Then msCaption = sCaption.Replace("&", "")
        If Not sGuid Is Nothing Then msGuid = sGuid
        If Not sName Is Nothing Then msName = sName.Replace("&", "")
        If Not sMessage Is Nothing Then msMessage = sMessage.Replace("&", "")
        If Not bmpImage Is Nothing Then mBmpImage = bmpImage
        If Not sParams Is Nothing Then msParams = sParams
    End Sub
    Public Sub New(ByVal sProgid As String, _
                   ByVal sCategory As String, _
                   ByVal sCaption As String, _
                   ByVal sGuid As String, _
                   ByVal sName As String, _
                   ByVal sMessage As String, _
                   ByVal sParams As String, _
                   ByVal bmpImage As Bitmap, _
                   ByVal style As enumParameterDialogEditStyle, _
                   ByVal sParamValues As String, _
                   ByVal sParamDlgText As String)

        ' Chaining keeps the null and ampersand handling of the eight-argument constructor. The
        ' three dialog values after it are assigned as given.
        Me.New(sProgid, sCategory, sCaption, sGuid, sName, sMessage, sParams, bmpImage)
        mParamDlgStyle = style
        msParamDlgValues = sParamValues
        msParamDlgText = sParamDlgText
    End Sub
    ''' <summary>
    ''' Copy to constructor.
    ''' </summary>
    ''' <param name="cmdItem">You can call this method with baseclass instance or a derived class instance </param>
    ''' <remarks>
    ''' </remarks>
    Public Sub New(ByVal cmdItem As ArcCommandItemConfig)
        ' The bitmap is not copied. CopyConfigInfo calls Init, which clears it, so copies and
        ' clones carry no image.
        CopyConfigInfo(cmdItem)
    End Sub
    ''' <summary>
    ''' Constructor with the XmlNode contains the configuration of the command item. 
    ''' </summary>
    ''' <param name="xmlCmdConfig">The Xml configuration, for example:
    ''' <code>&lt;cmditem&gt;
    ''' &lt;progid&gt;dataeditor.AutoAttach&lt;/progid&gt;
    ''' &lt;category&gt;Editor&lt;/category&gt;
    ''' &lt;name&gt;Auto Attach&lt;/name&gt;
    ''' &lt;message&gt;Shows the Auto Attach window.&lt;/message&gt;
    ''' &lt;caption&gt;Auto Attach&lt;/caption&gt;
    ''' &lt;/cmditem&gt;
    ''' </code>
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Public Sub New(ByVal xmlCmdConfig As XmlNode)
        ' Init runs first, so elements that are absent or empty keep their defaults.
        PopulateFromXmlNode(xmlCmdConfig)
    End Sub
    Public Overrides Function ToString() As String
        Dim tString As String = ""
        ' When the caption is empty or sNotAvailable it is looked up from the configured commands
        ' and stored back into msCaption, so this call can change the object. This check is
        ' case-sensitive; the one below ignores case.
        If msCaption.Length = 0 Or msCaption = My.Resources.sNotAvailable Then
            Dim cmdItm As ArcCommandItemConfig = GetConfigCmdItem()
            If Not cmdItm Is Nothing Then
                msCaption = cmdItm.msCaption
            End If
        End If
        If msCaption.Length > 0 And msCaption.ToLower.CompareTo(My.Resources.sNotAvailable.ToLower) <> 0 Then
            tString = msCaption
        Else
            ' Falls back to the progid when no usable caption was found.
            tString = msProgId
        End If
        Return tString
    End Function
    Public Function ToStringWithParams() As String
        Dim tString As String = ""
        If msCaption.Length = 0 Or msCaption = My.Resources.sNotAvailable Then
            Dim cmdItm As ArcCommandItemConfig = GetConfigCmdItem()
            If Not cmdItm Is Nothing Then
                msCaption = cmdItm.msCaption
            End If
        End If
        If msCaption.Length > 0 And msCaption.ToLower.CompareTo(My.Resources.sNotAvailable.ToLower) <> 0 Then
            tString = msCaption
        Else
            tString = msProgId
        End If
        If msParams Is Nothing Then
            msParams = String.Empty
        End If
        If msParams.Length > 0 Then
            ' Params go on a second line, after a line break and a tab, and only when non-empty.
            tString &= vbCrLf & vbTab & My.Resources.sStepInfoCommandParams & " " & msParams
        End If
        Return tString
    End Function
    Public Sub PopulateFromXmlNode(ByVal pNode As XmlNode)
        Init()
        ' The XPath test keeps only child elements with non-empty text, so empty ones such as the
        ' written <bitmap/> leave the defaults from Init. CDATA content counts as text, so the
        ' guid written in CDATA is read back here.
        Dim xmlNoChildList As XmlNodeList = pNode.SelectNodes("*[text()!='']")
        For Each xmlNode As XmlNode In xmlNoChildList
            Select Case xmlNode.Name
                Case "guid"
                    msGuid = xmlNode.InnerText.Trim
                Case "progid"
                    msProgId = xmlNode.InnerText.Trim
                Case "category"
                    msCategory = xmlNode.InnerText.Trim
                Case "name"
                    msName = xmlNode.InnerText.Trim
                Case "bitmap"
                    ' don't process bitmap entries here.                                              
                Case "message"
                    msMessage = xmlNode.InnerText.Trim
                Case "caption"
                    msCaption = xmlNode.InnerText.Trim
                Case "paramDlgStyle"
                    ' Non-numeric text makes CInt throw. The exception is not caught here and
                    ' reaches the caller.
                    mParamDlgStyle = CType(CInt(xmlNode.InnerText.Trim), enumParameterDialogEditStyle)
                Case "paramDlgValues"
                    msParamDlgValues = xmlNode.InnerText.Trim
                Case "paramDlgText"
                    msParamDlgText = xmlNode.InnerText.Trim
            End Select
        Next xmlNode
    End Sub
    ''' <summary>
    ''' Workflow output is the compact "progid;category" form that the single-string constructor
    ''' splits again. The full form writes each field as a child element.
    ''' </summary>
    Public Sub WriteToXMLString(ByVal sBuf As StringBuilder, ByVal sIndent As String, ByVal bForWorkflow As Boolean)

        If msParams Is Nothing Then
            msParams = String.Empty
        End If

        If bForWorkflow Then
            ' For workflow export, only write prog id, category and params.
            Dim sSep As String = ";"
            Dim stp As String = msProgId & sSep & msCategory
            If msParams.Length > 0 Then
                sBuf.Append(sIndent & "<arcmapcmditem params=""" & System.Security.SecurityElement.Escape(msParams) & """><![CDATA[" & stp & "]]></arcmapcmditem>" & vbCrLf)
            Else

                sBuf.Append(sIndent & "<arcmapcmditem><![CDATA[" & stp & "]]></arcmapcmditem>" & vbCrLf)
            End If
        Else

            Dim sStep As New StringBuilder
            Dim xmlDoc As New XmlDocument

            Try
                sStep.Append(sIndent & "<cmditem>" & vbCrLf)
                ' Only the guid is wrapped in CDATA. The progid is written unchanged, and the text
                ' fields lose their angle brackets through StripBrackets.
                sStep.Append(sIndent & StepInfoGlobal.sTab & "<guid><![CDATA[" & msGuid & "]]></guid>" & vbCrLf)
                sStep.Append(sIndent & StepInfoGlobal.sTab & "<progid>" & msProgId & "</progid>" & vbCrLf)
                sStep.Append(sIndent & StepInfoGlobal.sTab & "<category>" & StripBrackets(msCategory).Replace("&", "&amp;") & "</category>" & vbCrLf)
                sStep.Append(sIndent & StepInfoGlobal.sTab & "<name>" & StripBrackets(msName).Replace("&", "&amp;") & "</name>" & vbCrLf)
                sStep.Append(sIndent & StepInfoGlobal.sTab & "<bitmap/>" & vbCrLf)
                sStep.Append(sIndent & StepInfoGlobal.sTab & "<message>" & StripBrackets(msMessage).Replace("&", "&amp;") & "</message>" & vbCrLf)
                sStep.Append(sIndent & StepInfoGlobal.sTab & "<caption>" & StripBrackets(msCaption).Replace("&", "&amp;") & "</caption>" & vbCrLf)
                ' We only write out the Parameter Dialog Style if its not the default one
                If mParamDlgStyle <> enumParameterDialogEditStyle.None Then
                    sStep.Append(sIndent & StepInfoGlobal.sTab & "<paramDlgStyle>" & CStr(mParamDlgStyle) & "</paramDlgStyle>" & vbCrLf)
                End If
                ' Empty values are omitted, and Init supplies "" again on reading.
                If Not msParamDlgValues Is Nothing AndAlso msParamDlgValues.Length > 0 Then
                    sStep.Append(sIndent & StepInfoGlobal.sTab & "<paramDlgValues>" & StripBrackets(msParamDlgValues).Replace("&", "&amp;") & "</paramDlgValues>" & vbCrLf)
                End If
                If Not msParamDlgText Is Nothing AndAlso msParamDlgText.Length > 0 Then
                    sStep.Append(sIndent & StepInfoGlobal.sTab & "<paramDlgText>" & StripBrackets(msParamDlgText).Replace("&", "&amp;") & "</paramDlgText>" & vbCrLf)
                End If
                sStep.Append(sIndent & "</cmditem>" & vbCrLf)
                ' The fragment is parsed only as a check. If it is not well-formed, the exception
                ' is swallowed and nothing is appended for this item.
                xmlDoc.LoadXml(sStep.ToString)
                sBuf.Append(sStep.ToString)
            Catch ex As Exception
            Finally
                xmlDoc = Nothing
                sStep = Nothing
            End Try
        End If
    End Sub
    Public Sub CopyConfigInfo(ByVal cmdItemInfo As ArcCommandItemConfig)
        ' Init runs first so that the bitmap, which is not copied, ends up Nothing.
        Init()
        msGuid = cmdItemInfo.msGuid
        msProgId = cmdItemInfo.msProgId
        msCategory = cmdItemInfo.msCategory
        msName = cmdItemInfo.msName
        msMessage = cmdItemInfo.msMessage
        msCaption = cmdItemInfo.msCaption
        msParams = cmdItemInfo.msParams
        ' A Nothing params value from the source is stored as an empty string.
        If msParams Is Nothing Then
            msParams = String.Empty
        End If
        mParamDlgStyle = cmdItemInfo.mParamDlgStyle
        msParamDlgValues = cmdItemInfo.msParamDlgValues
        msParamDlgText = cmdItemInfo.msParamDlgText
    End Sub
    Protected Sub Init()
        msGuid = ""
        msProgId = ""
        msCategory = My.Resources.sNotAvailable
        msName = My.Resources.sNotAvailable
        msMessage = My.Resources.sNotAvailable
        msCaption = My.Resources.sNotAvailable
        mBmpImage = Nothing
        msParams = ""
        mParamDlgStyle = enumParameterDialogEditStyle.None
        msParamDlgValues = ""
        msParamDlgText = ""
    End Sub
    ''' <summary>
    ''' Looks up the configured command with the same progid, ignoring case. When the category is
    ''' known, only that category is searched, and Exit Try skips the search across all categories
    ''' even if nothing matched. Any exception yields Nothing.
    ''' </summary>
    Private Function GetConfigCmdItem() As ArcCommandItemConfig
        Dim cmdItm As ArcCommandItemConfig = Nothing
        Try
            If msCategory.Length > 0 And msCategory <> My.Resources.sNotAvailable Then
                Dim itmCol As IList = StepConfiguration.Instance.GetCommandItems(msCategory)
                For Each itm As ArcCommandItemConfig In itmCol
                    If itm.msProgId.ToLower.CompareTo(msProgId.ToLower) = 0 Then
                        cmdItm = itm
                        Exit For
                    End If
                Next
                Exit Try
            End If

            ' Without a known category, the first category whose progid dictionary holds this
            ' progid wins.
            Dim cats As IList = StepConfiguration.Instance.GetAllCommandItemCategories
            For Each cat As ArcCommandItemCategoryConfig In cats
                cmdItm = cat.ArcCommandItemFromProgid(msProgId)
                If Not cmdItm Is Nothing Then Exit For
            Next

        Catch ex As Exception

        End Try
        Return cmdItm
    End Function
    ''' <summary>
    ''' Clones go through the copy constructor, so they also drop the bitmap.
    ''' </summary>
    Protected Function CloneMe() As Object
        Return New ArcCommandItemConfig(Me)
    End Function
    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        Return CloneMe()
    End Function
    Public Function Clone() As ArcCommandItemConfig
        Return CType(CloneMe(), ArcCommandItemConfig)
    End Function
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        ' Orders by progid, ignoring case. obj must be a non-null ArcCommandItemConfig, otherwise
        ' the cast or the member access throws.
        Return msProgId.ToLower.CompareTo(CType(obj, ArcCommandItemConfig).msProgId.ToLower)
    End Function
    Protected Function StripBrackets(ByVal sItem As String) As String
        ' Removes the characters rather than escaping them, for example "a<b>c" becomes "abc".
        Return sItem.Replace("<", "").Replace(">", "")
    End Function
End Class ' ArcCommandItemConfig

''' <summary>
''' Comparer class for CommandItemConfig.
''' </summary>
''' <remarks>
''' </remarks>
Public Class ArcCommandItemConfigComparer
    Implements System.Collections.IComparer
    ''' <summary>
    ''' Order is guid, then progid, then name, each ignoring case. If either argument is not an
    ''' ArcCommandItemConfig, the pair counts as equal.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        If TypeOf x Is ArcCommandItemConfig And TypeOf y Is ArcCommandItemConfig Then
            Dim cmdItm1 As ArcCommandItemConfig = CType(x, ArcCommandItemConfig)
            Dim cmdItm2 As ArcCommandItemConfig = CType(y, ArcCommandItemConfig)
            If cmdItm1.msGuid.ToLower.CompareTo(cmdItm2.msGuid.ToLower) = 0 Then
                If cmdItm1.msProgId.ToLower.CompareTo(cmdItm2.msProgId.ToLower) = 0 Then
                    Return cmdItm1.msName.ToLower.CompareTo(cmdItm2.msName.ToLower)
                Else
                    ' progids are not the same.
                    ' in this case they want to sort the items in the
                    ' order of menu items and toolbar items. 
                    '
                    ' We will try to order them the way they appear in the Toolbar.cmx
                    ' file in the esri Support directory.  Since the progids use only a .
                    ' delimited dots, then we can split each into the first substring and 
                    ' all others.  
                    Dim nloc1 As Integer = cmdItm1.msProgId.LastIndexOf(".")
                    ' Both progids need a dot. With none, LastIndexOf returns -1 and Substring(0,
                    ' -1) throws, which is not caught here.
                    Dim sProg1 As String = cmdItm1.msProgId.Substring(0, nloc1)
                    Dim sCmdNum1 As String = cmdItm1.msProgId.Substring(nloc1 + 1)

                    Dim nloc2 As Integer = cmdItm2.msProgId.LastIndexOf(".")
                    Dim sProg2 As String = cmdItm2.msProgId.Substring(0, nloc2)
                    Dim sCmdNum2 As String = cmdItm2.msProgId.Substring(nloc2 + 1)

                    ' With the same prefix the suffixes compare as numbers, so "Tools.9" sorts
                    ' before "Tools.10", where a string comparison would put "10" first.
                    If sProg1.ToLower.CompareTo(sProg2.ToLower) = 0 Then
                        ' if the first part of the progids are the same then
                        ' try to parse them as integers.  This works fine when
                        ' sorting items from toolbars, but it does not work
                        ' for items in menus.
                        Try
                            ' If either suffix is not a valid Int32, through format or overflow,
                            ' the pair falls back to comparing full progids as strings.
                            Dim nCmdNum1 As Integer = Convert.ToInt32(sCmdNum1)
                            Dim nCmdNum2 As Integer = Convert.ToInt32(sCmdNum2)
                            If nCmdNum1 < nCmdNum2 Then Return -1
                            If nCmdNum1 > nCmdNum2 Then Return 1
                            ' Equal numbers give 0 even when the text differs, for example
                            ' suffixes "7" and "07".
                            Return 0
                        Catch ex As Exception
                            ' compare as strings.
                            Return cmdItm1.msProgId.ToLower.CompareTo(cmdItm2.msProgId.ToLower)
                        End Try
                    Else
                        ' compare as strings.
                        Return cmdItm1.msProgId.ToLower.CompareTo(cmdItm2.msProgId.ToLower)
                    End If
                End If
            Else
                'guids are not the same.
                Return cmdItm1.msGuid.ToLower.CompareTo(cmdItm2.msGuid.ToLower)
            End If
        Else
            Return 0
        End If
    End Function
End Class

''' <summary>
'''Represents a category of CommandItemConfig
''' </summary>
''' <remarks>
''' </remarks>
Public Class ArcCommandItemCategoryConfig
    Inherits CollectionBase
    ''' <summary>
    ''' The list holds every added item, duplicates included. The two dictionaries index it by
    ''' progid and by guid.
    ''' </summary>
    Private msName As String
    Private mdictProgIds As Collections.Specialized.HybridDictionary
    Private mdictGuids As Collections.Specialized.HybridDictionary

    Public Sub New(ByVal sCategoryName As String)
        msName = sCategoryName
        ' True makes both dictionaries case-insensitive, so "Foo.Bar" and "foo.bar" are the same
        ' key.
        mdictProgIds = New Collections.Specialized.HybridDictionary(True)
        mdictGuids = New Collections.Specialized.HybridDictionary(True)
    End Sub
    Public ReadOnly Property Category() As String
        Get
            Return msName
        End Get
    End Property
    Public Sub Add(ByVal cmdItem As ArcCommandItemConfig)
        List.Add(cmdItem)
        ' Only the first item per progid and per guid is indexed. Later duplicates stay in the
        ' list, but lookups return the first. All items with an empty guid share the key "".
        If Not mdictProgIds.Contains(cmdItem.msProgId) Then
            mdictProgIds.Add(cmdItem.msProgId, cmdItem)
        End If
        If Not mdictGuids.Contains(cmdItem.msGuid) Then
            mdictGuids.Add(cmdItem.msGuid, cmdItem)
        End If
    End Sub
    Public Function ArcCommandItems() As IList
        ' This is the category's own list, not a copy, so changes to it change the category.
        Return List
    End Function
    Public Function SortedArcCommandItems() As IList
        Dim cmdItemComparer As New ArcCommandItemConfigComparer
        ' Sorts the category's own list in place and returns it, so ArcCommandItems shows the
        ' sorted order afterwards.
        Dim items As ArrayList = InnerList
        items.Sort(cmdItemComparer)
        cmdItemComparer = Nothing
        Return items
    End Function
    Public Function ContainsProgId(ByVal sProgid As String) As Boolean
        Return mdictProgIds.Contains(sProgid)
    End Function
    Public Function ContainsGuid(ByVal sGuid As String) As Boolean
        Return mdictGuids.Contains(sGuid)
    End Function
    ''' <summary>
    ''' Only captions are searched, ignoring case. For a partial match an empty sText matches every
    ''' caption, so the result is True whenever the category has items.
    ''' </summary>
    Public Function ContainsCommandsWithText(ByVal sText As String, Optional ByVal bFullMatch As Boolean = False) As Boolean
        Dim itm As ArcCommandItemConfig
        For Each itm In List
            If bFullMatch Then
                If itm.msCaption.ToLower.CompareTo(sText.ToLower) = 0 Then Return True
            Else
                If itm.msCaption.ToLower.Contains(sText.ToLower) Then Return True
            End If
        Next
        Return False
    End Function
    Public Function ArcCommandItemFromProgid(ByVal sProgid As String) As ArcCommandItemConfig
        ' A progid that is not present returns Nothing rather than throwing.
        Return CType(mdictProgIds.Item(sProgid), ArcCommandItemConfig)
    End Function
    Public Function ArcCommandItemFromGuid(ByVal sGuid As String) As ArcCommandItemConfig
        Return CType(mdictGuids.Item(sGuid), ArcCommandItemConfig)
    End Function
    Public Overrides Function ToString() As String
        Return msName
    End Function
End Class
