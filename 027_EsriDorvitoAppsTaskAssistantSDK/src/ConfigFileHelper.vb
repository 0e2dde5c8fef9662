' Loads and saves the step designer's configuration XML, moving it between a configfile document
' and the shared StepConfiguration.Instance store. ConfigFileReader turns a file path or an XML
' string into an XmlDocument with LoadDom. LoadConfig then optionally checks the build version and
' optionally clears the store. It then passes each section's nodes to the matching item
' constructor and Add method. ConfigFileWriter goes the other way: each stored item appends its
' own XML fragment to one string, and that string is parsed back as a check and saved. The
' container element names the writer emits are the ones the reader's XPath queries look for, so
' the two sides must change together.
Imports Esri.Dorvito.Common.Logging
Imports System.Text
Imports System.Xml
Imports Esri.Dorvito.Common.IO

''' <summary>
''' The only state this class works on is StepConfiguration.Instance. Each call reads one document
''' into that shared store, so loading several files with bAppend True merges them.
''' </summary>
Public Class ConfigFileReader

    ''' <summary>
    ''' Loads configuration from the specified file
    ''' </summary>
    ''' <param name="bAppend">If true, appends configuration file to existing config,
    ''' otherwise first clears previously loaded data</param>
    ''' <param name="bCheckVersion">If true, checks version number in XML file</param>
    Public Function ReadFile(ByVal sConfigFileName As String, ByVal bAppend As Boolean, ByVal bCheckVersion As Boolean) As Boolean
        ' Any exception from loading or parsing is swallowed here, so a False result means either
        ' a version mismatch or a failure such as a missing file or malformed XML.
        Dim bOK As Boolean = False
        Dim domConfigFile As XmlDocument = Nothing
        Try
            ' True tells LoadDom to treat the argument as a path rather than as XML text.
            domConfigFile = LoadDom(sConfigFileName, True)
            bOK = LoadConfig(domConfigFile, bAppend, bCheckVersion)
        Catch ex As Exception
        Finally
            domConfigFile = Nothing
        End Try
        Return bOK
    End Function

    ''' <summary>
    ''' Unlike ReadFile, this gives no result: failures are rethrown to the caller, and version
    ''' mismatches are ignored without notice.
    ''' </summary>
    Public Overloads Sub ReadString(ByVal sConfigWorkflowXML As String, ByVal bAppend As Boolean, ByVal bCheckVersion As Boolean)
        Dim domConfigXML As XmlDocument = Nothing
        Try
            ' False makes LoadDom parse the string itself as XML content.
            domConfigXML = LoadDom(sConfigWorkflowXML, False)
            LoadConfig(domConfigXML, bAppend, bCheckVersion)
        Catch ex As Exception
            Throw
        Finally
            domConfigXML = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Friend, so other code in the assembly can get a parsed document. Parse errors are logged and
    ''' rethrown as ApplicationException carrying the line and position. Other failures, such as an
    ''' unreadable file, are logged and rethrown unchanged.
    ''' </summary>
    Friend Function LoadDom(ByVal sContent As String, ByVal bIsFileName As Boolean) As XmlDocument
        Dim domConfig As New XmlDocument()
        ' With no resolver, external entities and DTDs referenced by the document are not fetched
        ' during loading.
        domConfig.XmlResolver = Nothing
        Try
            If bIsFileName Then
                domConfig.Load(sContent)
            Else
                domConfig.LoadXml(sContent)
            End If
        Catch ex As XmlException
            ' The message joins two resource strings. The second gets the XmlException's line and
            ' column plus its message and stack trace, so the reader of the message sees where the
            ' XML broke.
            Dim sErrMsg As String = My.Resources.Resources.sConfigFileParseError1 & vbNewLine & _
                String.Format(My.Resources.Resources.sConfigFileParseError2, ex.LineNumber.ToString(), _
                ex.LinePosition.ToString(), ex.Message & vbNewLine & ex.StackTrace)
            LogException("LoadDom: LoadWorkflow XML Exception:: " & sErrMsg, ex)
            Throw New System.ApplicationException(sErrMsg, ex)
        Catch ex As Exception
            LogException("LoadDom: LoadWorkflow Unknown Exception: ", ex)
            Throw
        End Try
        Return domConfig
    End Function


    ''' <summary>
    ''' Returns False only for a failed version check, and does so before anything is cleared, so a
    ''' rejected file leaves the current configuration untouched. Every other problem surfaces as an
    ''' ApplicationException.
    ''' </summary>
    Private Function LoadConfig(ByVal domWorkflow As XmlDocument, ByVal bAppend As Boolean, ByVal bCheckVersion As Boolean) As Boolean
        Dim bOK As Boolean
        Dim xmlnodelist As XmlNodeList
        Dim xmlnodeConfigFile As XmlNode = Nothing
        ' The path is absolute, so a match means the root element itself is named configfile. This
        ' check sits outside the Try, so its exception reaches the caller without being rewrapped.
        xmlnodelist = domWorkflow.DocumentElement.SelectNodes("/configfile")
        If xmlnodelist.Count = 0 Then
            Log("Bogus configuration file...no 'configfile' root node...")
            Throw New System.ApplicationException(String.Format(My.Resources.Resources.sConfigFileXMLError, "<configfile>"))
        End If
        Log("Configuration xml checks ok")

        Try
            If bCheckVersion = True Then
                '' check version number
                Dim xmlVersion As XmlNode = domWorkflow.DocumentElement.SelectSingleNode("/configfile/version")
                If xmlVersion IsNot Nothing Then
                    Dim sWorkflowVersion As String = xmlVersion.InnerText
                    Dim version As String = (New TAMRegistryHelper()).GetBuildVersion()
                    ' The stored text must compare equal to the running build version; for
                    ' example, a file stamped 10.1 is rejected by a build reporting 10.1.0.
                    ' ConfigFileWriter stamps files with the same GetBuildVersion value.
                    If sWorkflowVersion.CompareTo(version) <> 0 Then
                        Return False
                    End If
                Else
                    Return False
                End If
            End If

            ' Clearing comes after the version check and before any Add call. With bAppend False,
            ' the new file therefore replaces the whole store instead of merging into it.
            If bAppend = False Then
                StepConfiguration.Instance.ClearAllContent()
            End If

            ''---------------------------------------------------
            ''  Command Items
            xmlnodelist = domWorkflow.DocumentElement.SelectNodes("/configfile/arcmapcmditem/cmditem")
            For Each xmlnodeConfigFile In xmlnodelist
                StepConfiguration.Instance.AddArcCommandItem("", New ArcCommandItemConfig(xmlnodeConfigFile))
            Next

            ''----------------------------------------------------
            ''  (1) geoprocessing items
            xmlnodelist = domWorkflow.DocumentElement.SelectNodes("/configfile/arcmapgpitem/gpitem")
            For Each xmlnodeConfigFile In xmlnodelist
                StepConfiguration.Instance.AddGPTool("", New GPItemConfig(xmlnodeConfigFile))
            Next

            ''-------------------------------------------------
            '' layers
            Dim sMapName As String
            xmlnodelist = domWorkflow.DocumentElement.SelectNodes("/configfile/maplayers/map")
            For Each xmlnodeConfigFile In xmlnodelist
                ''mapname
                Try
                    ' The predicate picks the first mapname child with non-empty text. When there
                    ' is none, SelectSingleNode returns Nothing and reading InnerText throws,
                    ' which the Catch turns into the not-available name.
                    sMapName = xmlnodeConfigFile.SelectSingleNode("mapname[text() !='']").InnerText
                Catch ex As Exception
                    Log("<mapname> node is missing for current map")
                    sMapName = My.Resources.Resources.sNotAvailable
                End Try
                ' The layers and composite templates read below are filed under this same map
                ' name. Two maps without a name therefore share the not-available name.
                StepConfiguration.Instance.AddDataframe(New DataFrameConfig(sMapName))

                Dim xmlnodeListLayers As XmlNodeList
                Dim xmlnodeLayerConfig As XmlNode

                xmlnodeListLayers = xmlnodeConfigFile.SelectNodes("layer")
                For Each xmlnodeLayerConfig In xmlnodeListLayers
                    StepConfiguration.Instance.AddLayerItem(sMapName, New LayerItemConfig(xmlnodeLayerConfig))
                Next

                ''---------------------------------------------------
                '' composite templates
                Dim xmlnodeListCTemplates As XmlNodeList
                Dim xmlnodeCTemplateConfig As XmlNode
                xmlnodeListCTemplates = xmlnodeConfigFile.SelectNodes("CTemplate")
                For Each xmlnodeCTemplateConfig In xmlnodeListCTemplates
                    StepConfiguration.Instance.AddCompositeTemplate(sMapName, New CompositeTemplateItemConfig(xmlnodeCTemplateConfig))
                Next
            Next

            '------------------------------------------------------------
            'get edit task configuration
            Dim xmlnodeEditTask As XmlNode
            xmlnodelist = domWorkflow.DocumentElement.SelectNodes("/configfile/task_edittasks/edittask")
            For Each xmlnodeEditTask In xmlnodelist
                ' A task missing its category or name child makes SelectSingleNode return Nothing
                ' and InnerText throw. That ends the whole load through the outer Catch, with any
                ' earlier clear and the items read so far already applied.
                StepConfiguration.Instance.AddEditTaskItem( _
                        xmlnodeEditTask.SelectSingleNode("category").InnerText.Trim(), _
                  xmlnodeEditTask.SelectSingleNode("name").InnerText.Trim() _
                )
            Next

            'Default value added for the purpose of selection in designer
            If StepConfiguration.Instance.GetEditTasks(My.Resources.Resources.sNone) Is Nothing Then
                StepConfiguration.Instance.AddEditTaskItem(My.Resources.Resources.sNone, My.Resources.Resources.sNone)
            End If

            '------------------------------------------------------------
            'get snap agent configuration
            Dim xmlnodeSnapAgentTask As XmlNode
            xmlnodelist = domWorkflow.DocumentElement.SelectNodes("/configfile/task_snapagents/snapagent")
            For Each xmlnodeSnapAgentTask In xmlnodelist
                ' Same node shape and failure behaviour as the edit tasks above: the category and
                ' name children are required and their text is trimmed.
                StepConfiguration.Instance.AddSnapAgentItem( _
                        xmlnodeSnapAgentTask.SelectSingleNode("category").InnerText.Trim(), _
                  xmlnodeSnapAgentTask.SelectSingleNode("name").InnerText.Trim() _
                )
            Next

            '------------------------------------------------------------
            'get snap command configuration
            Dim xmlnodeSnapCmd As XmlNode
            xmlnodelist = domWorkflow.DocumentElement.SelectNodes("/configfile/task_snapcommands/snapcmditem")
            For Each xmlnodeSnapCmd In xmlnodelist
                StepConfiguration.Instance.AddSnapCmdItem(New SnapCommandItemConfig(xmlnodeSnapCmd))
            Next

            '-----------------------------------------------------------
            '' construction tools
            Dim xmlnodeConstructionTool As XmlNode
            xmlnodelist = domWorkflow.DocumentElement.SelectNodes("/configfile/editing/constructiontask")
            For Each xmlnodeConstructionTool In xmlnodelist
                StepConfiguration.Instance.AddConstructionTool("", New ConstructionToolItemConfig(xmlnodeConstructionTool))
            Next

        Catch ex As Exception
            ' Only the message is kept; the original exception and its stack trace are not
            ' attached as an inner exception.
            Throw New System.ApplicationException(ex.Message)
        End Try

        bOK = True
        Return bOK
    End Function

    ''' <summary>
    ''' Overridable so a subclass can send reader messages somewhere other than the default logger.
    ''' </summary>
    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

End Class

'*****************************************************************************************************************************
'*****************************************************************************************************************************

Public Class ConfigFileWriter

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Writes configuration to the specified file
    ''' </summary>
    ''' <param name="sConfigFileName">Configuration file destination and name</param>
    Public Sub WriteFile(ByVal sConfigFileName As String)
        Dim sVersion As String
        ' An empty command item category list is taken as nothing to save. The method then returns
        ' without touching the destination file, even if other sections hold items.
        If StepConfiguration.Instance.GetAllCommandItemCategories().Count = 0 Then
            Log("No configuration to write")
            Return
        End If

        sVersion = (New TAMRegistryHelper()).GetBuildVersion()
        ' WriteConfig returns Nothing when building or validating the XML failed, and that is
        ' turned into an ApplicationException naming the destination file.
        Dim domConfig As XmlDocument = WriteConfig(sVersion)
        If Not domConfig Is Nothing Then
            domConfig.Save(sConfigFileName)
            domConfig = Nothing
        Else
            Throw New ApplicationException(String.Format(My.Resources.Resources.sConfigFileWriteError, sConfigFileName))
        End If
    End Sub

    ''' <summary>
    ''' Builds the XML string for the configuration and returns XML object
    ''' </summary>
    Private Function WriteConfig(ByVal sVersion As String) As XmlDocument
        ' The document is built as text, with each item appending its own fragment, and the whole
        ' text is then parsed. A malformed fragment is thus caught here instead of being saved.
        Dim configDoc As XmlDocument = New XmlDocument()
        Dim configFile As StringBuilder = New StringBuilder()
        Try
            configFile.Append(vbTab & "<configfile>" + vbCrLf)
            ' The version goes into CDATA, and LoadConfig reads it back as the node's InnerText
            ' for its build check.
            configFile.Append(vbTab & "<version><![CDATA[" + sVersion & "]]></version>" & vbCrLf)
            configFile.Append(vbTab & "<arcmapcmditem>" + vbCrLf)
            Dim aItems As IList
            aItems = StepConfiguration.Instance.GetAllCommandItems()
            ' Each item writes itself with vbTab as indent. This container name feeds the reader's
            ' /configfile/arcmapcmditem/cmditem query, and the section names below pair with
            ' LoadConfig's paths in the same way.
            For Each item As ArcCommandItemConfig In aItems
                item.WriteToXMLString(configFile, vbTab, False)
            Next
            configFile.Append(vbTab & "</arcmapcmditem>" & vbCrLf)

            '' geoprocessing items
            configFile.Append(vbTab & "<arcmapgpitem>" + vbCrLf)
            aItems = StepConfiguration.Instance.GetAllGPItems()

            For Each gpitem As GPItemConfig In aItems
                gpitem.WriteToXMLString(configFile, vbTab, False)
            Next
            configFile.Append(vbTab & "</arcmapgpitem>" & vbCrLf)

            '' layer settings
            configFile.Append(vbTab & "<maplayers>" + vbCrLf)
            Dim aryDataFrames As IList = StepConfiguration.Instance.GetAllDataFrames()
            ' Dataframes, edit task categories, snap agent categories and snap commands are
            ' checked for Nothing, so a missing list still produces an empty container element.
            If aryDataFrames IsNot Nothing Then
                For Each df As DataFrameConfig In aryDataFrames
                    df.WriteToConfigXMLString(configFile, _
                        vbTab)
                Next
            End If
            configFile.Append(vbTab & "</maplayers>" & vbCrLf)

            '' edit task configuration
            configFile.Append(vbTab & "<task_edittasks>" + vbCrLf)

            Dim lstEditTaskCategories As IList = StepConfiguration.Instance.GetAllEditTaskCategories()
            If lstEditTaskCategories IsNot Nothing Then
                For Each category As EditTaskCategoryConfig In lstEditTaskCategories
                    category.WriteToConfigXMLString(configFile, vbTab)
                Next
            End If

            configFile.Append(vbTab & "</task_edittasks>" & vbCrLf)

            '' snap agent configuration
            configFile.Append(vbTab & "<task_snapagents>" + vbCrLf)
            Dim lstSnapAgentCategories As IList = StepConfiguration.Instance.GetAllSnapAgentCategories()
            If lstSnapAgentCategories IsNot Nothing Then
                For Each category As SnapAgentCategoryConfig In lstSnapAgentCategories
                    category.WriteToConfigXMLString(configFile, vbTab)
                Next
            End If
            configFile.Append(vbTab & "</task_snapagents>" & vbCrLf)

            '' snap cmd configuration
            configFile.Append(vbTab & "<task_snapcommands>" + vbCrLf)
            Dim lstSnapCmds As IList = StepConfiguration.Instance.GetAllSnapCmds()
            If lstSnapCmds IsNot Nothing Then
                For Each cmditem As SnapCommandItemConfig In lstSnapCmds
                    cmditem.WriteToXMLString(configFile, vbTab, False)
                Next
            End If
            configFile.Append(vbTab & "</task_snapcommands>" & vbCrLf)

            '' construction tools 
            configFile.Append(vbTab & "<editing>" + vbCrLf)
            Dim aCTItems As IList = StepConfiguration.Instance.GetAllConstructionTools()
            For Each item As ConstructionToolItemConfig In aCTItems
                item.WriteToXMLString(configFile, vbTab, False)
            Next
            configFile.Append(vbTab & "</editing>" & vbCrLf)

            configFile.Append(vbTab & "</configfile>" & vbCrLf)

            ' Parsing the finished text is the validation step. The tabs and line breaks in the
            ' string only affect layout.
            configDoc.LoadXml(configFile.ToString())
        Catch ex As Exception
            LogException("Error building configuration string", ex)
            ' On failure, the partial text is written to a fixed dump file before Nothing is
            ' returned, so the broken XML can be inspected.
            TextFileIO.PutFileAsString("C:\Program Files\ESRI\TAdump.xml", configFile.ToString())
            configDoc = Nothing
        End Try
        Return configDoc
    End Function

    ''' <summary>
    ''' Overridable for the same reason as the reader's Log.
    ''' </summary>
    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

End Class
