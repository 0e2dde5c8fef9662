Imports Esri.Dorvito.Common.CommonUtils
Imports System.Xml

''' <summary>
''' Holds the info for a single GP Tool in configuration object
''' </summary>
''' <remarks>
''' </remarks>
<System.Serializable()> Public Class GPItemConfig
	Implements System.ICloneable
	Implements IComparable


#Region "Members"

	Public msName As String = ""
	Public msDisplayName As String = ""
	Public msDescription As String = ""
	Public msCategory As String = ""
	Public msToolbox As String = ""

	Public mToolType As GPToolType

#End Region

#Region "Constructors & Destructors "


	''' <summary>
	''' Creates a new GPItem configuration object when only the GP tool name is known.
	''' </summary>
	''' <param name="sName"></param>
	''' <remarks></remarks>
	Public Sub New(ByVal sName As String)
		'Initialize member variables to default values.
		Init()

		If sName Is Nothing Then Throw New ArgumentNullException(My.Resources.sGPNameNotNull)

		Dim sTokens() As String = Nothing

		' A separator at index 0 does not count, so ";Buffer" stays whole. A semicolon wins over a
		' dot when both appear.
		If sName.IndexOf(";".ToCharArray()) > 0 Then
			sTokens = Split(sName, ";".ToCharArray())
		ElseIf sName.IndexOf(".".ToCharArray()) > 0 Then
			sTokens = Split(sName, ".".ToCharArray())
		End If

		If Not IsNothing(sTokens) Then
			' Split found a separator, so there are at least two tokens. Only the first two are
			' used. Five or more tokens fall to Case Else and keep the whole string as the name,
			' with "&" not removed.
			Select Case sTokens.Length
				Case 4 '<toolbox>;<name>;<toolType>;<category>
					msToolbox = sTokens(0)
					msName = sTokens(1).Replace("&", "")
				Case 3 '<toolbox>;<name>;<category>
					msToolbox = sTokens(0)
					msName = sTokens(1).Replace("&", "")
				Case 2 '<toolbox>;<name>
					msToolbox = sTokens(0)
					msName = sTokens(1).Replace("&", "")
				Case Else '<name> only
					msName = sName
			End Select
		Else
			msName = sName
		End If

		If msToolbox.Length > 0 And msName.Length > 0 Then
			'Try to get the rest of the items from the tools config information
			Dim gpTempItem As GPItemConfig = StepConfiguration.Instance.GetGPItem(msToolbox, msName)
			' Display name and category are copied only when the tool is found. Otherwise they
			' keep the Init defaults.
			If Not gpTempItem Is Nothing Then
				msDisplayName = gpTempItem.msDisplayName
				msCategory = gpTempItem.msCategory
			End If
		End If

	End Sub
	Public Sub New( _
			ByVal sName As String, _
			ByVal sDisplayname As String, _
			ByVal sDesc As String, _
			ByVal sCategory As String, _
			ByVal sToolbox As String, _
			ByVal ToolType As GPToolType)
		'Initialize member variables to default values.
		Init()

		' sName and sDisplayname must not be Nothing, or Replace throws.
		msName = sName.Replace("&", "")
		msDisplayName = sDisplayname.Replace("&", "")

		mToolType = ToolType

		If sDesc IsNot Nothing Then
			msDescription = sDesc.Replace("&", "")
		End If

		If sCategory IsNot Nothing Then
			msCategory = sCategory.Replace("&", "")
		Else
			' A Nothing category becomes "", not the sNotAvailable default. A Nothing description
			' keeps the default.
			msCategory = ""
		End If
		' Stored as passed. Nothing replaces the sNotAvailable default.
		msToolbox = sToolbox

	End Sub


	''' <summary>
	''' Create a new GPItem configuration
	''' </summary>
	''' <param name="sName">GPTool name (for example, Buffer_analysis</param>
	''' <param name="sDisplayname">GPTool display Name (for example Buffer</param>
	''' <param name="sDesc">GPTool description </param>
	''' <param name="sCategory">GPTool category (if none specified then set to "NotAvailable"</param>
	''' <param name="sToolbox">Toolbox to which this tool belongs (if none specified then set to "NotAvailable"</param>
	''' <remarks>
	''' </remarks>
	Public Sub New( _
			ByVal sName As String, _
			ByVal sDisplayname As String, _
			ByVal sDesc As String, _
			ByVal sCategory As String, _
			ByVal sToolbox As String, _
			ByVal sToolType As String)
		'Initialize member variables to default values.
		Init()

		msName = sName.Replace("&", "")
		msDisplayName = sDisplayname.Replace("&", "")

		mToolType = StringToToolType(sToolType)

		If sDesc IsNot Nothing Then
			msDescription = sDesc.Replace("&", "")
		End If

		If sCategory IsNot Nothing Then
			msCategory = sCategory.Replace("&", "")
		Else
			msCategory = ""
		End If
		msToolbox = sToolbox

	End Sub


	Public Sub New(ByVal gpItem As GPItemConfig)
		' CopyConfigInfo calls Init, so every field starts from the defaults before copying.
		' gpItem must not be Nothing.
		CopyConfigInfo(gpItem)
	End Sub


	''' <summary>
	''' Create a new config GPItem based on the information found in the xmlGPConfig
	''' </summary>
	''' <param name="xmlGPConfig">XML Node containing the config information for this GP 
	''' Tool</param>
	''' <remarks>This constructor is called by the configuration object to populate from
	''' config XML file.
	''' </remarks>
	Public Sub New(ByVal xmlGPConfig As XmlNode)
		' PopulateFromXmlNode calls Init first, so fields absent from the node keep the defaults.
		PopulateFromXmlNode(xmlGPConfig)
	End Sub


	Private Sub Init()
		msName = ""
		msDisplayName = ""
		mToolType = GPToolType.GPFunctionTool
		msDescription = My.Resources.sNotAvailable
		msCategory = My.Resources.sNotAvailable
		msToolbox = My.Resources.sNotAvailable
	End Sub

#End Region

	''' <summary>
	''' Returns the display name if available other wise returns the GP name
	''' </summary>
	Public Overrides Function ToString() As String
		Dim sRet As String = ""

		' Falls back to the GP name when the display name is empty or equals sNotAvailable,
		' ignoring case.
		If msDisplayName.Length > 0 And (msDisplayName.ToLower.CompareTo(My.Resources.sNotAvailable.ToLower) <> 0) Then
			sRet = msDisplayName
		Else
			sRet = msName
		End If

		Return sRet
	End Function

	''' <summary>
	''' Populate the info in this configuration object with info from the supplied 
	''' <paramref name="pNode">XML Node</paramref>
	''' </summary>
	''' <param name="pNode"></param>
	''' <remarks>called in the constructor (from Step XML node)
	''' </remarks>
	Public Sub PopulateFromXmlNode(ByVal pNode As XmlNode)
		'Initialize member variables to default values.
		Init()

		' Matches only child elements with a non-empty text node, so empty or missing elements
		' keep the Init defaults. Unknown element names are ignored, and a repeated element
		' overwrites the earlier one.
		Dim pNodeList As XmlNodeList = pNode.SelectNodes("*[text()!='']")

		For Each xnTemp As XmlNode In pNodeList
			Select Case xnTemp.Name
				Case "name"
					msName = xnTemp.InnerText.Trim
				Case "displayname"
					msDisplayName = xnTemp.InnerText.Trim
				Case "toolbox"
					msToolbox = xnTemp.InnerText.Trim
				Case "category"
					msCategory = xnTemp.InnerText.Trim
				Case "desc"
					msDescription = xnTemp.InnerText.Trim
				Case "tooltype"
					mToolType = StringToToolType(xnTemp.InnerText.Trim)
			End Select
		Next

	End Sub
	Public Sub WriteToXMLString(ByVal sBuf As Text.StringBuilder, ByVal sIndent As String, ByVal bForWorkflow As Boolean)
		If bForWorkflow Then

			' Writes "toolbox;name" in CDATA, the two-token form the String constructor splits
			' back into toolbox and name.
			Dim sArcmapItem As String = [String].Concat(StripBrackets(msToolbox), ";", msName)
			sBuf.Append([String].Concat(sIndent, "<arcmapgpitem><![CDATA[", sArcmapItem, "]]></arcmapgpitem>" & vbCrLf))
			Return
		End If

		Dim gpItemXML As Text.StringBuilder = New Text.StringBuilder()
		Dim xDoc As XmlDocument = New XmlDocument()
		Try
			gpItemXML.Append(sIndent & "<gpitem>" & vbCrLf)
			' Angle brackets are removed from values so they cannot open or close tags. Other
			' markup characters are escaped.
			gpItemXML.Append(sIndent & StepInfoGlobal.sTab & "<name>" & System.Security.SecurityElement.Escape(StripBrackets(msName)) & "</name>" & vbCrLf)
			gpItemXML.Append(sIndent & StepInfoGlobal.sTab & "<displayname>" & System.Security.SecurityElement.Escape(StripBrackets(msDisplayName)) & "</displayname>" & vbCrLf)
			gpItemXML.Append(sIndent & StepInfoGlobal.sTab & "<toolbox>" & System.Security.SecurityElement.Escape(StripBrackets(msToolbox)) & "</toolbox>" & vbCrLf)
			gpItemXML.Append(sIndent & StepInfoGlobal.sTab & "<category>" & System.Security.SecurityElement.Escape(StripBrackets(msCategory)) & "</category>" & vbCrLf)
			gpItemXML.Append(sIndent & StepInfoGlobal.sTab & "<desc>" & System.Security.SecurityElement.Escape(StripBrackets(msDescription)) & "</desc>" & vbCrLf)
			gpItemXML.Append(sIndent & StepInfoGlobal.sTab & "<tooltype>" & ToolTypeToString(mToolType) & "</tooltype>" & vbCrLf)
			gpItemXML.Append(sIndent & "</gpitem>" & vbCrLf)

			' Parsing checks the built text is well-formed. If the parse throws, the exception is
			' swallowed and nothing is appended for this item.
			xDoc.LoadXml(gpItemXML.ToString)
			sBuf.Append(gpItemXML.ToString)
		Catch ex As Exception
		Finally
			xDoc = Nothing
			gpItemXML = Nothing
		End Try

	End Sub

	Public Sub CopyConfigInfo(ByVal gpItemInfo As GPItemConfig)
		'Initialize member variables to default values.
		Init()

		msName = gpItemInfo.msName
		msDisplayName = gpItemInfo.msDisplayName
		msCategory = gpItemInfo.msCategory
		msToolbox = gpItemInfo.msToolbox
		msDescription = gpItemInfo.msDescription
		mToolType = gpItemInfo.mToolType
	End Sub

#Region "ICloneable"

	'Implements the Clone method from Icloneable interface
	Private Function CloneMe() As Object Implements System.ICloneable.Clone
		Return New GPItemConfig(Me)
	End Function

	Public Shadows Function Clone() As GPItemConfig
		Return CType(CloneMe(), GPItemConfig)
	End Function

#End Region


#Region "ICompare"
	'Implments the Compare To method from ICompare interface
	Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
		'Tell the collection class to sort the collection by this classes name property
		Return msName.ToLower.CompareTo(CType(obj, GPItemConfig).msName.ToLower)
	End Function
#End Region

	Private Function StripBrackets(ByVal sItem As String) As String
		Return sItem.Replace("<", "").Replace(">", "")
	End Function

	Private Function StringToToolType(ByVal sToolType As String) As GPToolType
		' Matching ignores case, and any unrecognised text gives GPFunctionTool. A Nothing
		' argument throws.
		If sToolType.ToLower.CompareTo("function") = 0 Then
			Return GPToolType.GPFunctionTool
		ElseIf sToolType.ToLower.CompareTo("model") = 0 Then
			Return GPToolType.GPModelTool
		ElseIf sToolType.ToLower.CompareTo("script") = 0 Then
			Return GPToolType.GPScriptTool
		ElseIf sToolType.ToLower.CompareTo("custom") = 0 Then
			Return GPToolType.GPCustomTool
		Else
			Return GPToolType.GPFunctionTool
		End If
	End Function

	Private Function ToolTypeToString(ByVal tooltype As GPToolType) As String
		Select Case tooltype
			Case GPToolType.GPFunctionTool
				Return "Function"
			Case GPToolType.GPModelTool
				Return "Model"
			Case GPToolType.GPScriptTool
				Return "Script"
			Case GPToolType.GPCustomTool
				Return "Custom"
			Case Else
				Return "Function"
		End Select
	End Function

	''' <summary>
	''' Values start at 1, so 0 is not a member. ToolTypeToString writes "Function" for it.
	''' </summary>
	Public Enum GPToolType
		GPFunctionTool = 1
		GPModelTool = 2
		GPScriptTool = 3
		GPCustomTool = 4
	End Enum
End Class
''' <summary>
''' Holds a collection of config GP Tool Info objects that belong to one toolbox. See 
''' GPConfig class for more information
''' </summary>
''' <remarks>
''' </remarks>
Public Class GPItemToolboxConfig
	Inherits CollectionBase

	Private msName As String
	Private mGPItemNames As Specialized.HybridDictionary

	Public Sub New(ByVal sToolboxName As String)
		msName = sToolboxName
		mGPItemNames = New Collections.Specialized.HybridDictionary(True)
	End Sub

	Public ReadOnly Property ToolBox() As String
		Get
			Return msName
		End Get
	End Property

	''' <summary>
	''' The list keeps every item, duplicates included. The name lookup is case-insensitive and
	''' keeps only the first item added under a name.
	''' </summary>
	Public Sub Add(ByVal gpItem As GPItemConfig)
		List.Add(gpItem)
		If Not ContainsGPName(gpItem.msName) Then
			mGPItemNames.Add(gpItem.msName, gpItem)
		End If
	End Sub

	Public Function GPItems() As IList
		Return Me.List
	End Function
	Public Function SortedGPItems() As IList
		'Tell the collection class to sort the collection by this classes names
		Dim temp As ArrayList = Me.InnerList
		' Sorts InnerList in place and returns that same list, so the order seen through GPItems
		' changes too.
		temp.Sort()
		Return temp
	End Function

	Public Function ContainsGPName(ByVal sName As String) As Boolean
		Return mGPItemNames.Contains(sName)
	End Function

	Public Function GPItemFromGPName(ByVal sName As String) As GPItemConfig
		' Returns Nothing when no item has this name.
		Return CType(mGPItemNames(sName), GPItemConfig)
	End Function

	Public Function ContainsItemsWithText(ByVal sText As String) As Boolean
		Dim bRet As Boolean = False

		Dim gpItemEnum As IEnumerator = Me.List.GetEnumerator
		Do While gpItemEnum.MoveNext
			' Case-insensitive match on the display name only. An empty sText matches any item, so
			' the result is True whenever the toolbox has items.
			If CType(gpItemEnum.Current, GPItemConfig).msDisplayName.ToLower.Contains(sText.ToLower) Then
				bRet = True
				Exit Do
			End If
		Loop

		Return bRet
	End Function


	Public Overrides Function ToString() As String
		Return msName
	End Function

End Class
''' <summary>
''' UITypeEditor for GPItem config information.
''' </summary>
''' <remarks></remarks>
Public Class GPItemEditor
	Inherits System.Drawing.Design.UITypeEditor

	Public Shared ControlInvoked As Boolean

	Public Overloads Overrides Function EditValue( _
			ByVal context As ComponentModel.ITypeDescriptorContext, _
			ByVal provider As IServiceProvider, _
			ByVal value As Object) _
			As Object

		' value must be a StepGPInfo and not Nothing, or GetItemInfo below throws.
		Dim InitialGPItems As StepGPInfo = CType(value, StepGPInfo)
		Dim outGPItems As StepGPInfo = InitialGPItems

		'check to see if the WindowsFormsEditorService can be obtained
		'from the IServiceProvider. this is our edit service which allows
		'us to show a dialog.
		Dim edSvc As System.Windows.Forms.Design.IWindowsFormsEditorService = _
			CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)

		'initialize a new instance of the type editor dialog.
		Dim GPItemDialog As GPItemEditorDlg = New GPItemEditorDlg

		'populate the dialog with all the available GP items
		GPItemDialog.AddGPItems(CType(StepConfiguration.Instance.GetAllToolboxes, StepConfiguration.STCToolboxes))

		'then add the currently selected GP items
		GPItemDialog.AddGPItemsPreSelected(InitialGPItems.GetItemInfo)

		' Without the editor service, or when the dialog is cancelled, the result is the
		' initial items.
		If Not (edSvc Is Nothing) Then
			ControlInvoked = True

			If edSvc.ShowDialog(GPItemDialog) <> System.Windows.Forms.DialogResult.Cancel Then

				'Make a new gp item array
				outGPItems = New StepGPInfo(GPItemDialog.GetGPItemsSelected)
			End If
		End If

		GPItemDialog.Dispose()
		GPItemDialog = Nothing
		Return outGPItems
	End Function

	Public Overloads Overrides Function GetEditStyle(ByVal context As ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
		' Modal only when a context with an instance exists. Otherwise the base style is used.
		If Not (context Is Nothing) Then
			If Not (context.Instance Is Nothing) Then
				Return Drawing.Design.UITypeEditorEditStyle.Modal
			End If
		End If

		Return MyBase.GetEditStyle(context)
	End Function
End Class
