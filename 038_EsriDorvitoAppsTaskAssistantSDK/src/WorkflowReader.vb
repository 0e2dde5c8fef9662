' Reads task workflows from a file or an XML string, detects outdated layouts, upgrades them
' through an XSLT stylesheet when needed, and builds the step tree on an owning TaskAssistant.
' Data flows from ReadFirstNode, which gets a display name, through the FormatIsOld probes, then
' through UpgradeWorkflowXML and ConvertWorkflowXML when a probe matches, and finally through
' LoadDom and LoadWorkflow, which walks root_task and task_step nodes recursively into AddStep.
' The upgrade transform and the translation entries are loaded lazily and cached on the instance,
' so later loads reuse them. Which stylesheet gets built depends on call order: the translation
' entries exist only after a probe has reached the custom-id check, and only then is a dynamic
' stylesheet used in place of the configured file. Without a TaskAssistant, loading still
' validates the XML but adds no steps.
Imports System.Xml
Imports System.Xml.XPath

Imports Esri.Dorvito.Common.Config
Imports Esri.Dorvito.Common.IO
Imports Esri.Dorvito.Common.Logging
Imports Esri.Dorvito.Common.XML
Imports Esri.Dorvito.Windows

Friend Class WorkflowReader
    ''' <summary>
    ''' Name or path of the upgrade stylesheet, taken from configuration; set to empty when reading
    ''' the configuration throws.
    ''' </summary>
    Private msUpgradeTransformFileName As String
    ''' <summary>
    ''' Upgrade transform built on the first upgrade and reused for every later one on this
    ''' instance; it stays Nothing when building fails, so the next upgrade tries again.
    ''' </summary>
    Private mpUpgradeTransform As TransformUtil
    ''' <summary>
    ''' Owning assistant; when Nothing, no steps are added, dialogs have no parent window, and
    ''' conversion prompts are still shown.
    ''' </summary>
    Private mta As TaskAssistant
    ' hook for customer needs for versioning translation.
    Private m_CustomTransformIds As ConfigParameters

    ''' <summary>
    ''' A configuration failure must not stop construction, so it falls back to an empty transform
    ''' name and logs the error.
    ''' </summary>
    Public Sub New()
        Try
            msUpgradeTransformFileName = TAConfig.Instance.DefaultTransformFile
        Catch ex As Exception
            msUpgradeTransformFileName = ""
            LogException("InitControl, exception reading config for TransformFile:", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the parameterless constructor first so the transform name is set before the assistant
    ''' is attached.
    ''' </summary>
    Public Sub New(ByVal ta As TaskAssistant)
        Me.New()
        mta = ta
    End Sub

    ''' <summary>
    ''' Determine if the file given is in TAM workflow format based on some very crude analysis
    ''' </summary>
    ''' <param name="sFileName">String - full file path</param>
    ''' <returns>Boolean, True for TAM workflow format.</returns>
    ''' <remarks></remarks>
    Public Function IsTAMWorkflowFile(ByVal sFileName As String) As Boolean
        ' Stays False for names not ending exactly in ".xml" (a case-sensitive check) and for any
        ' load or parse error, because both catch blocks just leave the Try.
        Dim bIsTAMWorkflowFile As Boolean
        Dim xpDocFile As XPathDocument
        xpDocFile = Nothing

        Try
            If sFileName.EndsWith(".xml") Then
                xpDocFile = New XPathDocument(sFileName)
                Dim pXPathNavigator As XPathNavigator = xpDocFile.CreateNavigator()
                ' A diventryform element anywhere marks the file; otherwise a root_task or
                ' task_step child of /root does. For example, <root><task_step/></root> finds 0
                ' diventryform and 0 root_task, then 1 task_step, so it gives True.
                Dim pXPathIterator As XPathNodeIterator = pXPathNavigator.Select("//diventryform")

                If (pXPathIterator IsNot Nothing) And (pXPathIterator.Count > 0) Then
                    bIsTAMWorkflowFile = True
                Else
                    pXPathIterator = pXPathNavigator.Select("/root/root_task")
                    If (pXPathIterator IsNot Nothing) And (pXPathIterator.Count = 0) Then
                        pXPathIterator = pXPathNavigator.Select("/root/task_step")
                        If (pXPathIterator IsNot Nothing) And (pXPathIterator.Count = 0) Then
                            bIsTAMWorkflowFile = False
                        Else
                            bIsTAMWorkflowFile = True
                        End If
                    Else
                        bIsTAMWorkflowFile = True
                    End If
                End If
            End If
        Catch ex1 As XmlException
            ' something wrong with this file.
            '' assume that we should pass this to normal save load routines
            '' so that they can throw appropriate message about where we're being wrong.
            Exit Try
        Catch ex As Exception
            Exit Try
        Finally
            If xpDocFile IsNot Nothing Then
                xpDocFile = Nothing
            End If
        End Try

        Return bIsTAMWorkflowFile
    End Function

    ''' <summary>
    ''' Treats the argument as a path to load.
    ''' </summary>
    Private Function IsOldFormatWorkflowFile(ByVal sFileName As String) As Boolean
        Return FormatIsOld(sFileName, True)
    End Function

    ''' <summary>
    ''' Treats the argument as the XML text itself.
    ''' </summary>
    Private Function IsOldFormatWorkflowXML(ByVal sWorkflowXML As String) As Boolean
        Return FormatIsOld(sWorkflowXML, False)
    End Function

    ''' <summary>
    ''' Runs the same probe sequence as the string overload, but against an already parsed DOM;
    ''' LoadWorkflow uses it only to choose which error to raise. The first matching probe returns
    ''' True.
    ''' </summary>
    Private Function FormatIsOld(ByVal domWorkflow As XmlDocument) As Boolean
        Dim bIsOld As Boolean
        Dim pDiv As XmlNode
        pDiv = domWorkflow.DocumentElement.SelectSingleNode("//diventryform")
        If pDiv IsNot Nothing Then
            bIsOld = True
            Return bIsOld
        End If
        ' here we test for IDs that don't exist (rather than send the user down the garden
        ' path running down each ID, let's just run the style sheet for them!)
        Dim sXPath As String = "//task_task"
        Dim pXNode As XmlNode
        ' The leading "//" makes the search cover the whole document even though it starts from
        ' the document element.
        pXNode = domWorkflow.DocumentElement.SelectSingleNode(sXPath)
        If pXNode IsNot Nothing Then
            bIsOld = True
            Return bIsOld
        End If
        sXPath = "//arcmapcmditem[starts-with(normalize-space(translate(.,'CS','cs')),'esricore.') or " _
               & "starts-with(normalize-space(translate(.,'CS','cs')),'esrisurveycore.')]"
        ' translate lowers only uppercase C and S, so a value differing only in those letters
        ' still matches the lowercase prefixes, while any other uppercase letter makes the match
        ' fail.
        pXNode = domWorkflow.SelectSingleNode(sXPath)
        If pXNode IsNot Nothing Then
            bIsOld = True
            Return bIsOld
        End If

        ' here we test for IDs that exist but dialog is not found in TAM.
        sXPath = "//arcmapcmditem[starts-with(normalize-space(translate(.,'CS','cs')),'esriArcMapUI.MeasureTool') or " _
                & "starts-with(normalize-space(translate(.,'CS','cs')),'esriArcMapUI.Findcommand') or " _
                & "starts-with(normalize-space(translate(.,'CS','cs')),'esriArcMapUI.IdentifyTool')]"
        ' The stored value is lowered for C and S before the comparison, so an id ending in
        ' "FindCommand" becomes "Findcommand" and matches the literal, while one ending in
        ' "FINDCOMMAND" does not.
        pXNode = domWorkflow.SelectSingleNode(sXPath)
        If pXNode IsNot Nothing Then
            bIsOld = True
            Return bIsOld
        End If
        '       house cleaning test - TOC annotation IDs changed.
        sXPath = "//arcmapcmditem[starts-with(normalize-space(.),'TamChangeArcMapTOC.CParameterCmd')]"
        ' This probe and the ones after it use no translate, so their prefixes must match case
        ' exactly.
        pXNode = domWorkflow.SelectSingleNode(sXPath)
        If pXNode IsNot Nothing Then
            bIsOld = True
            Return bIsOld
        End If

        ' house cleaning test - duplicate Undo and Redo IDs. And what a horrendous mess-up I created here
        ' took a command in the wrong path when it should have been in a keymap path
        sXPath = "//arcmapcmditem[starts-with(normalize-space(.),'esriArcMapUI.SelectFeaturesTool.1;Selection;Select Features')" _
                 & " or starts-with(normalize-space(.),'esriArcMapUI.DataGraphOptionsMenuItem.5')]"
        pXNode = domWorkflow.SelectSingleNode(sXPath)
        If pXNode IsNot Nothing Then
            bIsOld = True
            Return bIsOld
        End If

        ' test for changed geoprocessor ids - aka tool names ' 5/28/2010
        sXPath = "//arcmapgpitem[starts-with(normalize-space(.),'Data Management Tools;SimplifyLine_management')" _
                 & " or starts-with(normalize-space(.),'Data Management Tools;SimplifyPolygon_management')" _
                 & " or starts-with(normalize-space(.),'Data Management Tools;SmoothLine_management')" _
                 & " or starts-with(normalize-space(.),'Data Management Tools;SmoothPolygon_management')" _
                 & " or starts-with(normalize-space(.),'Data Management Tools;SimplifyBuilding_management')" _
                 & " or  starts-with(normalize-space(.),'Data Management Tools;CollapseDualLinesToCenterline_management')" _
                 & " or starts-with(normalize-space(.),'Data Management Tools;AggregatePolygons_management')]"
        ' Checks geoprocessing tool items rather than command items; any one of the listed tool
        ' prefixes counts as old.
        pXNode = domWorkflow.SelectSingleNode(sXPath)
        If pXNode IsNot Nothing Then
            bIsOld = True
            Return bIsOld
        End If

        ' Data Management Tools;ReconcileVersion_management
        sXPath = "//arcmapgpitem[starts-with(normalize-space(.),'Data Management Tools;ReconcileVersion_management')]"
        pXNode = domWorkflow.SelectSingleNode(sXPath)
        If pXNode IsNot Nothing Then
            bIsOld = True
            Return bIsOld
        End If

        '' start customer changes 6.

        '' translate dropped items.
        If m_CustomTransformIds Is Nothing Then
            ' The translation files are read on first use only; later calls reuse the cached
            ' entries, so files changed afterwards are not seen by this instance.
            m_CustomTransformIds = GetTransformItems()
        End If

        If m_CustomTransformIds IsNot Nothing Then
            If m_CustomTransformIds.RawParameters.Count > 0 Then
                ' Builds one query that ORs a starts-with clause for each key, then cuts the
                ' trailing " or " (4 characters) and closes the bracket. Keys A and B give
                ' //arcmapcmditem[starts-with(normalize-space(.),'A') or
                ' starts-with(normalize-space(.),'B')]. The Count > 0 guard keeps the trim from
                ' cutting into the opening bracket.
                sXPath = "//arcmapcmditem["

                ' Keys are inserted verbatim inside single quotes, so a key containing a single
                ' quote makes the query invalid; here that exception propagates to the caller.
                For Each sKey As String In m_CustomTransformIds.RawParameters.Keys
                    sXPath &= "starts-with(normalize-space(.),'" & sKey & "') or "
                Next

                sXPath = sXPath.Substring(0, sXPath.Length - 4) & "]"
                pXNode = domWorkflow.SelectSingleNode(sXPath)
                If pXNode IsNot Nothing Then
                    bIsOld = True
                    Return bIsOld
                End If
            End If
        End If

        ' end customer changes 6.

        bIsOld = False
        Return bIsOld
    End Function

    ''' <summary>
    ''' The document is loaded before the Try, so a missing file or malformed XML throws to the
    ''' caller; errors raised during the probes are caught and give False.
    ''' </summary>
    Private Function FormatIsOld(ByVal sContent As String, ByVal bIsFile As Boolean) As Boolean
        Dim bIsOld As Boolean
        Dim pNodeIter As XPathNodeIterator
        Dim pDiv As XmlNode

        Dim xpDoc As XPathDocument
        xpDoc = Nothing

        ' bIsFile decides whether sContent is a path or the XML text.
        If bIsFile Then
            xpDoc = New XPathDocument(sContent)
        Else
            Dim newReader As New IO.StringReader(sContent)
            xpDoc = New XPathDocument(newReader)
        End If

        Try
            Dim pNav As XPathNavigator = xpDoc.CreateNavigator
            ' Uses the same probes, in the same order, as the DOM overload; the first hit returns
            ' True.
            pNodeIter = pNav.Select("//diventryform")
            If (pNodeIter IsNot Nothing) And (pNodeIter.Count > 0) Then
                bIsOld = True
                Return bIsOld
            End If
            ' also in old format of the workflow NODE, so see above
            pNodeIter = pNav.Select("//task_task")
            If (pNodeIter IsNot Nothing) And (pNodeIter.Count > 0) Then
                bIsOld = True
                Return bIsOld
            End If
            ' here we test for IDs that don't exist (rather than send the user down the garden
            ' path running down each ID, let's just run the style sheet for them!)
            Dim sXPath As String = "//arcmapcmditem[starts-with(normalize-space(translate(.,'CS','cs')),'esricore.') or " _
                   & "starts-with(normalize-space(translate(.,'CS','cs')),'esrisurveycore.')]"
            pNodeIter = pNav.Select(sXPath)
            If (pNodeIter IsNot Nothing) And (pNodeIter.Count > 0) Then
                bIsOld = True
                Return bIsOld
            End If

            '       house cleaning test - MeasureTool, FindCommand, IdentifyTool - ids changed.
            'error MeasureTool:2.1 to MeasureCommands:2.1.MeasureTool
            'error FindCommand:2.1 to FindCommands:2.X.FindFeaturesCommand (with parameter changes)
            'error IdentifyTool:3.1 to IdentifyAttributeCommands:2.1.IdentifyCommand
            sXPath = "//arcmapcmditem[starts-with(normalize-space(translate(.,'CS','cs')),'esriArcMapUI.MeasureTool') or " _
                    & "starts-with(normalize-space(translate(.,'CS','cs')),'esriArcMapUI.Findcommand') or " _
                    & "starts-with(normalize-space(translate(.,'CS','cs')),'esriArcMapUI.IdentifyTool')]"
            pNodeIter = pNav.Select(sXPath)
            If (pNodeIter IsNot Nothing) And (pNodeIter.Count > 0) Then
                bIsOld = True
                Return bIsOld
            End If

            '       house cleaning test - TOC annotation IDs changed.
            sXPath = "//arcmapcmditem[starts-with(normalize-space(.),'TamChangeArcMapTOC.CParameterCmd')]"
            pNodeIter = pNav.Select(sXPath)
            If (pNodeIter IsNot Nothing) And (pNodeIter.Count > 0) Then
                bIsOld = True
                Return bIsOld
            End If

            ' house cleaning test - duplicate Undo and Redo IDs. And what a horrendous mess-up I created here
            ' took a command in the wrong path when it should have been in a keymap path
            sXPath = "//arcmapcmditem[starts-with(normalize-space(.),'esriArcMapUI.SelectFeaturesTool.1;Selection;Select Features')" _
                     & " or starts-with(normalize-space(.),'esriArcMapUI.DataGraphOptionsMenuItem.5')]"
            pNodeIter = pNav.Select(sXPath)
            If (pNodeIter IsNot Nothing) And (pNodeIter.Count > 0) Then
                bIsOld = True
                Return bIsOld
            End If

            ' test for changed geoprocessor ids - aka tool names ' 5/28/2010
            sXPath = "//arcmapgpitem[starts-with(normalize-space(.),'Data Management Tools;SimplifyLine_management')" _
                     & " or starts-with(normalize-space(.),'Data Management Tools;SimplifyPolygon_management')" _
                     & " or starts-with(normalize-space(.),'Data Management Tools;SmoothLine_management')" _
                     & " or starts-with(normalize-space(.),'Data Management Tools;SmoothPolygon_management')" _
                     & " or starts-with(normalize-space(.),'Data Management Tools;SimplifyBuilding_management')" _
                     & " or  starts-with(normalize-space(.),'Data Management Tools;CollapseDualLinesToCenterline_management')" _
                     & " or starts-with(normalize-space(.),'Data Management Tools;AggregatePolygons_management')]"
            pNodeIter = pNav.Select(sXPath)
            If (pNodeIter IsNot Nothing) And (pNodeIter.Count > 0) Then
                bIsOld = True
                Return bIsOld
            End If

            ' Data Management Tools;ReconcileVersion_management
            sXPath = "//arcmapgpitem[starts-with(normalize-space(.),'Data Management Tools;ReconcileVersion_management')]"
            pNodeIter = pNav.Select(sXPath)
            If (pNodeIter IsNot Nothing) And (pNodeIter.Count > 0) Then
                bIsOld = True
                Return bIsOld
            End If


            '' start customer changes 7.

            '' translate dropped items.
            If m_CustomTransformIds Is Nothing Then
                m_CustomTransformIds = GetTransformItems()
            End If

            ' Same query construction as in the DOM overload; an invalid key query is caught below
            ' and gives False.
            If m_CustomTransformIds IsNot Nothing Then
                If m_CustomTransformIds.RawParameters.Count > 0 Then
                    sXPath = "//arcmapcmditem["

                    For Each sKey As String In m_CustomTransformIds.RawParameters.Keys
                        sXPath &= "starts-with(normalize-space(.),'" & sKey & "') or "
                    Next

                    sXPath = sXPath.Substring(0, sXPath.Length - 4) & "]"
                    pNodeIter = pNav.Select(sXPath)
                    If (pNodeIter IsNot Nothing) And (pNodeIter.Count > 0) Then
                        bIsOld = True
                        Return bIsOld
                    End If
                End If
            End If

            '' end customer changes 7.

            bIsOld = False
            Return bIsOld
        Catch
            ' Any probe failure, such as an unparsable custom-id query, ends here with the default
            ' False.
            Exit Try
        Finally
            If Not xpDoc Is Nothing Then
                xpDoc = Nothing
            End If
        End Try

        Return bIsOld
    End Function

    ''' <summary>
    ''' Reads the display name from a file path.
    ''' </summary>
    Public Function ReadFirstNode(ByVal sFileName As String) As String
        Return ReadFirstNodeUsingTextReader(sFileName, True)
    End Function

    ''' <summary>
    ''' Reads the display name from XML text.
    ''' </summary>
    Public Function ReadFirstNodeXML(ByVal sWorkflowXML As String) As String
        Return ReadFirstNodeUsingTextReader(sWorkflowXML, False)
    End Function

    ''' <summary>
    ''' Streams through the XML with a forward-only reader and keeps the first non-blank text of a
    ''' "name" element, or of a "description" element met before any "name" element; "Workflow" is
    ''' the fallback. For &lt;root&gt;&lt;description&gt;
    ''' &lt;/description&gt;&lt;task_step&gt;&lt;name&gt;Step A&lt;/name&gt;, the blank description
    ''' is skipped and "Step A" is returned.
    ''' </summary>
    Private Function ReadFirstNodeUsingTextReader(ByVal sContent As String, ByVal bIsFile As Boolean) As String
        Dim sFirstNode As String = ""
        Dim xmlRead As XmlTextReader
        xmlRead = Nothing
        Try
            Dim sNode As String
            Dim sDesc As String
            Dim bIsRoot As Boolean

            If bIsFile Then
                xmlRead = New XmlTextReader(sContent)
            Else
                Dim newReader As New IO.StringReader(sContent)
                xmlRead = New XmlTextReader(newReader)
            End If
            ' With no resolver, the reader does not fetch external DTDs or entities.
            xmlRead.XmlResolver = Nothing

            bIsRoot = True
            Do While xmlRead.Read
                sNode = xmlRead.Name
                If sNode = "name" Then
                    ' The flag is cleared before the value is tested, so once any name element has
                    ' been seen, later descriptions are ignored even if that name was blank.
                    bIsRoot = False
                    sDesc = xmlRead.ReadElementContentAsString
                    If sDesc.Trim.Length > 0 Then
                        sFirstNode = sDesc
                        Exit Do
                    End If
                ElseIf sNode = "description" And bIsRoot Then
                    sDesc = xmlRead.ReadElementContentAsString
                    If sDesc.Trim.Length > 0 Then
                        sFirstNode = sDesc
                        Exit Do
                    End If
                End If
            Loop
            Exit Try
        Catch ex As Exception
            ' Read or parse errors are swallowed, and whatever was found so far is kept, often
            ' nothing, which leads to the fallback below.
            Exit Try
        Finally
            If xmlRead IsNot Nothing Then
                xmlRead.Close()
                xmlRead = Nothing
            End If
        End Try

        If sFirstNode = "" Then
            sFirstNode = "Workflow"
        End If
        Return sFirstNode
    End Function

    ''' <summary>
    ''' Retrieves the dropped commands handling by locating TAM_Translation.xml and any additional
    ''' translation files to create a ConfigParameters object for use through ConfigParameters.RawParameters
    ''' </summary>
    ''' <returns>ConfigParameters object</returns>
    Private Function GetTransformItems() As ConfigParameters
        ' Merges translation entries from up to three sources, in order: TAM_Translation.xml under
        ' the install path (or an empty "translate" set), every *.xml file in a shared Transform
        ' folder, and one specific translation file in another shared folder.
        Dim cp As ConfigParameters = Nothing

        Dim sResourcesPath = ""

        ' When the registry gives no install path, the Data\Resources\Xml subfolder is not
        ' appended.
        sResourcesPath = (New TAMRegistryHelper()).GetInstallPath

        If sResourcesPath.Length > 0 Then
            sResourcesPath = FileName.EnsureHasTrailingSeparator(sResourcesPath) & "Data\Resources\Xml"
        End If

        sResourcesPath = FileName.EnsureHasTrailingSeparator(sResourcesPath) & "TAM_Translation.xml"
        If IO.File.Exists(sResourcesPath) Then
            cp = ConfigParameters.ReadFromXMLFile("translate", sResourcesPath)
        Else
            cp = New ConfigParameters("translate")
        End If

        ' add translations of added items when installing HPC solution product
        sResourcesPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        sResourcesPath = FileName.EnsureHasTrailingSeparator(sResourcesPath) & "ESRI\Production10.7\Transform"

        If IO.Directory.Exists(sResourcesPath) Then
            ' Each XML file in the folder is read on its own; a file that throws is skipped, so
            ' the rest still merge.
            Dim allFiles As String() = IO.Directory.GetFiles(sResourcesPath, "*.xml")
            Dim cp1 As ConfigParameters
            For Each File As String In allFiles
                Try
                    cp1 = ConfigParameters.ReadFromXMLFile("translate", File)
                    If cp1 IsNot Nothing Then
                        cp.Add(cp1.RawParameters)
                    End If
                Catch ex As Exception
                End Try
            Next
        End If

        sResourcesPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        sResourcesPath = FileName.EnsureHasTrailingSeparator(sResourcesPath) & "ESRI\WMX10.7\Transform\TAM_WMXTranslation.xml"
        If IO.File.Exists(sResourcesPath) Then
            ' Unlike the folder loop, this read has no Try, so a failure here propagates out
            ' through FormatIsOld.
            Dim cp2 As ConfigParameters = ConfigParameters.ReadFromXMLFile("translate", sResourcesPath)
            cp.Add(cp2.RawParameters)
        End If

        Return cp
    End Function

    Private Function CheckTransformPath(ByVal sTransformFileName As String) As String
        Dim sAssemblyPath As String
        Dim sDefaultTransform As String
        ' A bare file name is resolved against the folder of the calling assembly, and a name with
        ' a path is used as is; "x.xslt" becomes that folder followed by "x.xslt".
        sAssemblyPath = System.Reflection.Assembly.GetCallingAssembly.Location
        sAssemblyPath = FileName.GetPathFromFile(sAssemblyPath, True)
        If Not FileName.HasPath(sTransformFileName) Then
            sDefaultTransform = sAssemblyPath & sTransformFileName
        Else
            sDefaultTransform = sTransformFileName
        End If

        Log("LoadTransform: default transform location: " & sDefaultTransform)
        ' There are three outcomes: the resolved path when the file exists, Nothing when the user
        ' cancels the error box, or the file chosen in the open dialog (an empty string when the
        ' dialog is cancelled).
        If Not IO.File.Exists(sDefaultTransform) Then
            If MsgBox(String.Format(My.Resources.sTransformFileLoadError, sTransformFileName), MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, My.Resources.sTransformFileCaption) = MsgBoxResult.Ok Then
                Dim pComDlg As New CommonDlgSupport()
                pComDlg.InitialFolder = TAConfig.Instance.InstallDataPath
                Dim pParentWindow As IWin32Window = Nothing
                If mta IsNot Nothing Then
                    pParentWindow = mta.ParentForm
                End If
                sDefaultTransform = CommonDlgSupport.OpenFile(pParentWindow, My.Resources.sTransformFileCaption2, "XSLT files (*.xslt)|*.xslt|XSL files (*.xsl)|*.xsl|All files (*.*)|*.*")
                If sDefaultTransform Is Nothing Then
                    sDefaultTransform = ""
                End If
            Else
                Return Nothing
            End If
        End If
        Return sDefaultTransform
    End Function

    Public Function ReadWorkflowFile(ByVal sFileName As String) As String
        ' The first-node text serves only as the workflow name shown in the upgrade prompts.
        Dim sFirstNode As String = ReadFirstNode(sFileName)
        Return ReadWorkflowFile(sFileName, sFirstNode)
    End Function

    ''' <summary>
    ''' Returns the raw file text when no probe matches; otherwise it returns the upgraded XML, or
    ''' an empty string when the upgrade throws (the exception is logged) or produces nothing. The
    ''' format probe sits outside the Try, so an unreadable file throws to the caller.
    ''' </summary>
    Public Function ReadWorkflowFile(ByVal sFileName As String, ByVal sRoot As String) As String
        Dim sContents As String = ""
        ' first check if this is an older format of TAM workflow
        If IsOldFormatWorkflowFile(sFileName) Then
            ' upgrades the file
            Try
                sContents = UpgradeWorkflowFile(sFileName, sRoot)
            Catch ex As Exception
                LogException("Exception transforming '" & sFileName & "'", ex)
            End Try
        Else
            sContents = TextFileIO.GetFileAsString(sFileName)
        End If
        Return sContents
    End Function

    ''' <summary>
    ''' Same as ReadWorkflowFile, but the input is returned unchanged when it is not old.
    ''' </summary>
    Private Function ReadWorkflowXML(ByVal sWorkflowXML As String, ByVal sRoot As String) As String
        Dim sContents As String = ""
        ' first check if this is an older format of TAM workflow
        If IsOldFormatWorkflowXML(sWorkflowXML) Then
            ' upgrades the file
            Try
                sContents = UpgradeWorkflowXML(sWorkflowXML, sRoot)
            Catch ex As Exception
                LogException("Exception transforming xml content", ex)
            End Try
        Else
            sContents = sWorkflowXML
        End If
        Return sContents
    End Function

    Public Sub LoadWorkflowFile(ByVal sFileName As String, ByVal bAppend As Boolean)
        Dim sFirstNode As String = ReadFirstNode(sFileName)
        Dim sWorkflowContents As String = ReadWorkflowFile(sFileName, sFirstNode)
        ' Empty contents mean the upgrade was declined, failed or had no transform, so nothing is
        ' loaded.
        If sWorkflowContents.Length = 0 Then
            Exit Sub
        Else
            ' Loads with no tree anchors, so the steps either replace the tree or are appended at
            ' the top, depending on bAppend.
            LoadWorkflowXML(Nothing, Nothing, sWorkflowContents, bAppend)
            ' need to set when it was loaded/last modified for statistics reporting.
            Dim strTime As String = ""
            Dim strAge As String = ""
            ' GetFileInfo fills both strings by reference; only the age is kept as LastSaved for
            ' statistics.
            TextFileIO.GetFileInfo(sFileName, strTime, strAge)
            If mta IsNot Nothing Then
                mta.WorkflowItem.LastSaved = strAge
            End If
        End If
    End Sub

    ''' <summary>
    ''' String counterpart of LoadWorkflowFile, without the LastSaved update.
    ''' </summary>
    Private Sub LoadWorkflowXML(ByVal sWorkflowXML As String, ByVal bAppend As Boolean)
        Dim sFirstNode As String = ReadFirstNodeXML(sWorkflowXML)
        Dim sWorkflowContents As String = ReadWorkflowXML(sWorkflowXML, sFirstNode)
        If sWorkflowContents.Length = 0 Then
            Exit Sub
        Else
            LoadWorkflowXML(Nothing, Nothing, sWorkflowContents, bAppend)
        End If
    End Sub

    ''' <summary>
    ''' Parses the text and builds the tree; a parse error reaches the caller as an
    ''' ApplicationException that carries the line and position.
    ''' </summary>
    Public Sub LoadWorkflowXML(ByVal tNode As TreeNode, ByVal tNodeSibling As TreeNode, ByVal sWorkflowXML As String, ByVal bAppend As Boolean)
        LoadWorkflow(tNode, tNodeSibling, LoadDom(sWorkflowXML, False), bAppend)
    End Sub

    Private Function LoadDom(ByVal sContent As String, ByVal bIsFileName As Boolean) As XmlDocument
        Dim domWorkflow As New XmlDocument()
        ' With no resolver, parsing does not fetch external DTDs or entities.
        domWorkflow.XmlResolver = Nothing
        Try
            If bIsFileName Then
                domWorkflow.Load(sContent)
            Else
                domWorkflow.LoadXml(sContent)
            End If
        Catch ex As XmlException
            '' create new exception to pass along friendlier information.
            Dim sNewMessage As String

            ' Combines a resource header, the line and position, the parser message and the stack
            ' trace; the original exception is kept as the inner exception.
            sNewMessage = My.Resources.sWorkflowParseError & vbNewLine _
            & String.Format(My.Resources.sWorkflowParseError2, ex.LineNumber.ToString(), ex.LinePosition.ToString(), ex.Message) _
            & vbNewLine _
            & ex.StackTrace

            LogException("LoadDom: LoadWorkflow XML Exception:: " & sNewMessage, ex)
            Throw New ApplicationException(sNewMessage, ex)
        Catch ex As Exception
            LogException("LoadDom: LoadWorkflow Unknown Exception: ", ex)
            ' Other failures are logged and rethrown unchanged, keeping their stack trace.
            Throw
        End Try
        Return domWorkflow
    End Function


    '2/4/2008
    Private Sub LoadWorkflow(ByVal tNodeStart As TreeNode, ByVal tNodeSibling As TreeNode, ByVal domWorkflow As XmlDocument, ByVal bAppend As Boolean)
        '5/23/2008 - changing so that we now have to have /root/root_task
        Dim pList As XmlNodeList = domWorkflow.DocumentElement.SelectNodes("/root/root_task")

        ' if we come back with a count of 0 then we have a bogus workflow.
        ' 3/3/2009
        If pList.Count = 0 Then
            ' With no root_task children, task_step children of /root are the fallback. When
            ' neither exists the load throws, with the old-format message if FormatIsOld matches
            ' so the user learns an upgrade is needed, or else a message naming both expected
            ' elements. This check runs even without an assistant.
            Log("Potentially bogus workflow...Checking for any task steps...")
            If domWorkflow.DocumentElement.SelectNodes("/root/task_step").Count = 0 Then
                ' let's find out which is closer to being the right format and throw an appropriate error.
                If FormatIsOld(domWorkflow) Then
                    Throw New ApplicationException(My.Resources.sWorkflowOldFormat)
                Else
                    Throw New ApplicationException(String.Format(My.Resources.sWorkflowInvalidFormat, "<root_task>", "<task_step>"))
                End If
            End If
        End If

        Log("Workflow string checks ok")

        If mta IsNot Nothing Then
            If Not bAppend Then
                ' Replace mode clears every step and drops the start anchor, because the node it
                ' pointed to no longer exists.
                mta.ClearAllSteps()
                tNodeStart = Nothing
            End If

            ' QI:37897 - Microstation app - file over 1000 steps open incorrectly and slow.
            mta.WorkflowItem.PopulateFromWorkflowXmlNode(domWorkflow.DocumentElement)

            ' The root_task layout wins whenever it is present; the sibling anchor is used only in
            ' the task_step layout.
            If pList.Count > 0 Then
                ' we have the workflow organized by root_task nodes.
                LoadWorkflowFromRoot(pList, tNodeStart)
            Else
                ' we have the workflow not organized by root_task nodes - default to just look on task_steps.
                pList = domWorkflow.DocumentElement.SelectNodes("/root/task_step")
                ' Bare task_step nodes need a container, so a "Workflow" step is created at the
                ' top when no start node was given.
                If tNodeStart Is Nothing Then
                    Dim pStepInfo As New StepInfo("Workflow")
                    tNodeStart = mta.AddStep(pStepInfo, Nothing)
                End If

                Dim pNode As XmlNode
                If tNodeSibling Is Nothing Then
                    ' With no sibling, steps are appended under the start node in document order.
                    For Each pNode In pList
                        LoadWorkflowSteps(pNode, tNodeStart, tNodeSibling)
                    Next
                Else
                    ' Each step goes just after the same sibling, so they are added last to first.
                    For i As Integer = pList.Count - 1 To 0 Step -1
                        ' For steps A, B and C and a sibling S at index 2, C goes in at 3, then B
                        ' at 3 pushes C to 4, then A at 3, which leaves S, A, B, C.
                        LoadWorkflowSteps(pList(i), tNodeStart, tNodeSibling)
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each root_task becomes a step under ptParentNode, and its direct task_step children load
    ''' recursively beneath it; a root_task nested inside another is not visited.
    ''' </summary>
    Private Sub LoadWorkflowFromRoot(ByVal xmlNodes As XmlNodeList, ByVal ptParentNode As TreeNode)
        Dim pNode, pStep As XmlNode
        Dim pStepInfo As StepInfo
        Dim pTreeNode As TreeNode

        For Each pNode In xmlNodes
            pStepInfo = New StepInfo(pNode)
            pTreeNode = mta.AddStep(pStepInfo, ptParentNode)
            ' process the task step nodes below this root_task node element.
            Dim pStepList As XmlNodeList = pNode.SelectNodes("task_step")
            For Each pStep In pStepList
                LoadWorkflowSteps(pStep, pTreeNode, Nothing)
            Next
        Next 'pNode
    End Sub

    ''' <summary>
    ''' Depth first: the step is added, then each direct task_step child is added under it, so the
    ''' call depth grows with the nesting depth.
    ''' </summary>
    Private Sub LoadWorkflowSteps(ByVal pNodeStep As XmlNode, ByVal pParentNode As TreeNode, ByVal pSiblingNode As TreeNode)
        Dim pStepInfo As New StepInfo(pNodeStep)
        Dim pNode As TreeNode
        If pSiblingNode Is Nothing Then
            pNode = mta.AddStep(pStepInfo, pParentNode)
        Else
            ' Only a top-level step receives a sibling; its children are always appended under it.
            pNode = mta.AddStep(pStepInfo, pParentNode, pSiblingNode.Index + 1)
        End If

        Dim pList As XmlNodeList = pNodeStep.SelectNodes("task_step")
        Dim pNodes As XmlNode
        For Each pNodes In pList
            LoadWorkflowSteps(pNodes, pNode, Nothing)
        Next
    End Sub

    Private Function UpgradeWorkflowFile(ByVal sFileName As String, ByVal sFirstNode As String) As String
        ' The whole file is read into memory and upgraded as a string.
        Return UpgradeWorkflowXML(TextFileIO.GetFileAsString(sFileName), sFirstNode)
    End Function

    Private Function UpgradeWorkflowXML(ByVal sContent As String, ByVal sFirstNode As String) As String
        ' first test if the upgrade transform is there
        If mpUpgradeTransform Is Nothing Then
            If Not (m_CustomTransformIds Is Nothing) Then
                Dim sPathName As String = CheckTransformPath(msUpgradeTransformFileName)
                If sPathName.Length = 0 Then
                    Return ""
                Else
                    Dim dynDORVITO As DynamicXSLT = New DynamicXSLT(sPathName)
                    Dim domXSLT As XmlDocument = dynDORVITO.BuildXSLT(m_CustomTransformIds.RawParameters)
                    ' When no stylesheet is generated, the transform stays Nothing and
                    ' ConvertWorkflowXML returns an empty string.
                    If domXSLT IsNot Nothing Then
                        mpUpgradeTransform = New TransformUtil(domXSLT, True)
                    End If
                End If
            Else
                mpUpgradeTransform = LoadTransform(msUpgradeTransformFileName, True)
            End If
        End If

        Dim bViewOnly As Boolean = False
        If (mta IsNot Nothing) Then
            ' View-only mode turns off the conversion prompts and the save offer; every other mode
            ' shows them.
            bViewOnly = (mta.Mode = TaskAssistant.enumTAMode.modeViewOnly)
        End If

        Return ConvertWorkflowXML(sContent, sFirstNode, mpUpgradeTransform, Not bViewOnly)
    End Function

    Private Function LoadTransform(ByVal sTransformFileName As String, ByVal bOutputXML As Boolean) As TransformUtil
        ' An empty path from the dialog gives Nothing. A construction failure is logged, reported
        ' in a message box, and also gives Nothing.
        Dim sPathName As String = CheckTransformPath(sTransformFileName)
        If sPathName.Length = 0 Then
            Return Nothing
        Else
            Dim pTransform As TransformUtil = Nothing
            Try
                pTransform = New TransformUtil(sPathName, bOutputXML)
            Catch ex As Exception
                LogException("LoadTransform:", ex)
                pTransform = Nothing
                MsgBox(My.Resources.sWorkflowConvertError, MsgBoxStyle.Exclamation, My.Resources.sWorkflowConvertErrorCaption)
            End Try
            Return pTransform
        End If
    End Function

    ''' <summary>
    ''' Converts with any stylesheet, with no conversion prompts and without XML output mode; any
    ''' failure, including a missing transform, gives an empty string.
    ''' </summary>
    Public Function ConvertWorkflowXML(ByVal sContent As String, ByVal sTransform As String) As String
        Dim sConvertedWorkflow As String = ""
        Try
            Dim pTransform As TransformUtil = LoadTransform(sTransform, False)
            sConvertedWorkflow = ConvertWorkflowXML(sContent, "", pTransform, False)
        Catch ex As Exception
            Exit Try
        End Try
        Return sConvertedWorkflow
    End Function

    ''' <summary>
    ''' Returns an empty string when there is no transform or the user answers No. When bShowMsg is
    ''' set and auto-translation is off, it asks before transforming and offers to save afterwards.
    ''' For example, with bShowMsg True and auto-translation off, answering Yes and then No returns
    ''' the transformed text and writes no file.
    ''' </summary>
    Private Function ConvertWorkflowXML(ByVal sContent As String, ByVal sFirstNode As String, ByVal pTransform As TransformUtil, ByVal bShowMsg As Boolean) As String
        If pTransform Is Nothing Then
            Return ""
        End If
        Dim sTransformContent As String = String.Empty
        Try
            Dim result As MsgBoxResult
            If Not bShowMsg Then
                result = MsgBoxResult.Yes
            Else
                If TAConfig.Instance.AutoTranslateWorkflows Then
                    result = MsgBoxResult.Yes
                Else
                    result = MsgBox(String.Format(My.Resources.sWorkflowConvertMsg, sFirstNode) & vbNewLine & vbNewLine & My.Resources.sWorkflowConvertMsg2, MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Resources.sWorkflowConvertCaption)
                End If
            End If

            If result = MsgBoxResult.Yes Then
                sTransformContent = pTransform.TransformXML(sContent)
                If bShowMsg AndAlso (Not TAConfig.Instance.AutoTranslateWorkflows) Then
                    result = MsgBox(String.Format(My.Resources.sWorkflowConvertSave, sFirstNode), MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Resources.sWorkflowConvertSaveCaption)
                    If result = MsgBoxResult.Yes Then
                        Dim pComDlg As New CommonDlgSupport()
                        Dim pParentWindow As IWin32Window = Nothing
                        If mta IsNot Nothing Then
                            pParentWindow = mta.ParentForm
                        End If
                        Dim sFileName As String = CommonDlgSupport.SaveFileAs(pParentWindow, My.Resources.sWorkflowSaveAs, CommonDlgSupport.XMLFILEFILTER)
                        ' An empty name from the save dialog skips the write, but the transformed
                        ' text is still returned.
                        If sFileName.Length > 0 Then
                            TextFileIO.PutFileAsString(sFileName, sTransformContent)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            sTransformContent = ""
            ' The error box is shown and the original exception rethrown; the OK/Cancel answer is
            ' not used. ReadWorkflowFile and ReadWorkflowXML catch and log it.
            MsgBox(My.Resources.sWorkflowConvertError2, MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, My.Resources.sWorkflowConvertErrorCaption2)
            Throw
        End Try
        Return sTransformContent
    End Function

    Private Sub Log(ByVal sMsg As String)
        ' Sends plain messages to the shared default logger.
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Private Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        ' Sends messages with exceptions to the shared default logger.
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

End Class
