'*****************************************************************************
'***
'*** Provides a separate data store in memory for the Task Assistant
'*** authoring environment. This class determines whether the extension
'*** is loaded in authoring mode. If it is, the current configuration
'*** configuration options (which include all map information as well as
'*** data in the Task Assistant registry) are read from any existing Task
'*** Assistant configuration file. The default config file is in the same
'*** directory as thecurrent Arc document.
'***
'*****************************************************************************
Option Strict Off
Option Explicit On 

Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Geoprocessing
Imports ESRI.ArcGIS.Editor
Imports ESRI.ArcGIS.DataSourcesFile
Imports ESRI.ArcGIS.Location
Imports ESRI.ArcGIS.GISClient

Imports System.Collections.Specialized
Imports System.Runtime.ExceptionServices
Imports System.Xml
Imports Esri.Dorvito.ArcGIS
Imports Esri.Dorvito.ArcGIS.Arcmap
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS
Imports Esri.Dorvito.Common.Logging

Public Class TaskAssistantStepConfiguration
    ''' <summary>
    ''' The table is filled once by GetDefaultEditTasks during construction and read only through
    ''' GetEditTaskCategory. StringDictionary stores its keys in lower case, so lookups ignore case.
    ''' Add throws ArgumentException when two resource strings give the same key, and that would
    ''' escape from the constructor because the call sits outside its Try.
    ''' </summary>
    Private mEditTasks As StringDictionary            ''map from edit task name to category name

    ''' <summary>
    ''' Map document of the hosting application, taken from IApplication.Document in the
    ''' constructor. InitDataFramesFromMxd walks its Maps, and InitFromMxd reads its title and
    ''' folder through IDocument and IDocumentInfo2 casts of this same object.
    ''' </summary>
    Private mipMxDoc As IMxDocument
    ''' <summary>
    ''' Kept for the calls that need the application rather than the document: creating
    ''' ManipulateGPItems, reaching the catalog default database, and looking up an extension by
    ''' name while filtering raster snap agents.
    ''' </summary>
    Private mApp As IApplication
    ''' <summary>
    ''' Set only by the constructor, and only after InitFromRegistry returns without an exception.
    ''' It stays False when the shared store already held command items at construction time.
    ''' </summary>
    Private mbReadFromRegistry As Boolean = False

    '*****************************************************************************
    '***
    '*** Takes the "IApplication" from the CurrentConfiguration and creates
    '*** an AssistantStepConfig. This constructor then populates the
    '*** AssistantStepConfig with all of the layer and tool information from
    '*** the maps in the document and also tool information from the registry.
    '***
    '*****************************************************************************
    Public Sub New(ByVal ipApp As IApplication)
        ' mApp must be set before InitFromRegistry runs, because its snap agent pass asks mApp for
        ' an extension.
        mApp = ipApp
        ' The cast throws InvalidCastException when the application's document does not implement
        ' IMxDocument. That happens before the Try below, so construction fails outright.
        mipMxDoc = CType(ipApp.Document, IMxDocument)
        ' Must run before InitFromRegistry, because the edit task pass asks GetEditTaskCategory
        ' for each task's category. While mEditTasks is still Nothing, that lookup returns only
        ' the fallback Misc category.
        GetDefaultEditTasks()

        Try
            ' The registry scan runs only while the shared StepConfiguration.Instance holds no
            ' command items, so a second instance built against the same store reuses what the
            ' first one gathered. Calling ClearAllRegistryItems first makes the next construction
            ' scan again.
            If StepConfiguration.Instance.GetAllCommandItems.Count = 0 Then
                InitFromRegistry(mApp.Document)
                mbReadFromRegistry = True
            End If
        Catch ex As Exception
            ' Exceptions are logged and swallowed so the object stays usable for the
            ' document-based methods; ReadFromRegistry then reports False.
            LogException("TaskAssistantStepConfiguration, InitFromRegistry exception:", ex)
        End Try
    End Sub

#Region "Public Subs"

    ''' <summary>
    ''' Tells callers whether this particular instance filled the registry-derived part of the
    ''' shared store, or found it already filled.
    ''' </summary>
    Public ReadOnly Property ReadFromRegistry() As Boolean
        Get
            Return mbReadFromRegistry
        End Get
    End Property

    '*****************************************************************************
    '***
    '*** Clears the in-memory copy of the Task Assistant configuration file.
    '***
    '*****************************************************************************
    Public Shared Sub ClearAll()
        ' Works on the shared StepConfiguration.Instance, so it affects every
        ' TaskAssistantStepConfiguration at once; being Shared, it needs no instance.
        StepConfiguration.Instance.ClearAllContent()
    End Sub

    Public Shared Sub ClearAllDataFrames()
        StepConfiguration.Instance.ClearAllDataFrames()
    End Sub

    ''' <summary>
    ''' Removes only what InitFromMxd gathers from the document, which is data frames with their
    ''' layers and geoprocessing tools. Command items, edit tasks, snap agents, snap commands and
    ''' construction tools stay in place. InitFromMxd calls this when asked to replace rather than
    ''' append.
    ''' </summary>
    Public Shared Sub ClearAllMxdItems()
        ClearAllDataFrames()
        ClearAllGPItems()
    End Sub

    Public Shared Sub ClearAllGPItems()
        StepConfiguration.Instance.ClearAllGPItems()
    End Sub

    ''' <summary>
    ''' Clears the five groups that InitFromRegistry fills. Because the command item list becomes
    ''' empty, the next constructor call repeats the registry scan.
    ''' </summary>
    Public Shared Sub ClearAllRegistryItems()
        StepConfiguration.Instance.ClearAllCommandItems()
        StepConfiguration.Instance.ClearAllEditTasks()
        StepConfiguration.Instance.ClearAllSnapAgents()
        StepConfiguration.Instance.ClearAllSnapCmds()
        StepConfiguration.Instance.ClearAllConstructionTools()
    End Sub

    '*****************************************************************************
    '***
    '*** Go through the registered DataFrames and layers and create the DataFrame
    '*** and layer entries in the Task Assistant configuration..
    '***
    '*****************************************************************************
    Public Sub InitDataFramesFromMxd()
        ' Registers every map of the document and, through AddLayer, every layer in it.
        ' InitFromMxd calls it, but it can also be called alone to refresh just the frame and
        ' layer entries.
        Dim ipDataFrames As IMaps
        ipDataFrames = mipMxDoc.Maps

        ' Maps are indexed from 0 to Count - 1, so a document with no maps adds nothing.
        For idx As Integer = 0 To ipDataFrames.Count - 1
            Dim ipDataFrame As IMap
            ipDataFrame = ipDataFrames.Item(idx)

            '*** Add the frame so that any frames with no layers are registered
            If ipDataFrame.LayerCount > 0 Then
                Dim ipEnumLayers As IEnumLayer
                ' A Nothing UID asks for layers of every type, and True makes the enumeration
                ' recursive. A group layer and each layer nested under it are therefore passed to
                ' AddLayer in turn, all under the same frame name.
                ipEnumLayers = ipDataFrame.Layers(Nothing, True)

                ' The enumerator is reset before the first Next. Next returns Nothing after the
                ' last layer, which ends the While loop.
                ipEnumLayers.Reset()
                Dim ipLayer As ILayer
                ipLayer = ipEnumLayers.Next

                While Not ipLayer Is Nothing
                    ' A frame that has layers is never passed to AddMap; its entry comes only from
                    ' what AddLayerItem does with the frame name. AddLayer also returns early on
                    ' an empty frame name, so a nameless frame with layers adds nothing.
                    AddLayer(ipDataFrame.Name, ipLayer)
                    ipLayer = ipEnumLayers.Next
                End While
            Else
                ' Only the layerless case goes through AddMap, which creates a bare
                ' DataFrameConfig and does not check for an empty name.
                AddMap(ipDataFrame.Name)
            End If
        Next idx
    End Sub

    '*****************************************************************************
    '***
    '*** Goes through the mxd items and fills in the entries for gp items in the
    '*** Task Assistant configuration (the Dataframe and layer info was filled eariler).
    '*** The information is added to any existing mxd based registry items if
    '*** the argument is true. Otherwise, the method replaces existing mxd based
    '*** registry items.
    '***
    '*****************************************************************************
    Public Sub InitFromMxd(ByVal bAppendMxdItemsToConfig As Boolean)
        ' The document title is logged first so each gathering run can be matched to its document
        ' in the log.
        Log("TaskAssistantStepConfiguration InitFromMxd(" + CType(mipMxDoc, IDocument).Title + ")")

        ' With False, the data frames and GP items already in the shared store are dropped before
        ' the document is scanned again. With True, the new entries are added on top of the
        ' existing ones.
        If Not bAppendMxdItemsToConfig Then
            ClearAllMxdItems()
        End If

        ' Both are declared outside the Try so the Finally block can release them whichever step
        ' fails.
        Dim GPItemMgr As ManipulateGPItems = Nothing
        Dim colToolboxes As System.Collections.Hashtable = Nothing

        Try
            '*** Basically, the same as REGTOOLS.BAT
            InitDataFramesFromMxd()
            Log("TaskAssistantStepConfiguration InitFromMxd - done layers")

            ' ManipulateGPItems is built from the application and supplies both toolbox
            ' collections used below.
            GPItemMgr = New ManipulateGPItems(mApp)


            ' Folder passed to GetArcToolboxToolboxes. It starts empty and keeps that value if the
            ' IDocumentInfo2 cast or the property read throws.
            Dim sMxdFolder As String = ""

            Try
                sMxdFolder = CType(mipMxDoc, IDocumentInfo2).Folder
                ' A document with no folder can report Nothing or an empty string. Both become ""
                ' so the Length test below cannot fail on Nothing.
                If sMxdFolder Is Nothing Then
                    sMxdFolder = ""
                End If

                ' Example: Folder is "", so the path becomes the user's My Documents folder
                ' followed by "\ArcGIS", and that path is passed on instead of a document folder.
                If sMxdFolder.Length = 0 Then
                    sMxdFolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
                    sMxdFolder += "\ArcGIS"
                End If
            
            Catch ex As Exception
                '**** Will just fail on getting arctoolbox directory!
            End Try



            '**** arctoolbox toolboxes
            colToolboxes = GPItemMgr.GetArcToolboxToolboxes(sMxdFolder)
            Log("TaskAssistantStepConfiguration InitFromMxd - got toolboxes")

            ' GetArcToolboxToolboxes may return Nothing, and then no tools are added from this
            ' source. Otherwise each toolbox is expanded into GP tool entries, and the table is
            ' emptied so the same variable can hold the next source's toolboxes.
            If Not colToolboxes Is Nothing Then
                ProcessToolboxes(colToolboxes)
                colToolboxes.Clear()
                colToolboxes = Nothing
            End If
            '****
            '**** Default geodatabase (for "Toolboxes Frame")
            Try
                Dim ipWS As IWorkspace
                ' The application is cast to IGxCatalogDefaultDatabase to read the default
                ' database name, which is an IName; Open then yields the workspace whose toolboxes
                ' are listed next. The inner Catch swallows any failure in this chain, so only the
                ' default-database tools are lost and the method goes on.
                ipWS = CType(CType(CType(mApp, IGxCatalogDefaultDatabase).DefaultDatabaseName, IName).Open(), IWorkspace)

                colToolboxes = GPItemMgr.GetGeodatabaseToolboxes(ipWS)
                Log("TaskAssistantStepConfiguration InitFromMxd - got default gdb toolboxes")

                If Not colToolboxes Is Nothing Then
                    ProcessToolboxes(colToolboxes)
                    colToolboxes.Clear()
                    colToolboxes = Nothing
                End If
                ipWS = Nothing
            Catch ex As Exception
                '*** Fail on processing the default GDB workspace?
            End Try


            ' Reached only when both toolbox sources were handled without an exception escaping
            ' the inner blocks.
            Log("TaskAssistantStepConfiguration InitFromMxd - done gp items")

        Catch ex As Exception
            ' An exception from InitDataFramesFromMxd or the ArcToolbox step is logged here, and
            ' any entries added before it stay in the store.
            LogException("TaskAssistantStepConfiguration InitFromMxd exception:", ex)
        Finally
            ' Runs on both paths. If an exception came between fetching a table and clearing it,
            ' that table is cleared here.
            GPItemMgr = Nothing
            If Not colToolboxes Is Nothing Then
                colToolboxes.Clear()
                colToolboxes = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Turns every toolbox held in the table into GPItemConfig entries in the shared store, grouped
    ''' by the toolbox's display name. Only the table's values are read, never its keys, and each
    ''' value is expected to be an IGPToolbox2.
    ''' </summary>
    Private Sub ProcessToolboxes(ByVal colToolboxes As System.Collections.Hashtable)
        Dim ipGPToolbox As IGPToolbox2
        Dim TbxMgr As GPToolboxUtils = Nothing

        Try
            TbxMgr = New GPToolboxUtils()

            Dim sDisplayName As String
            Dim colEnumDictionary As System.Collections.IDictionaryEnumerator
            ' Hashtable enumeration order is unspecified, so toolboxes are added in no fixed
            ' sequence.
            colEnumDictionary = colToolboxes.GetEnumerator()
            Do While colEnumDictionary.MoveNext

                ' A value that is not an IGPToolbox2 makes this cast throw, and the empty Catch
                ' below then ends the whole walk; toolboxes not yet reached are not added.
                ipGPToolbox = CType(colEnumDictionary.Value, IGPToolbox2)

                ' GPToolboxUtils supplies the display name. It is used both as the toolbox label
                ' inside each GPItemConfig and as the group key for AddGPTool.
                sDisplayName = TbxMgr.GetToolboxDisplayName(ipGPToolbox)

                ' The alias is folded into each tool's key so that equally named tools from
                ' different toolboxes get different keys. A missing alias is treated as empty.
                Dim sBase As String = ipGPToolbox.Alias
                If sBase Is Nothing Then
                    sBase = ""
                End If


                Dim ipGPTools As IEnumGPTool
                Dim ipGPTool As IGPTool
                ipGPTools = ipGPToolbox.Tools
                ' Tools are pulled one by one until Next returns Nothing, so an empty toolbox adds
                ' no entries.
                ipGPTool = ipGPTools.Next()
                While Not ipGPTool Is Nothing
                    Dim GPItemConfig As GPItemConfig
                    If sBase.Length > 0 Then
                        ' Example: a tool named "Clip" in a toolbox with alias "demo" gets the key
                        ' "Clip_demo". With no alias the bare name "Clip" is used, so two
                        ' alias-less toolboxes that hold a tool of the same name give the same
                        ' key.
                        GPItemConfig = New GPItemConfig(ipGPTool.Name + "_" + sBase, _
                                                        ipGPTool.DisplayName, _
                                                        ipGPTool.Description, _
                                                        ipGPTool.ToolCategory, _
                                                        sDisplayName, _
                                                        GetToolTypeAsString(ipGPTool.ToolType))
                    Else
                        GPItemConfig = New GPItemConfig(ipGPTool.Name, _
                                                        ipGPTool.DisplayName, _
                                                        ipGPTool.Description, _
                                                        ipGPTool.ToolCategory, _
                                                        sDisplayName, _
                                                        GetToolTypeAsString(ipGPTool.ToolType))
                    End If

                    ' Each tool is stored under its toolbox display name, which keeps the tools of
                    ' one toolbox together.
                    StepConfiguration.Instance.AddGPTool(sDisplayName, GPItemConfig)
                    ipGPTool = ipGPTools.Next()
                End While

                ipGPTools = Nothing
            Loop

            ipGPToolbox = Nothing

        Catch ex As Exception

        Finally
            If Not TbxMgr Is Nothing Then
                TbxMgr = Nothing
            End If
        End Try
    End Sub


    '*****************************************************************************
    '***
    '*** Adds a Dataframe to the Task Assistant configuration file.
    '***
    '*****************************************************************************
    Public Sub AddMap(ByVal sMapName As String)
        ' Creates a data frame entry with no layers; InitDataFramesFromMxd uses it for frames
        ' whose layer count is zero.
        Dim DataFrameConfigObj As New DataFrameConfig(sMapName)
        StepConfiguration.Instance.AddDataframe(DataFrameConfigObj)
    End Sub

    '*****************************************************************************
    '***
    '*** Checks to see if the DataFrame is already in the configuration.
    '***
    '*****************************************************************************
    Public Function ContainsMap(ByVal sMapName As String) As Boolean
        ' Relies on GetDataFrame returning Nothing for an unknown frame name; any other result
        ' counts as present.
        If StepConfiguration.Instance.GetDataFrame(sMapName) Is Nothing Then
            Return False
        End If
        Return True
    End Function

    '*****************************************************************************
    '***
    '*** Returns the number of DataFrames in the configuration.
    '***
    '*****************************************************************************
    Public Function MapCount() As Integer
        ' Counts the names held in the shared store. When InitFromMxd appended rather than
        ' replaced, this includes frames added by earlier runs.
        Return StepConfiguration.Instance.GetDataFrameNames().Count
    End Function

    '*****************************************************************************
    '***
    '*** Determines if the layer has any editing templates. Currently, this
    '*** is only implemented for feature layers, dimension layers, and
    '*** annotation layers.
    '***
    '*****************************************************************************
    Private Function LayerHasEditingTemplates(ByVal sLayerType As String) As Boolean
        ' The strings are compared exactly, case included, against the names GetLayerTypeAsString
        ' produces. Feature layers classified there as "RouteEventLayer" or "IMSSubLayer"
        ' therefore return False and get no template processing.
        If sLayerType = "FeatureLayer" Then
            Return True
        End If

        If sLayerType = "DimensionLayer" Then
            Return True
        End If

        If sLayerType = "AnnotationLayer" Then
            Return True
        End If

        Return False
    End Function

    '*****************************************************************************
    '***
    '*** Adds an ILayer and its templates to the Task Assistant configuration
    '*** file.
    '***
    '*****************************************************************************
    Public Sub AddLayer(ByVal sMapName As String, ByVal ipLayer As ILayer)
        ' Both guards run before any work, so an empty frame name or a Nothing layer adds nothing.
        ' A Nothing frame name is not guarded: its Length call throws NullReferenceException to
        ' the caller.
        If sMapName.Length = 0 Then
            Exit Sub
        End If

        If ipLayer Is Nothing Then
            Exit Sub
        End If

        Dim sShapeType As String = ""
        Dim sLayerType As String = ""
        ' Fills the layer type and shape type strings, which drive the template branch below and
        ' the choice of default construction tool.
        GetLayerProperties(ipLayer, sLayerType, sShapeType)

        ' The config object is built first and filled with subtypes and templates. It is handed to
        ' the shared store only at the end of the method, after all template processing.
        Dim LayerItemConfig As New LayerItemConfig(ipLayer.Name, sLayerType, sShapeType)

        '==== Subtypes
        If TypeOf ipLayer Is IFeatureLayer Then
            ' This runs for any IFeatureLayer, dimension and annotation layers included, and sits
            ' outside the template Try. An exception here propagates to the caller, and the layer
            ' is not added.
            Dim ipFeatureLayer As IFeatureLayer
            ipFeatureLayer = CType(ipLayer, IFeatureLayer)

            If Not ipFeatureLayer.FeatureClass Is Nothing Then
                Dim oLayerHelper As FeatureLayerHelper = New FeatureLayerHelper(ipFeatureLayer)
                ' Only each LayerSubtype's SubtypeName is kept; the dictionary keys are ignored.
                For Each oSubtypes As DictionaryEntry In oLayerHelper.LayerSubtypes
                    Dim TheSubType As LayerSubtype = CType(oSubtypes.Value, LayerSubtype)
                    LayerItemConfig.AddSubtype(TheSubType.SubtypeName)
                Next
            End If
        End If

        '==== Templates
        Try
            ' Because of the surrounding Try, a failure while reading templates leaves the layer
            ' with the templates collected so far, and the layer is still added below.
            If LayerHasEditingTemplates(sLayerType) Then
                Dim ipEditTemplateMgr As IEditTemplateManager = Nothing
                Dim ipLayerExtensions As ILayerExtensions = CType(ipLayer, ILayerExtensions)

                ' Every extension that implements IEditTemplateManager contributes its templates,
                ' so a layer with more than one such extension collects all of them in extension
                ' order. Other extensions are passed over.
                For idx As Integer = 0 To ipLayerExtensions.ExtensionCount - 1

                    '*** For some reason, the unmanaged code chokes on a managed cast.
                    '*** We have to first get a System.Object and then try the unmanaged
                    '*** cast.
                    Dim ipLayerExtension As Object = ipLayerExtensions.Extension(idx)
                    If TypeOf ipLayerExtension Is IEditTemplateManager Then
                        ipEditTemplateMgr = CType(ipLayerExtension, IEditTemplateManager)
                        For idxTemplate As Integer = 0 To ipEditTemplateMgr.Count - 1
                            Dim sTemplateName As String
                            Dim sTemplateTags As String
                            ' Name and Tags are read for each template index. A Nothing Name or
                            ' Tags makes the ToLower calls below throw; the outer Try catches
                            ' this, and template processing stops for this layer.
                            sTemplateName = ipEditTemplateMgr.EditTemplate(idxTemplate).Name
                            sTemplateTags = ipEditTemplateMgr.EditTemplate(idxTemplate).Tags
                            ' A template counts as composite only when both tests pass, each
                            ' ignoring case: the name ends with "#composite#" and the tags begin
                            ' with "<composite>". The operator is And, not AndAlso, so both sides
                            ' are always evaluated. Example: name "Road#Composite#" with tags
                            ' "<Composite><Name>Road</Name>…</Composite>" qualifies.
                            If sTemplateName.ToLower().EndsWith("#composite#") And sTemplateTags.ToLower().StartsWith("<composite>") Then
                                Dim xdoc As XmlDocument = Nothing
                                Dim sName As String = ""
                                Dim oXmlNode As XmlNode
                                Dim TempComposite As CompositeTemplateItemConfig = Nothing
                                Try
                                    xdoc = New XmlDocument
                                    ' Clearing the resolver stops the parser from fetching any
                                    ' external DTD or entity that the tag text refers to.
                                    xdoc.XmlResolver = Nothing
                                    ' Tags that are not well-formed XML throw here. The empty
                                    ' Catch leaves TempComposite as Nothing, so the template is
                                    ' dropped and added neither as a composite nor as a plain
                                    ' template.
                                    xdoc.LoadXml(sTemplateTags)
                                    ' Name is looked up as a direct child of the root element,
                                    ' case included, whatever the root is called. A missing Name
                                    ' or empty text leaves sName empty, and the template is
                                    ' dropped.
                                    oXmlNode = xdoc.DocumentElement.SelectSingleNode("Name")
                                    If Not oXmlNode Is Nothing Then
                                        sName = oXmlNode.InnerText
                                    End If
                                    If sName.Length > 0 Then
                                        ''look to see if the composite has already been defined
                                        TempComposite = StepConfiguration.Instance.GetCompositeTemplate(sMapName, sName)
                                        ' Composites are shared within a frame by name. The first
                                        ' layer that defines a name creates the entry; later
                                        ' layers with the same name reuse it without reading their
                                        ' own Components or ConstructionTool.
                                        If TempComposite Is Nothing Then
                                            Dim colCompTMs As New System.Collections.Specialized.StringCollection
                                            Dim oXmlNodes As System.Xml.XmlNodeList
                                            ' Each Components/Component element under the root
                                            ' adds its inner text, in document order. Example:
                                            ' Component elements "Centerline" and "Edge" give a
                                            ' two-item collection.
                                            oXmlNodes = xdoc.DocumentElement.SelectNodes("Components/Component")
                                            If Not oXmlNodes Is Nothing Then
                                                For Each oXmlNode In oXmlNodes
                                                    colCompTMs.Add(oXmlNode.InnerText)
                                                Next
                                            End If
                                            Dim oCTGUID As System.Guid
                                            oXmlNode = xdoc.DocumentElement.SelectSingleNode("ConstructionTool")
                                            If Not oXmlNode Is Nothing Then
                                                ' Braces are stripped before parsing. Text that is
                                                ' not a valid GUID throws FormatException, which the
                                                ' empty Catch absorbs, so no composite is created or
                                                ' linked for this template.
                                                oCTGUID = New System.Guid(oXmlNode.InnerText.Replace("{", "").Replace("}", ""))
                                            Else
                                                ' Without a ConstructionTool element the composite
                                                ' is stored with an empty GUID.
                                                oCTGUID = System.Guid.Empty
                                            End If
                                            Dim oCompositeTemplateItemConfig As New CompositeTemplateItemConfig(sName, oCTGUID, colCompTMs)
                                            StepConfiguration.Instance.AddCompositeTemplate(sMapName, oCompositeTemplateItemConfig)
                                            TempComposite = oCompositeTemplateItemConfig
                                        End If
                                    End If
                                Catch ex As Exception
                                Finally
                                    If Not xdoc Is Nothing Then
                                        xdoc = Nothing
                                    End If
                                End Try
                                ''------------------------------------------------------------------------------
                                If Not TempComposite Is Nothing Then
                                    ' Links this template name to the shared composite, whether it
                                    ' was just created or found from an earlier layer.
                                    LayerItemConfig.AddCompositeTemplate(sTemplateName, TempComposite)
                                End If
                            ElseIf sTemplateName = "PRODUCTIONMAPPING_TEMPORARYTEMPLATE" Then
                            Else
                                ' Reached for any template that is not composite and whose name is
                                ' not exactly "PRODUCTIONMAPPING_TEMPORARYTEMPLATE"; that one
                                ' name, matched with case, is skipped. Each plain template keeps
                                ' the construction tool GUID recorded on it.
                                Dim TemplateItemConfig As New TemplateItemConfig( _
                                                sTemplateName, _
                                                ipEditTemplateMgr.EditTemplate(idxTemplate).Tool)

                                LayerItemConfig.AddTemplate(TemplateItemConfig)
                            End If
                        Next idxTemplate
                    End If
                Next idx

                ' When no extension yielded a template, placeholder templates are built from the
                ' layer's symbology so the layer still offers entries. All of them share the
                ' default construction tool from GetDefaultConstructionTool, which can be
                ' Guid.Empty, for example for a feature layer whose shape string is "MultiPatch"
                ' or empty.
                If LayerItemConfig.LayerTemplates.Count = 0 Then
                    '*** Add some sample tasks that
                    '*** can be worked with
                    Dim sDefaultConstructionTool As System.Guid = GetDefaultConstructionTool(sLayerType, sShapeType)
                    ' This test comes first, so any layer that implements IGeoFeatureLayer takes
                    ' the renderer path even if it is also a dimension or annotation layer. The
                    ' later branches see only layers without it.
                    If TypeOf ipLayer Is IGeoFeatureLayer Then
                        Dim ipFeatureRenderer As IFeatureRenderer
                        ipFeatureRenderer = CType(ipLayer, IGeoFeatureLayer).Renderer

                        ' The renderer type decides how many templates are created. A renderer
                        ' that matches none of the three tests falls to the final Else and yields
                        ' one template named after the layer.
                        If TypeOf ipFeatureRenderer Is IUniqueValueRenderer Then
                            Dim ipUniqueRenderer As IUniqueValueRenderer
                            ipUniqueRenderer = CType(ipFeatureRenderer, IUniqueValueRenderer)
                            ' One template per unique value, named by that value's label. Example:
                            ' values "1" and "2" labelled "Paved" and "Gravel" give templates
                            ' "Paved" and "Gravel", both with the default tool. Repeated labels
                            ' give templates with the same name.
                            For idxSymbol As Integer = 0 To ipUniqueRenderer.ValueCount - 1
                                Dim sValue As String
                                sValue = ipUniqueRenderer.Value(idxSymbol)
                                LayerItemConfig.AddTemplate( _
                                    New TemplateItemConfig(ipUniqueRenderer.Label(sValue), sDefaultConstructionTool))
                            Next
                        ElseIf TypeOf ipFeatureRenderer Is ISimpleRenderer Then
                            '*** add a default task using the parent layer name.
                            LayerItemConfig.AddTemplate( _
                                New TemplateItemConfig(ipLayer.Name, sDefaultConstructionTool))
                        ElseIf TypeOf ipFeatureRenderer Is IRepresentationRenderer Then
                            Dim ipRepresentationRules As IRepresentationRules
                            ' Reached through the renderer's RepresentationClass. If that is
                            ' Nothing, the call throws and the outer Catch ends template
                            ' processing for the layer.
                            ipRepresentationRules = CType(ipFeatureRenderer, IRepresentationRenderer).RepresentationClass.RepresentationRules
                            ' Reset comes before the first Next. Next returns the rule's index and
                            ' the rule through its ByRef arguments, and a Nothing rule marks the
                            ' end.
                            ipRepresentationRules.Reset()
                            Dim ipRepresentationRule As IRepresentationRule = Nothing
                            Dim iRepresentationIndex As Integer
                            ipRepresentationRules.Next(iRepresentationIndex, ipRepresentationRule)

                            While Not ipRepresentationRule Is Nothing
                                ' Names are read by the index that Next returned, not by loop
                                ' position.
                                Dim sRuleName As String = ipRepresentationRules.Name(iRepresentationIndex)

                                '*** add a default task using the rule name.
                                LayerItemConfig.AddTemplate( _
                                    New TemplateItemConfig(sRuleName, sDefaultConstructionTool))

                                ipRepresentationRules.Next(iRepresentationIndex, ipRepresentationRule)
                            End While

                        Else
                            '*** add a default task using the parent layer name.
                            LayerItemConfig.AddTemplate( _
                                New TemplateItemConfig(ipLayer.Name, sDefaultConstructionTool))
                        End If
                        '*****************************
                        '*** Dimension Layer - Start
                        '*****************************
                    ElseIf TypeOf ipLayer Is IDimensionLayer Then
                        Dim ipFeatureClass As IDimensionClassExtension
                        ' A layer with no feature class, or whose extension is not a dimension
                        ' class extension, throws here and is left without placeholder templates.
                        ipFeatureClass = CType(CType(ipLayer, IFeatureLayer).FeatureClass.Extension, IDimensionClassExtension)

                        Dim ipDimensionStyles As IDimensionStyles
                        ' One template per dimension style, named after the style; a Nothing style
                        ' set leaves the layer with no templates.
                        ipDimensionStyles = ipFeatureClass.DimensionStyles
                        If Not ipDimensionStyles Is Nothing Then
                            Dim ipDimensionStyle As IDimensionStyle
                            Dim ipEnumDimensionStyle As IEnumDimensionStyle
                            ipEnumDimensionStyle = ipDimensionStyles.GetStyles()
                            ipDimensionStyle = ipEnumDimensionStyle.Next()
                            While Not ipDimensionStyle Is Nothing
                                LayerItemConfig.AddTemplate( _
                                        New TemplateItemConfig(ipDimensionStyle.Name, sDefaultConstructionTool))
                                ipDimensionStyle = ipEnumDimensionStyle.Next
                            End While
                        End If
                        '***********************************
                        '*** End Dimension Processing => Start Annotation
                        '***********************************
                    ElseIf TypeOf ipLayer Is IAnnotationLayer Then
                        Dim ipFeatureClass As IAnnoClass
                        ' Annotation uses the same pattern: the feature class extension is used as
                        ' IAnnoClass, and its symbol collection gives one template per symbol
                        ' identifier name.
                        ipFeatureClass = CType(CType(ipLayer, IFeatureLayer).FeatureClass.Extension, IAnnoClass)

                        Dim ipSymbolCollection As ISymbolCollection
                        ipSymbolCollection = ipFeatureClass.SymbolCollection
                        If Not ipSymbolCollection Is Nothing Then
                            Dim ipSymbolIdentifier As ISymbolIdentifier2

                            ' Reset comes before Next. Each item is cast to ISymbolIdentifier2,
                            ' and a Nothing item ends the loop.
                            ipSymbolCollection.Reset()
                            ipSymbolIdentifier = CType(ipSymbolCollection.Next, ISymbolIdentifier2)
                            While Not ipSymbolIdentifier Is Nothing
                                LayerItemConfig.AddTemplate( _
                                        New TemplateItemConfig(ipSymbolIdentifier.Name, sDefaultConstructionTool))

                                ipSymbolIdentifier = CType(ipSymbolCollection.Next, ISymbolIdentifier2)
                            End While
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ''Continues and does not process the TemplateItems
        End Try
        ' Runs whether or not template processing failed, so every layer that passed the guards
        ' and the subtype step ends up in the store under its frame name.
        StepConfiguration.Instance.AddLayerItem(sMapName, LayerItemConfig)
    End Sub

    '*****************************************************************************
    '***
    '*** Gets the default construction tool to use for a given layer.
    '***
    '*****************************************************************************
    Private Function GetDefaultConstructionTool(ByVal sLayerType As String, ByVal sShapeType As String) As System.Guid
        ' Layer type is compared ignoring case, while shape type is compared exactly against the
        ' strings GetLayerProperties produces. Point and MultiPoint share one GUID, Polyline and
        ' Geometric Network share another, and Polygon has its own. Example: a feature layer with
        ' shape "Polyline" gets the second GUID; "MultiPatch", an empty shape or any unlisted
        ' layer type falls through.
        If sLayerType.ToLower.CompareTo("dimensionlayer") = 0 Then
            ''{0xB7082689,0xBE5C,0x4E06,{0xA9,0x7E,0x62,0x52,0x38,0x8C,0xA8,0x43}};
            Return New System.Guid("b7082689-be5c-4e06-a97e-6252388ca843")


        ElseIf sLayerType.ToLower.CompareTo("annotationlayer") = 0 Then
            ''{0xAA2D6F52,0x8255,0x4E71,{0xBE,0x6E,0x31,0x32,0xEC,0x30,0x3F,0x80}};
            Return New System.Guid("aa2d6f52-8255-4e71-be6e-3132ec303f80")

        ElseIf sLayerType.ToLower.CompareTo("featurelayer") = 0 Then
            If sShapeType.CompareTo("Point") = 0 Then
                ''{2a8b3331-5238-4025-972e-452a69535b06}
                Return New System.Guid("2a8b3331-5238-4025-972e-452a69535b06")
            ElseIf sShapeType.CompareTo("MultiPoint") = 0 Then
                Return New System.Guid("2a8b3331-5238-4025-972e-452a69535b06")
            ElseIf sShapeType.CompareTo("Polyline") = 0 Then
                Return New System.Guid("af2dbf8f-280e-44db-8860-e399d0b30cf1")
            ElseIf sShapeType.CompareTo("Geometric Network") = 0 Then
                Return New System.Guid("af2dbf8f-280e-44db-8860-e399d0b30cf1")
            ElseIf sShapeType.CompareTo("Polygon") = 0 Then
                Return New System.Guid("8f79967b-66a0-4a1c-b884-f44bc7e26921")
            End If
        End If


        ' Fallback for every layer type and shape not matched above. Callers store this empty GUID
        ' in the placeholder templates.
        Return System.Guid.Empty
    End Function

    '*****************************************************************************
    '***
    '*** Gets the default edit tasks, which follow similar functionality as
    '*** with Arc.
    '***
    '*****************************************************************************
    Private Sub GetDefaultEditTasks()
        ' Runs once per instance: because of the Nothing check, a second call keeps the existing
        ' table.
        Log("TaskAssistantStepConfiguration GetDefaultEditTasks")

        If mEditTasks Is Nothing Then
            mEditTasks = New StringDictionary

            '*** Used in the TaskAssistantEditTask step
            mEditTasks.Add(My.Resources.sEditTaskCreateNewFeature, My.Resources.sEditTaskCategoryCreateTasks)
            ' Keys and category names come from resources, so a lookup succeeds only when the
            ' resource text matches the Name a registered edit task reports. Entries fall into the
            ' create, modify, topology and other-task categories.
            mEditTasks.Add(My.Resources.sEditTaskCalibrateRouteFeature, My.Resources.sEditTaskCategoryModifyTasks)
            mEditTasks.Add(My.Resources.sEditTaskReshapeFeature, My.Resources.sEditTaskCategoryModifyTasks)
            mEditTasks.Add(My.Resources.sEditTaskCutPolygonFeatures, My.Resources.sEditTaskCategoryModifyTasks)
            mEditTasks.Add(My.Resources.sEditTaskExtendTrimFeatures, My.Resources.sEditTaskCategoryModifyTasks)
            mEditTasks.Add(My.Resources.sEditTaskMirrorFeatures, My.Resources.sEditTaskCategoryModifyTasks)
            mEditTasks.Add(My.Resources.sEditTaskModifyFeature, My.Resources.sEditTaskCategoryModifyTasks)
            mEditTasks.Add(My.Resources.sEditTaskModifyPortionofaLine, My.Resources.sEditTaskCategoryModifyTasks)
            mEditTasks.Add(My.Resources.sEditTaskModifyEdge, My.Resources.sEditTaskCategoryTopologyTasks)
            mEditTasks.Add(My.Resources.sEditTaskAutoCompletePolygon, My.Resources.sEditTaskCategoryTopologyTasks)
            mEditTasks.Add(My.Resources.sEditTaskReshapeEdge, My.Resources.sEditTaskCategoryTopologyTasks)
            mEditTasks.Add(My.Resources.sEditTaskSelectFeaturesUsingaLine, My.Resources.sEditTaskCategoryOtherTasks)
            mEditTasks.Add(My.Resources.sEditTaskSelectFeaturesUsinganArea, My.Resources.sEditTaskCategoryOtherTasks)
            mEditTasks.Add(My.Resources.sEditTaskCreate2PointLineFeatures, My.Resources.sEditTaskCategoryOtherTasks)
            ' The sNone text maps to itself, so GetEditTaskCategory returns sNone as the category
            ' of a task named sNone.
            mEditTasks.Add(My.Resources.sNone, My.Resources.sNone)
        End If
    End Sub

    '*****************************************************************************
    '***
    '*** Sets current cmd items and edit tasks that are registered in the
    '*** registry in the configuration.
    '***
    '*****************************************************************************
    <HandleProcessCorruptedStateExceptions()> _
    Public Sub InitFromRegistry(ByVal ipDoc As IDocument)
        ' Scans registered components in six passes, each in its own Try so one failure still lets
        ' the later passes run. The passes are: commands by category, commands created through a
        ' CategoryFactory, edit tasks, construction tools, snap agents and snap commands. The
        ' HandleProcessCorruptedStateExceptions attribute lets this method's Catch blocks receive
        ' corrupted-state exceptions, such as access violations, raised inside COM components.
        Log("TaskAssistantStepConfiguration InitFromRegistry")
        Dim iCommandBars As ICommandBars = Nothing
        ' A Nothing document leaves iCommandBars as Nothing. The first command pass then adds
        ' entries that hold only a ProgID instead of looking up command bar items.
        If Not ipDoc Is Nothing Then
            iCommandBars = ipDoc.CommandBars
        End If

        Dim sProgID As String = ""
        ' In each pass, a ProgID equal to this resource text is skipped. CompareTo makes the
        ' comparison case-sensitive.
        Dim sFailedProgID As String = My.Resources.sClassNotRegistered

        Dim ArcCommandItemConfig As ArcCommandItemConfig
        Dim iCommandItem As ICommandItem

        '================================================================================
        '=== NEW CODE
        '================================================================================
        Dim oCategory As IComponentCategoryInfo = New ComponentCategoryManagerClass()
        Dim obj As Object

        ''Get the commands
        ''{B56A7C42-83D4-11D2-A2E9-080009B6F22B}
        Try
            ' One category manager serves every GetComponentsInCategory call in this method. This
            ' UID first selects the command category; later its Value and SubType are overwritten
            ' for each command bar lookup.
            Dim clsidArcObjectsControlsCategoryID As New UID()
            clsidArcObjectsControlsCategoryID.Value = "{B56A7C42-83D4-11D2-A2E9-080009B6F22B}"
            Dim categoryComponentsEnumUID As IEnumUID
            categoryComponentsEnumUID = oCategory.GetComponentsInCategory(clsidArcObjectsControlsCategoryID)
            ' Each pass resets its enumerator and reads UIDs until Next returns Nothing. TryCast
            ' turns a non-UID item into Nothing, which also ends the loop.
            categoryComponentsEnumUID.Reset()


            Dim ipUID As UID = TryCast(categoryComponentsEnumUID.Next(), UID)
            Do While Not ipUID Is Nothing
                Dim sClsid As String
                Dim clsid As System.Guid
                sClsid = ipUID.Value.ToString

                ' The UID value is a braced GUID string, which New Guid accepts. A malformed value
                ' throws out of the loop into this pass's Catch and ends the pass.
                clsid = New System.Guid(sClsid)
                sProgID = (Esri.Dorvito.Common.ComInterop.ProgIdFromCLSID(clsid))
                If sProgID.CompareTo(sFailedProgID) <> 0 Then
                    Dim sProgID2 As String = sProgID
                    ' Example: "Lib.Cmd.1" becomes "Lib.Cmd". Only a trailing ".1" is removed, so
                    ' "Lib.Cmd.2" stays as it is.
                    If Right(sProgID2, 2) = ".1" Then
                        sProgID2 = sProgID.Substring(0, sProgID.Length - 2)
                    End If

                    Dim pCmdSubType As ICommandSubType = Nothing
                    Try
                        ' The object is created only to learn whether the class supports subtypes.
                        ' A creation failure is logged, and the class is then handled as a single
                        ' command.
                        obj = CreateObject(sProgID2)
                        Try
                            ' CType throws when the object lacks ICommandSubType. That maps to
                            ' Nothing and sends the class to the single-command branch.
                            pCmdSubType = CType(obj, ICommandSubType)
                        Catch ex As Exception

                            pCmdSubType = Nothing
                        End Try
                    Catch ex As Exception
                        LogException("InitFromRegistry: Unable to create command '" + sProgID2 + "'", ex)
                        obj = Nothing
                    End Try


                    Dim sCategory As String = ""
                    Dim sCaption As String = ""
                    Dim sName As String = ""
                    Dim sMessage As String = ""

                    If Not pCmdSubType Is Nothing Then
                        Dim iCount As Integer
                        iCount = pCmdSubType.GetCount

                        ' Subtype numbers run from 1 to GetCount, so a count of 0 adds nothing for
                        ' this class, not even a single entry. Each subtype is looked up in the
                        ' command bars on its own.
                        For iSubtype As Integer = 1 To iCount 'Subtypes are 1 based
                            If Not iCommandBars Is Nothing Then
                                ' The braced CLSID together with the subtype number identifies one
                                ' subtype of the command.
                                clsidArcObjectsControlsCategoryID.Value = "{" + clsid.ToString + "}"
                                clsidArcObjectsControlsCategoryID.SubType = iSubtype
                                ' A subtype not found in the command bars is skipped, so only
                                ' subtypes the application's command bars hold are recorded.
                                iCommandItem = iCommandBars.Find(clsidArcObjectsControlsCategoryID, False, False)

                                If Not iCommandItem Is Nothing Then
                                    ' GetCmdItemData resets its four strings before filling them,
                                    ' so values from the previous subtype do not carry into this
                                    ' one.
                                    GetCmdItemData(iCommandItem, clsid.ToString, sName, sCaption, sCategory, sMessage)
                                    Dim oParameterDialogEditStyle As ArcGIS.enumParameterDialogEditStyle = ArcGIS.enumParameterDialogEditStyle.WIDE_TEXT_BOX
                                    Dim sParameterDialogValues As String = ""
                                    Dim sParameterDialogText As String = ""
                                    ' Parameter dialog settings are read only when Type is 0 and
                                    ' the item has a command. Without ICommandParams2, the
                                    ' defaults above are stored: a wide text box with empty values
                                    ' and text.
                                    If (iCommandItem.Type = 0) Then
                                        If Not iCommandItem.Command Is Nothing Then
                                            Try
                                                Dim ICommandParams2 As ICommandParams2 = CType(iCommandItem.Command, ICommandParams2)
                                                oParameterDialogEditStyle = ICommandParams2.GetParameterDialogEditStyle
                                                sParameterDialogValues = ICommandParams2.GetParameterDialogValues
                                                sParameterDialogText = ICommandParams2.GetParameterDialogText
                                            Catch ex As Exception ' Not Implemenetd. Do Nothing

                                            End Try
                                        End If

                                    End If
                                    ' Example: class "Lib.Cmd.1" with three subtypes gives keys
                                    ' "Lib.Cmd.1", "Lib.Cmd.2" and "Lib.Cmd.3", because the
                                    ' version suffix was removed before the subtype number was
                                    ' appended.
                                    ArcCommandItemConfig = New ArcCommandItemConfig(sProgID2 + "." + iSubtype.ToString, sName, sCaption, clsid.ToString, sCategory, sMessage, "", Nothing, oParameterDialogEditStyle, sParameterDialogValues, sParameterDialogText)
                                    StepConfiguration.Instance.AddArcCommandItem(sName, ArcCommandItemConfig)
                                End If
                                iCommandItem = Nothing
                            Else
                                ' Without command bars only the subtype ProgID is known, so the
                                ' item is added with a Nothing key.
                                ArcCommandItemConfig = New ArcCommandItemConfig(sProgID2 + "." + iSubtype.ToString)
                                StepConfiguration.Instance.AddArcCommandItem(Nothing, ArcCommandItemConfig)
                            End If
                        Next iSubtype
                        pCmdSubType = Nothing
                    Else
                        ' A class without subtypes is looked up once, as subtype 1.
                        If Not iCommandBars Is Nothing Then
                            clsidArcObjectsControlsCategoryID.Value = "{" + clsid.ToString + "}"
                            clsidArcObjectsControlsCategoryID.SubType = 1
                            iCommandItem = iCommandBars.Find(clsidArcObjectsControlsCategoryID, False, False)

                            If Not iCommandItem Is Nothing Then
                                GetCmdItemData(iCommandItem, clsid.ToString, sName, sCaption, sCategory, sMessage)
                                Dim oParameterDialogEditStyle As ArcGIS.enumParameterDialogEditStyle = ArcGIS.enumParameterDialogEditStyle.WIDE_TEXT_BOX
                                Dim sParameterDialogValues As String = ""
                                Dim sParameterDialogText As String = ""
                                If (iCommandItem.Type = 0) Then
                                    If Not iCommandItem.Command Is Nothing Then
                                        Try
                                            Dim ICommandParams2 As ICommandParams2 = CType(iCommandItem.Command, ICommandParams2)
                                            oParameterDialogEditStyle = ICommandParams2.GetParameterDialogEditStyle
                                            sParameterDialogValues = ICommandParams2.GetParameterDialogValues
                                            sParameterDialogText = ICommandParams2.GetParameterDialogText
                                        Catch ex As Exception ' Not Implemenetd. Do Nothing

                                        End Try
                                    End If

                                End If
                                ' Unlike the subtype branch, this entry keeps the full ProgID as
                                ' registered, including any trailing ".1".
                                ArcCommandItemConfig = New ArcCommandItemConfig(sProgID, sName, sCaption, clsid.ToString, sCategory, sMessage, "", Nothing, oParameterDialogEditStyle, sParameterDialogValues, sParameterDialogText)
                                StepConfiguration.Instance.AddArcCommandItem(sName, ArcCommandItemConfig)
                            End If
                            iCommandItem = Nothing
                        Else
                            ArcCommandItemConfig = New ArcCommandItemConfig(sProgID)
                            StepConfiguration.Instance.AddArcCommandItem(Nothing, ArcCommandItemConfig)
                        End If
                    End If
                    obj = Nothing
                End If

                clsid = Nothing
                ipUID = TryCast(categoryComponentsEnumUID.Next(), UID)
            Loop
            Log("TaskAssistantStepConfiguration done cmd items")
            categoryComponentsEnumUID = Nothing
            clsidArcObjectsControlsCategoryID = Nothing
        Catch ex As Exception
            LogException("TaskAssistantStepConfiguration exception cmd items ", ex)
        End Try



        ''GetCommandCategories

        Dim colCategories As System.Collections.IList = StepConfiguration.Instance.GetAllCommandItemCategories()
        ' Second pass over the same category GUID: CategoryFactory instantiates each component,
        ' and a command is added only when its caption is not already in the matching category.
        ' Commands the first pass missed are picked up this way without repeating those already
        ' found. The category list is read once, before the loop.
        Dim oCategoryFactory As CategoryFactory = Nothing
        Try
            Dim clsidArcObjectCategoryID As New UID()
            clsidArcObjectCategoryID.Value = "{B56A7C42-83D4-11D2-A2E9-080009B6F22B}"
            Dim oComponent As Object
            oCategoryFactory = New CategoryFactory()
            oCategoryFactory.CategoryID = clsidArcObjectCategoryID
            ' CreateNext returns the next instantiated component, or Nothing when none remain.
            oComponent = oCategoryFactory.CreateNext
            While Not oComponent Is Nothing
                Dim oICommand As ICommand
                If TypeOf oComponent Is ICommand Then
                    oICommand = CType(oComponent, ICommand)
                    Dim sCategory As String = ""
                    Dim sCaption As String = ""
                    Dim sName As String = ""
                    Dim sMessage As String = ""

                    GetCmdData(oICommand, sCategory, sCaption, sName, sMessage)
                    ' Commands with an empty category or an empty caption are ignored.
                    If sCategory.Length > 0 And sCaption.Length > 0 Then
                        Dim CommandItemCategory As ArcCommandItemCategoryConfig = Nothing
                        For Each oCategoryItem As ArcCommandItemCategoryConfig In colCategories
                            ' Category names are matched ignoring case, and the first match wins.
                            If oCategoryItem.Category.ToLower.CompareTo(sCategory.ToLower) = 0 Then
                                CommandItemCategory = oCategoryItem
                                Exit For
                            End If
                        Next

                        Dim bAdd As Boolean = False

                        If Not CommandItemCategory Is Nothing Then
                            ' Ampersands are removed before the comparison so a mnemonic marker
                            ' does not hide a duplicate. Example: caption "&Open Map" is checked
                            ' as "Open Map". A category not yet present always allows the add.
                            If Not CommandItemCategory.ContainsCommandsWithText(sCaption.Replace("&", ""), True) Then
                                bAdd = True
                            End If
                        Else
                            bAdd = True

                        End If

                        If bAdd Then
                            Dim bAlreadyInAdded As Boolean = False
                            Try
                                ' The command's Name is used as a ProgID. Assigning it to a UID,
                                ' or parsing the result as a GUID, throws when the name does not
                                ' resolve. bAlreadyInAdded then stays False, and the prefixed form
                                ' below is tried.
                                sProgID = oICommand.Name
                                Dim commandUID As New UID()
                                commandUID.Value = sProgID
                                Dim clsid As System.Guid = New System.Guid(commandUID.Value.ToString)
                                Dim oParameterDialogEditStyle As ArcGIS.enumParameterDialogEditStyle = ArcGIS.enumParameterDialogEditStyle.WIDE_TEXT_BOX
                                Dim sParameterDialogValues As String = ""
                                Dim sParameterDialogText As String = ""
                                ArcCommandItemConfig = New ArcCommandItemConfig(sProgID, sCategory, sCaption, clsid.ToString, sName, sMessage, "", Nothing, oParameterDialogEditStyle, sParameterDialogValues, sParameterDialogText)
                                StepConfiguration.Instance.AddArcCommandItem(sCategory, ArcCommandItemConfig)
                                ' Set only after AddArcCommandItem returns, so a failure at any
                                ' step above sends the command on to the prefixed attempt.
                                bAlreadyInAdded = True
                            Catch ex As Exception
                            End Try
                            'for python add-ins add Command.Name for Python Commands
                            If bAlreadyInAdded = False Then
                                Try
                                    Dim commandUID As New UID()
                                    ' Second attempt with the name prefixed by
                                    ' "PythonAddin_addin.". Example: "MyTool" is tried as
                                    ' "PythonAddin_addin.MyTool". If this attempt fails too, the
                                    ' command is silently left out.
                                    sProgID = "PythonAddin_addin." & oICommand.Name
                                    commandUID.Value = sProgID
                                    Dim clsid As System.Guid = New System.Guid(commandUID.Value.ToString)
                                    Dim oParameterDialogEditStyle As ArcGIS.enumParameterDialogEditStyle = ArcGIS.enumParameterDialogEditStyle.WIDE_TEXT_BOX
                                    Dim sParameterDialogValues As String = ""
                                    Dim sParameterDialogText As String = ""
                                    ArcCommandItemConfig = New ArcCommandItemConfig(sProgID, sCategory, sCaption, clsid.ToString, sName, sMessage, "", Nothing, oParameterDialogEditStyle, sParameterDialogValues, sParameterDialogText)
                                    StepConfiguration.Instance.AddArcCommandItem(sCategory, ArcCommandItemConfig)
                                Catch ex As Exception
                                End Try
                            End If

                        End If
                    End If
                End If
                oComponent = Nothing
                ' Fetched at the end of each iteration; a Nothing result stops the While loop.
                oComponent = oCategoryFactory.CreateNext
            End While
            clsidArcObjectCategoryID = Nothing
            oComponent = Nothing
            Log("TaskAssistantStepConfiguration done cmd items")

        Catch ex As Exception
            LogException("TaskAssistantStepConfiguration exception cmd items ", ex)
        Finally
            If Not oCategoryFactory Is Nothing Then
                oCategoryFactory = Nothing
            End If
        End Try

        ''=====================
        ''Edit tasks
        ''=====================
        Try

            ' Each edit task is created from its ProgID and kept only if it implements IEditTask.
            ' It is filed under the category GetEditTaskCategory gives for its Name.
            Dim clsidGeoDatabaseEditTaskCategoryID As New UID()
            ''{58122E50-D89C-11D2-9F25-00C04F6BC979}
            clsidGeoDatabaseEditTaskCategoryID.Value = "{58122E50-D89C-11D2-9F25-00C04F6BC979}"

            Dim categoryComponentsEnumUID As IEnumUID
            categoryComponentsEnumUID = oCategory.GetComponentsInCategory(clsidGeoDatabaseEditTaskCategoryID)
            categoryComponentsEnumUID.Reset()

            Dim ipUID As UID = TryCast(categoryComponentsEnumUID.Next(), UID)
            Dim clsid As System.Guid
            Do While Not ipUID Is Nothing
                Dim sClsid As String
                sClsid = ipUID.Value.ToString

                clsid = New System.Guid(sClsid)
                sProgID = (Esri.Dorvito.Common.ComInterop.ProgIdFromCLSID(clsid))
                If sProgID.CompareTo(sFailedProgID) <> 0 Then
                    Try
                        ' A creation failure leaves obj as Nothing. TypeOf Nothing Is IEditTask is
                        ' False, so the class is skipped without logging.
                        obj = CreateObject(sProgID)
                    Catch ex As Exception
                        obj = Nothing
                    End Try


                    If TypeOf obj Is IEditTask Then
                        Dim sName As String
                        Dim sCategory As String
                        sName = (CType(obj, IEditTask)).Name
                        ' Once mEditTasks exists, the result is the mapped category or, for names
                        ' missing from the table, the other-tasks resource.
                        sCategory = GetEditTaskCategory(sName)
                        If Not sCategory Is Nothing Then
                            StepConfiguration.Instance.AddEditTaskItem(sCategory, sName)
                        End If
                    End If
                    obj = Nothing
                End If

                clsid = Nothing
                ipUID = TryCast(categoryComponentsEnumUID.Next(), UID)
            Loop
            Log("TaskAssistantStepConfiguration done edittasks")
            categoryComponentsEnumUID = Nothing
            clsidGeoDatabaseEditTaskCategoryID = Nothing
        Catch ex As Exception
            LogException("TaskAssistantStepConfiguration done edittasks - exception", ex)
        Finally
            '*** The edit task factory doesn't have an edit task that
            '*** does nothing. Add our own "none" edit task in order
            '*** to use it the first time (assuming that there may need
            '*** to be a no edit task)

            StepConfiguration.Instance.AddEditTaskItem(My.Resources.sNone, My.Resources.sNone)

            Log("TaskAssistantStepConfiguration Done edit task classes")
        End Try
        '============================================================================================
        '============================================================================================
        Dim oConstructionToolCategoryIDs() As String = {"{64BB9AD9-E01F-46DD-BED3-0FC7FFEFE28C}", _
                                                        "{2B615FA0-67AF-4F17-8E59-CE26152E7B96}", _
                                                        "{D0567AD9-3F8D-4C51-8DEF-4321DB00C15C}", _
                                                        "{1ADBF249-5F5C-4559-AD0D-A66126F4F260}", _
                                                        "{DD3E22F8-54D1-45A4-B4B5-FD50707111EE}", _
                                                        "{12390BFF-231F-4DAC-B691-844D86357BFE}", _
                                                        "{63F44075-F9F0-4C70-8E5D-7B939A82478A}", _
                                                        "{F9B5A652-7B95-4043-93A0-33FC98935D06}", _
                                                        "{9ABA92EC-D553-4EF6-BF6C-152275687DFC}", _
                                                        "{6F0DF607-1AE3-4947-94A1-996CCA4A5E2A}", _
                                                        "{21D76EB0-9658-4e43-901A-5B285C144D0C}"}

        ' The two arrays are parallel, eleven entries each: the name at an index labels the
        ' category GUID at the same index. Adding or removing a category means changing both
        ' arrays at the same position.
        Dim oConstructionToolCategoryNames() As String = {"Point", _
                                                          "Polyline", _
                                                          "Polygon", _
                                                          "Annotation", _
                                                          "COGO", _
                                                          "Dimension", _
                                                          "Geometric Network", _
                                                          "MultiPatch", _
                                                          "MultiPoint", _
                                                          "Network Datasets", _
                                                          "PM Composite"}

        Try

            Dim idx As Integer
            ' Each category GUID is enumerated in turn, and every tool found is filed under the
            ' name at that index. Example: a tool found under the second GUID is filed under
            ' "Polyline".
            For idx = 0 To oConstructionToolCategoryIDs.Length - 1
                Dim clsidCOTSTaskCategoryID As New UID()
                ' This UID first selects the category; afterwards it is reused to look up each
                ' tool's command bar item.
                clsidCOTSTaskCategoryID.Value = oConstructionToolCategoryIDs(idx)

                Dim sCategory As String = oConstructionToolCategoryNames(idx)

                Dim categoryComponentsEnumUID As IEnumUID
                categoryComponentsEnumUID = oCategory.GetComponentsInCategory(clsidCOTSTaskCategoryID)
                categoryComponentsEnumUID.Reset()

                Dim ipUID As UID = TryCast(categoryComponentsEnumUID.Next(), UID)
                Do While Not ipUID Is Nothing
                    Dim sClsid As String
                    sClsid = ipUID.Value.ToString

                    Dim clsid As System.Guid
                    clsid = New System.Guid(sClsid)
                    sProgID = (Esri.Dorvito.Common.ComInterop.ProgIdFromCLSID(clsid))

                    If sProgID.CompareTo(sFailedProgID) <> 0 Then
                        Try
                            obj = CreateObject(sProgID)
                        Catch ex As Exception
                            obj = Nothing
                        End Try


                        ' Only objects that implement ITool are recorded; other classes whose
                        ' ProgID resolves are ignored.
                        If TypeOf obj Is ITool Then
                            clsidCOTSTaskCategoryID.Value = "{" + clsid.ToString + "}"
                            ' Tools are looked up as subtype 1 of their CLSID, and a tool not
                            ' placed in the command bars gives no entry.
                            clsidCOTSTaskCategoryID.SubType = 1
                            iCommandItem = iCommandBars.Find(clsidCOTSTaskCategoryID, False, False)

                            Dim sMessage As String = ""
                            Dim sCaption As String = ""
                            Dim sName As String = ""
                            Dim sItemCategory As String = ""
                            If Not iCommandItem Is Nothing Then
                                GetCmdItemData(iCommandItem, clsid.ToString, sItemCategory, sCaption, sName, sMessage)

                                ' The config records the ProgID, the GUID, the strings read from
                                ' the command item and the category name from the parallel array.
                                Dim ConstructionToolItemConfig As ConstructionToolItemConfig = New ConstructionToolItemConfig(sProgID, sItemCategory, sCategory, sCaption, clsid.ToString, sName, sMessage, Nothing)


                                StepConfiguration.Instance.AddConstructionTool(sCategory, ConstructionToolItemConfig)
                            End If

                            iCommandItem = Nothing
                        End If
                        obj = Nothing
                    Else
                        '*** These may not be registered as a component category, like
                        '*** the default Esri.PMConstructionTool.3.1 tool.
                        Try
                            ' Even when the ProgID did not resolve, the tool may still be found in
                            ' the command bars by its CLSID, so the same lookup is tried here. It
                            ' sits in its own Try, so a failure skips only this one tool.
                            clsidCOTSTaskCategoryID.Value = "{" + clsid.ToString + "}"
                            clsidCOTSTaskCategoryID.SubType = 1
                            iCommandItem = iCommandBars.Find(clsidCOTSTaskCategoryID, False, False)

                            Dim sMessage As String = ""
                            Dim sCaption As String = ""
                            Dim sName As String = ""
                            Dim sItemCategory As String = ""
                            If Not iCommandItem Is Nothing Then
                                GetCmdItemData(iCommandItem, clsid.ToString, sItemCategory, sCaption, sName, sMessage)

                                Dim ConstructionToolItemConfig As ConstructionToolItemConfig = New ConstructionToolItemConfig(sProgID, sItemCategory, sCategory, sCaption, clsid.ToString, sName, sMessage, Nothing)


                                StepConfiguration.Instance.AddConstructionTool(sCategory, ConstructionToolItemConfig)
                            End If

                            iCommandItem = Nothing
                        Catch ex As Exception
                        End Try

                    End If
                    clsid = Nothing
                    ipUID = TryCast(categoryComponentsEnumUID.Next(), UID)
                Loop

            Next
            ' The logged count is the number of construction tool categories in the store, not the
            ' number of tools.
            Log("TaskAssistantStepConfiguration done construction items - added [" & StepConfiguration.Instance.GetAllConstructionToolCategories().Count & "] construction items")

        Catch ex As Exception
            LogException("TaskAssistantStepConfiguration exception construction items ", ex)
        End Try


        ''=====================
        ''SnapAgents.
        ''=====================
        Try
            ' Snap agents are created from their ProgIDs and kept when they implement ISnapAgent.
            ' Their category comes from ISnapAgentCategory, or is the misc resource when that
            ' interface is missing.
            Dim clsidSnapAgentCategoryID As New UID()
            clsidSnapAgentCategoryID.Value = "{5844F9F6-DC03-11D2-9F26-00C04F6BC979}"

            Dim categoryComponentsEnumUID As IEnumUID
            categoryComponentsEnumUID = oCategory.GetComponentsInCategory(clsidSnapAgentCategoryID)
            categoryComponentsEnumUID.Reset()

            Dim ipUID As UID = TryCast(categoryComponentsEnumUID.Next(), UID)
            Dim clsid As System.Guid
            Do While Not ipUID Is Nothing
                Dim sClsid As String
                sClsid = ipUID.Value.ToString

                clsid = New System.Guid(sClsid)
                sProgID = (Esri.Dorvito.Common.ComInterop.ProgIdFromCLSID(clsid))
                If sProgID.CompareTo(sFailedProgID) <> 0 Then
                    Try
                        obj = CreateObject(sProgID)
                    Catch ex As Exception
                        obj = Nothing
                    End Try


                    If TypeOf obj Is ISnapAgent Then
                        Dim sName As String
                        Dim sSnapAgentCategory As String
                        sName = (CType(obj, ISnapAgent)).Name
                        If TypeOf obj Is ISnapAgentCategory Then
                            sSnapAgentCategory = (CType(obj, ISnapAgentCategory)).Category
                        Else
                            sSnapAgentCategory = My.Resources.sSnapAgentCategoryMisc
                        End If
                        If Not sSnapAgentCategory Is Nothing Then
                            '*** For ArcScan add-on only
                            Dim bAddThisOne As Boolean = False
                            ' An agent whose category is "raster", ignoring case, is added only
                            ' when the extension found by that name exists and is enabled; any
                            ' error during the check leaves it out. Agents in every other category
                            ' are added without a check.
                            If sSnapAgentCategory.ToLower.CompareTo("raster") = 0 Then
                                Try
                                    Dim pExtension As IExtension
                                    pExtension = mApp.FindExtensionByName("ESRI ArcScan Tools")
                                    If Not pExtension Is Nothing Then
                                        If CType(pExtension, IExtensionConfig).State = esriExtensionState.esriESEnabled Then
                                            bAddThisOne = True
                                        End If
                                    End If
                                    pExtension = Nothing
                                Catch ex As Exception

                                End Try
                            Else
                                bAddThisOne = True
                            End If
                            If bAddThisOne Then
                                ' Only the category and agent name are stored; the created object
                                ' is released right after.
                                StepConfiguration.Instance.AddSnapAgentItem(sSnapAgentCategory, sName)
                            End If
                        End If
                    End If
                    obj = Nothing
                End If

                clsid = Nothing
                ipUID = TryCast(categoryComponentsEnumUID.Next(), UID)
            Loop
            categoryComponentsEnumUID = Nothing
            clsidSnapAgentCategoryID = Nothing

        Catch ex As Exception
            LogException("TaskAssistantStepConfiguration Done snap agent exception", ex)
        Finally
            Log("TaskAssistantStepConfiguration Done snap agent classes")
        End Try

        ' Parallel to oSnapCommandCategories, ten entries each: each GUID takes the category at
        ' the same index. The first seven get the item category, the next two the setting
        ' category, and the last the general snap command category.
        Dim oSnapCmdGuids() As String = {"{551d91bf-8145-44b8-9641-b21601467ef7}", _
                                        "{b3688fa5-2031-4a0b-8a92-b1bf71ec5863}", _
                                        "{ce4ab147-4cba-4aff-a12a-43157ed0dfc0}", _
                                        "{1701c412-3dba-442e-a029-4227eb7e7a67}", _
                                        "{f5be823b-4beb-4e40-9840-e638e63d25f9}", _
                                        "{432dc1c7-9dfb-43a7-832f-25ddbc67ebb9}", _
                                        "{89889911-bde3-4e3f-b2b1-a11481f8129b}", _
                                        "{6c006860-032e-4821-a4e5-4f8f736fb9c0}", _
                                        "{ba511ecd-3ecc-4867-a716-db50565c510e}", _
                                        "{805415a1-3ff2-4134-a81c-9e3796d22d60}"}
        Dim oSnapCommandCategories() As String = {My.Resources.sSnapCmdCategoryItem, _
                                             My.Resources.sSnapCmdCategoryItem, _
                                             My.Resources.sSnapCmdCategoryItem, _
                                             My.Resources.sSnapCmdCategoryItem, _
                                             My.Resources.sSnapCmdCategoryItem, _
                                             My.Resources.sSnapCmdCategoryItem, _
                                             My.Resources.sSnapCmdCategoryItem, _
                                             My.Resources.sSnapCmdCategorySetting, _
                                             My.Resources.sSnapCmdCategorySetting, _
                                             My.Resources.sSnapCmdCategory}
        Try
            Dim idx As Integer
            ' Each fixed GUID is resolved to a ProgID, and unregistered ones are skipped. A
            ' registered one is added only when a command bar item exists for subtype 1, and its
            ' caption is read from that item.
            For idx = 0 To oSnapCmdGuids.Length - 1
                Dim clsid As System.Guid
                clsid = New System.Guid(oSnapCmdGuids(idx))
                sProgID = (Esri.Dorvito.Common.ComInterop.ProgIdFromCLSID(clsid))
                If sProgID.CompareTo(sFailedProgID) <> 0 Then
                    Dim sCaption As String = ""
                    Dim sCategory As String = ""
                    Dim sMessage As String = ""
                    Dim sName As String = ""
                    Dim commandUID As New UID()
                    commandUID.Value = "{" + clsid.ToString + "}"
                    commandUID.SubType = 1
                    ' Any exception in this pass ends the loop through the empty Catch, leaving
                    ' the remaining GUIDs unprocessed; the Finally still logs completion.
                    iCommandItem = iCommandBars.Find(commandUID, False, False)
                    If Not iCommandItem Is Nothing Then
                        GetCmdItemData(iCommandItem, clsid.ToString, sName, sCaption, sCategory, sMessage)
                        Dim SnapCommandItemConfig As SnapCommandItemConfig = New SnapCommandItemConfig(sProgID, sCaption, oSnapCommandCategories(idx), clsid.ToString)
                        StepConfiguration.Instance.AddSnapCmdItem(SnapCommandItemConfig)
                    End If
                    iCommandItem = Nothing
                    commandUID = Nothing
                End If

                clsid = Nothing
            Next
        Catch ex As Exception
        Finally
            Log("TaskAssistantStepConfiguration Done COTS snap agent commands")
        End Try


        ' The command bars and the category manager are released once all six passes have run.
        iCommandBars = Nothing

        oCategory = Nothing
        Log("TaskAssistantStepConfiguration Done InitFromRegistry")
    End Sub

    Private Sub InitFromRegistry_old(ByVal ipDoc As IDocument)
        Dim clsid As System.Guid

        Log("TaskAssistantStepConfiguration InitFromRegistry")

        '================================================================================
        '=== NEW CODE
        '================================================================================

        ''Get the commands
        ''{B56A7C42-83D4-11D2-A2E9-080009B6F22B}
        Dim oCatClassesEnum As Esri.Dorvito.Common.CatClassesEnum = New Esri.Dorvito.Common.CatClassesEnum(New System.Guid("{B56A7C42-83D4-11D2-A2E9-080009B6F22B}"))

        If oCatClassesEnum Is Nothing Then
            Log("TaskAssistantStepConfiguration unable to enumerate commands in registry")
            Exit Sub
        End If

        '================================================================================
        '================================================================================

        Dim iCommandBars As ICommandBars = Nothing

        If Not ipDoc Is Nothing Then
            iCommandBars = ipDoc.CommandBars
        End If

        Dim bSuccess As Boolean
        Dim sProgID As String = ""
        Dim sFailedProgID As String = My.Resources.sClassNotRegistered

        Dim colArcCommandItemConfig As ArcCommandItemConfig

        Dim aICommandItem As ICommandItem

        Dim commandUID As New UID()

        '================================================================================
        '=== NEW CODE
        '================================================================================
        Dim obj As Object
        Try
            bSuccess = oCatClassesEnum.NextCLSIDAndProgID(clsid, sProgID)
            Log("TaskAssistantStepConfiguration getting commands - initial bSuccess: " & CType(bSuccess, String))

            Do While bSuccess = True
                If sProgID.CompareTo(sFailedProgID) <> 0 Then
                    Dim sProgID2 As String = sProgID
                    If Right(sProgID2, 2) = ".1" Then
                        sProgID2 = sProgID.Substring(0, sProgID.Length - 2)
                    End If

                    Dim pCmdSubType As ICommandSubType = Nothing
                    Try
                        obj = CreateObject(sProgID2)
                        Try
                            pCmdSubType = CType(obj, ICommandSubType)
                        Catch ex As Exception

                            pCmdSubType = Nothing
                        End Try
                    Catch ex As Exception
                        LogException("InitFromRegistry: Unable to create command '" + sProgID2 + "'", ex)
                        obj = Nothing
                    End Try


                    Dim sCategory As String = ""
                    Dim sCaption As String = ""
                    Dim sName As String = ""
                    Dim sMessage As String = ""

                    If Not pCmdSubType Is Nothing Then
                        sProgID2 = sProgID
                        If Right(sProgID2, 2) = ".1" Then
                            sProgID2 = sProgID.Substring(0, sProgID.Length - 2)
                        End If

                        Dim iCount As Integer
                        iCount = pCmdSubType.GetCount

                        For iSubtype As Integer = 1 To iCount 'Subtypes are 1 based
                            If Not iCommandBars Is Nothing Then

                                commandUID.Value = "{" + clsid.ToString + "}"

                                commandUID.SubType = iSubtype

                                aICommandItem = iCommandBars.Find(commandUID, False, False)

                                If Not aICommandItem Is Nothing Then
                                    GetCmdItemData(aICommandItem, clsid.ToString, sName, sCaption, sCategory, sMessage)
                                    Dim oParameterDialogEditStyle As ArcGIS.enumParameterDialogEditStyle = ArcGIS.enumParameterDialogEditStyle.WIDE_TEXT_BOX
                                    Dim sParameterDialogValues As String = ""
                                    Dim sParameterDialogText As String = ""
                                    If (aICommandItem.Type = 0) Then
                                        If Not aICommandItem.Command Is Nothing Then
                                            Try
                                                Dim ICommandParams2 As ICommandParams2 = CType(aICommandItem.Command, ICommandParams2)
                                                oParameterDialogEditStyle = ICommandParams2.GetParameterDialogEditStyle
                                                sParameterDialogValues = ICommandParams2.GetParameterDialogValues
                                                sParameterDialogText = ICommandParams2.GetParameterDialogText
                                            Catch ex As Exception ' Not Implemenetd. Do Nothing

                                            End Try
                                        End If

                                    End If
                                    colArcCommandItemConfig = New ArcCommandItemConfig(sProgID2 + "." + iSubtype.ToString, sName, sCaption, clsid.ToString, sCategory, sMessage, "", Nothing, oParameterDialogEditStyle, sParameterDialogValues, sParameterDialogText)
                                    StepConfiguration.Instance.AddArcCommandItem(sName, colArcCommandItemConfig)
                                End If
                                aICommandItem = Nothing
                            Else
                                colArcCommandItemConfig = New ArcCommandItemConfig(sProgID2 + "." + iSubtype.ToString)
                                StepConfiguration.Instance.AddArcCommandItem(Nothing, colArcCommandItemConfig)
                            End If
                        Next iSubtype
                        pCmdSubType = Nothing
                    Else

                        If Not iCommandBars Is Nothing Then
                            commandUID.Value = "{" + clsid.ToString + "}"
                            commandUID.SubType = 1
                            aICommandItem = iCommandBars.Find(commandUID, False, False)

                            If Not aICommandItem Is Nothing Then
                                GetCmdItemData(aICommandItem, clsid.ToString, sName, sCaption, sCategory, sMessage)
                                Dim oParameterDialogEditStyle As ArcGIS.enumParameterDialogEditStyle = ArcGIS.enumParameterDialogEditStyle.WIDE_TEXT_BOX
                                Dim sParameterDialogValues As String = ""
                                Dim sParameterDialogText As String = ""
                                If (aICommandItem.Type = 0) Then
                                    If Not aICommandItem.Command Is Nothing Then
                                        Try
                                            Dim ICommandParams2 As ICommandParams2 = CType(aICommandItem.Command, ICommandParams2)
                                            oParameterDialogEditStyle = ICommandParams2.GetParameterDialogEditStyle
                                            sParameterDialogValues = ICommandParams2.GetParameterDialogValues
                                            sParameterDialogText = ICommandParams2.GetParameterDialogText
                                        Catch ex As Exception ' Not Implemenetd. Do Nothing

                                        End Try
                                    End If

                                End If
                                colArcCommandItemConfig = New ArcCommandItemConfig(sProgID, sName, sCaption, clsid.ToString, sCategory, sMessage, "", Nothing, oParameterDialogEditStyle, sParameterDialogValues, sParameterDialogText)
                                StepConfiguration.Instance.AddArcCommandItem(sName, colArcCommandItemConfig)

                            End If
                            aICommandItem = Nothing
                        Else
                            colArcCommandItemConfig = New ArcCommandItemConfig(sProgID)
                            StepConfiguration.Instance.AddArcCommandItem(Nothing, colArcCommandItemConfig)
                        End If
                    End If

                    obj = Nothing
                End If

                Try
                    bSuccess = oCatClassesEnum.NextCLSIDAndProgID(clsid, sProgID)
                Catch ex As Exception
                    Log("bad type : " + clsid.ToString + ";" + ex.Message)
                    sProgID = sFailedProgID
                End Try
            Loop
            Log("TaskAssistantStepConfiguration done cmd items - added [" & StepConfiguration.Instance.GetAllCommandItems().Count & "] command items")

        Catch ex As Exception
            LogException("TaskAssistantStepConfiguration exception cmd items ", ex)
        Finally
            iCommandBars = Nothing
            oCatClassesEnum = Nothing
        End Try

        ''=====================
        ''GeoDatabase Edit Tasks
        ''=====================

        Dim oEditTaskCatClassesEnum As Esri.Dorvito.Common.CatClassesEnum = New Esri.Dorvito.Common.CatClassesEnum(New System.Guid("{58122E50-D89C-11D2-9F25-00C04F6BC979}"))
        Log("TaskAssistantStepConfiguration load edit task classes")
        If oEditTaskCatClassesEnum Is Nothing Then
            Log("TaskAssistantStepConfiguration No edit task classes to load")
            Log("TaskAssistantStepConfiguration Done InitFromRegistry")

            Exit Sub
        End If

        Try
            bSuccess = oEditTaskCatClassesEnum.NextCLSIDAndProgID(clsid, sProgID)
            Log("TaskAssistantStepConfiguration edit tasks - initial bSuccess: " & CType(bSuccess, String))

            Do While bSuccess = True
                If sProgID.CompareTo(sFailedProgID) <> 0 Then
                    Try
                        obj = CreateObject(sProgID)
                    Catch ex As Exception
                        obj = Nothing
                    End Try


                    If TypeOf obj Is IEditTask Then
                        Dim sName As String
                        Dim sCategory As String
                        sName = (CType(obj, IEditTask)).Name
                        sCategory = GetEditTaskCategory(sName)
                        If Not sCategory Is Nothing Then
                            StepConfiguration.Instance.AddEditTaskItem(sCategory, sName)
                        End If
                    End If
                    obj = Nothing
                End If

                bSuccess = oEditTaskCatClassesEnum.NextCLSIDAndProgID(clsid, sProgID)
            Loop
            Log("TaskAssistantStepConfiguration done edittasks - added [" & StepConfiguration.Instance.GetAllEditTaskCategoryNames().Count & "] categories")

        Catch ex As Exception
            LogException("TaskAssistantStepConfiguration done edittasks - exception", ex)
        Finally
            '*** The edit task factory doesn't have an edit task that
            '*** does nothing. Add our own "none" edit task in order
            '*** to use it the first time (assuming that there may need
            '*** to be a no edit task)

            StepConfiguration.Instance.AddEditTaskItem(My.Resources.sNone, My.Resources.sNone)

            Log("TaskAssistantStepConfiguration Done edit task classes")

            oEditTaskCatClassesEnum = Nothing
        End Try

        Dim oSnapAgentCatClassesEnum As Esri.Dorvito.Common.CatClassesEnum = New Esri.Dorvito.Common.CatClassesEnum(New System.Guid("{5844F9F6-DC03-11D2-9F26-00C04F6BC979}"))

        Log("TaskAssistantStepConfiguration load snap agent classes")

        If oSnapAgentCatClassesEnum Is Nothing Then
            Log("TaskAssistantStepConfiguration No snap agent classes to load")
            Log("TaskAssistantStepConfiguration Done InitFromRegistry")
            Exit Sub
        End If

        Try
            bSuccess = oSnapAgentCatClassesEnum.NextCLSIDAndProgID(clsid, sProgID)
            Log("TaskAssistantStepConfiguration snap agents - initial bSuccess: " & CType(bSuccess, String))

            Do While bSuccess = True
                If sProgID.CompareTo(sFailedProgID) <> 0 Then
                    Try
                        obj = CreateObject(sProgID)
                    Catch ex As Exception
                        obj = Nothing
                    End Try


                    If TypeOf obj Is ISnapAgent Then
                        Dim sName As String
                        Dim sSnapAgentCategory As String
                        sName = (CType(obj, ISnapAgent)).Name
                        If TypeOf obj Is ISnapAgentCategory Then
                            sSnapAgentCategory = (CType(obj, ISnapAgentCategory)).Category
                        Else
                            sSnapAgentCategory = My.Resources.sSnapAgentCategoryMisc
                        End If
                        If Not sSnapAgentCategory Is Nothing Then
                            '*** For ArcScan add-on only
                            Dim bAddThisOne As Boolean = False
                            If sSnapAgentCategory.ToLower.CompareTo("raster") = 0 Then
                                Try
                                    Dim pExtension As IExtension
                                    pExtension = mApp.FindExtensionByName("ESRI ArcScan Tools")
                                    If Not pExtension Is Nothing Then
                                        If CType(pExtension, IExtensionConfig).State = esriExtensionState.esriESEnabled Then
                                            bAddThisOne = True
                                        End If
                                    End If
                                    pExtension = Nothing
                                Catch ex As Exception

                                End Try
                            Else
                                bAddThisOne = True
                            End If
                            If bAddThisOne Then
                                StepConfiguration.Instance.AddSnapAgentItem(sSnapAgentCategory, sName)
                            End If
                        End If
                    End If
                    obj = Nothing
                End If

                bSuccess = oSnapAgentCatClassesEnum.NextCLSIDAndProgID(clsid, sProgID)
            Loop

        Catch ex As Exception
            LogException("TaskAssistantStepConfiguration Done snap agent exception", ex)
        Finally
            Log("TaskAssistantStepConfiguration Done snap agent classes")

            oSnapAgentCatClassesEnum = Nothing
        End Try

        Log("TaskAssistantStepConfiguration Done InitFromRegistry")
    End Sub

    ''' <summary>
    ''' StringDictionary.Item returns Nothing for a missing key, so an unknown task name falls back
    ''' to the other-tasks category. When mEditTasks was never built, the Misc category is returned.
    ''' Keys match ignoring case. Example: a task whose Name equals the sEditTaskReshapeFeature text
    ''' gets sEditTaskCategoryModifyTasks. The method is Protected so derived classes can reuse the
    ''' lookup.
    ''' </summary>
    Protected Function GetEditTaskCategory(ByVal sName As String) As String
        If Not mEditTasks Is Nothing Then
            GetEditTaskCategory = mEditTasks.Item(sName)
            If GetEditTaskCategory Is Nothing Then
                GetEditTaskCategory = My.Resources.sEditTaskCategoryOtherTasks
            End If
        Else
            GetEditTaskCategory = My.Resources.sEditTaskCategoryMisc
        End If
    End Function

#End Region

    Private Function GetToolTypeAsString(ByVal toolType As esriGPToolType) As String
        ' Maps the four GP tool types to the labels stored in GPItemConfig; any other value gives
        ' an empty string.
        Select Case toolType
            Case esriGPToolType.esriGPToolTypeFunction
                Return "Function"
            Case esriGPToolType.esriGPToolTypeModel
                Return "Model"
            Case esriGPToolType.esriGPToolTypeScript
                Return "Script"
            Case esriGPToolType.esriGPCustomTool
                Return "Custom"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' The out strings are set to "" first, so callers that reuse variables across iterations never
    ''' see a previous item's values. Each property is read in its own Try, so one failing getter
    ''' loses only that value and logs the GUID to identify the item. A Nothing result is also
    ''' turned into "".
    ''' </summary>
    Private Sub GetCmdItemData(ByVal ipCmdItem As ICommandItem, ByVal sGuid As String, ByRef sCategory As String, ByRef sCaption As String, ByRef sName As String, ByRef sMessage As String)
        sCategory = ""
        sCaption = ""
        sName = ""
        sMessage = ""
        Try
            sCategory = ipCmdItem.Category
            If sCategory Is Nothing Then
                sCategory = ""
            End If
        Catch ex As Exception
            Log("issue with category method for " + sGuid)
        End Try
        Try
            sCaption = ipCmdItem.Caption
            If sCaption Is Nothing Then
                sCaption = ""
            End If
        Catch ex As Exception
            Log("issue with caption method for " + sGuid)
        End Try
        Try
            sMessage = ipCmdItem.Message
            If sMessage Is Nothing Then
                sMessage = ""
            End If
        Catch ex As Exception
            Log("issue with message method for " + sGuid)
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as GetCmdItemData, but for an ICommand created directly rather than found in
    ''' the command bars. The attribute lets these Catch blocks also receive corrupted-state
    ''' exceptions raised inside a component's getters. Failures are logged without an identifier.
    ''' </summary>
    <HandleProcessCorruptedStateExceptions()> _
    Private Sub GetCmdData(ByVal ipCmd As ICommand, ByRef sCategory As String, ByRef sCaption As String, ByRef sName As String, ByRef sMessage As String)
        sCategory = ""
        sCaption = ""
        sName = ""
        sMessage = ""
        Try
            sCategory = ipCmd.Category
            If sCategory Is Nothing Then
                sCategory = ""
            End If
        Catch ex As Exception
            Log("issue with category method")
        End Try
        Try
            sCaption = ipCmd.Caption
            If sCaption Is Nothing Then
                sCaption = ""
            End If
        Catch ex As Exception
            Log("issue with caption method")
        End Try
        Try
            sMessage = ipCmd.Message
            If sMessage Is Nothing Then
                sMessage = ""
            End If
        Catch ex As Exception
            Log("issue with message method")
        End Try

    End Sub

    ''' <summary>
    ''' Only layers classified as "featurelayer" get a shape type. Every other type, route event and
    ''' IMS sub layers included, returns an empty shape string. The shape strings match the ones
    ''' GetDefaultConstructionTool compares against.
    ''' </summary>
    Private Sub GetLayerProperties(ByVal ipLayer As ILayer, ByRef sLayerType As String, ByRef sShapeType As String)
        sLayerType = GetLayerTypeAsString(ipLayer)
        sShapeType = ""

        If sLayerType.ToLower.CompareTo("featurelayer") = 0 Then
            Dim ipFeatureLayer As IFeatureLayer
            Dim eShapeType As esriGeometryType

            ipFeatureLayer = CType(ipLayer, IFeatureLayer)

            ' IFeatureLayer2 reports the shape type directly; otherwise the feature class supplies
            ' it. When neither is available, eShapeType keeps its default value.
            If TypeOf ipLayer Is IFeatureLayer2 Then
                eShapeType = CType(ipLayer, IFeatureLayer2).ShapeType
            Else
                If Not ipFeatureLayer.FeatureClass Is Nothing Then
                    eShapeType = ipFeatureLayer.FeatureClass.ShapeType
                End If
            End If

            'Determine the shape type in order to determine an
            'appropriate default construction tool.
            If eShapeType = esriGeometryType.esriGeometryPoint Then
                sShapeType = "Point"
            ElseIf eShapeType = esriGeometryType.esriGeometryMultipoint Then
                sShapeType = "MultiPoint"
            ElseIf eShapeType = esriGeometryType.esriGeometryMultiPatch Then
                sShapeType = "MultiPatch"
            ElseIf eShapeType = esriGeometryType.esriGeometryPolyline Then
                '*** Might be regular polyline or
                '*** geometric network.
                If Not ipFeatureLayer.FeatureClass Is Nothing Then
                    ' A polyline class whose feature type is simple is labelled "Polyline"; any
                    ' other feature type is labelled "Geometric Network", which selects the same
                    ' default construction tool. Without a feature class the layer is treated as a
                    ' plain polyline.
                    If ipFeatureLayer.FeatureClass.FeatureType = esriFeatureType.esriFTSimple Then
                        '*** Polyline feature template
                        sShapeType = "Polyline"
                    Else
                        '*** Geometric Network feature template
                        sShapeType = "Geometric Network"
                    End If
                Else
                    sShapeType = "Polyline"
                End If
            ElseIf eShapeType = esriGeometryType.esriGeometryLine Then
                ''***to handle NetWork DataSet Layers
                sShapeType = "Polyline"

            ElseIf eShapeType = esriGeometryType.esriGeometryPolygon Then
                sShapeType = "Polygon"
            End If
        End If

    End Sub

    ''' <summary>
    ''' The TypeOf tests run in order and the first match wins, so a layer that implements several
    ''' of these interfaces takes the earliest name. For example, a layer that is both an
    ''' IGroupLayer and an ICompositeLayer is reported as "GroupLayer". LayerHasEditingTemplates,
    ''' GetLayerProperties and GetDefaultConstructionTool compare against the strings returned here.
    ''' </summary>
    Private Function GetLayerTypeAsString(ByVal ipLayer As ILayer) As String
        Dim sLayerType As String
        '*** Dimension layers and I/MS map service layers are also
        '*** feature layers (but need to be handled differently) and
        '*** need to be tested first.

        If TypeOf ipLayer Is IDimensionLayer Then
            sLayerType = "DimensionLayer"

        ElseIf TypeOf ipLayer Is IFDOGraphicsLayer Then
            sLayerType = "AnnotationLayer"

            ''*********************************************
        ElseIf TypeOf ipLayer Is ICadDrawingLayers Then
            sLayerType = "CadFeatureLayer"

            ''*********************************************
            ''*********************************************
        ElseIf TypeOf ipLayer Is IBasemapLayer Then
            sLayerType = "BasemapLayer"

            ''*********************************************
            ''*********************************************
        ElseIf TypeOf ipLayer Is IGroupLayer Then
            sLayerType = "GroupLayer"

            ''*********************************************
            ''*********************************************
        ElseIf TypeOf ipLayer Is ICadastralFabricLayer Then
            sLayerType = "CadastralFabricLayer"

            ''*********************************************
            ''*********************************************
        ElseIf TypeOf ipLayer Is ICadastralFabricSubLayer Then
            sLayerType = "CadastralFabricSubLayer"

            ''*********************************************
            ''*********************************************
        ElseIf TypeOf ipLayer Is ICompositeLayer Then
            sLayerType = "CompositeLayer"

        ElseIf TypeOf ipLayer Is ICoverageAnnotationLayer Then
            sLayerType = "CoverageAnnotationLayer"

        ElseIf TypeOf ipLayer Is IFeatureLayer Then
            'Determine if the feature layer is a route event or IMS sub layer
            Dim ipFeatureClass As IFeatureClass
            ' A feature layer with no feature class gives Nothing here. TypeOf Nothing is False
            ' for both tests below, so such a layer is reported as "FeatureLayer".
            ipFeatureClass = CType(ipLayer, IFeatureLayer).FeatureClass

            If TypeOf ipFeatureClass Is IRouteEventSource Then
                sLayerType = "RouteEventLayer"
            ElseIf TypeOf ipFeatureClass Is IIMSFeatureClass Then
                sLayerType = "IMSSubLayer"
            Else
                sLayerType = "FeatureLayer"
            End If

        ElseIf TypeOf ipLayer Is ITopologyLayer Then
            sLayerType = "TopologyLayer"
        ElseIf TypeOf ipLayer Is ICompositeGraphicsLayer Then
            sLayerType = "CompositeGraphicsLayer"
        ElseIf TypeOf ipLayer Is ICadLayer Then
            sLayerType = "CadLayer"
        ElseIf TypeOf ipLayer Is IRasterLayer Then
            sLayerType = "RasterLayer"
        ElseIf TypeOf ipLayer Is IRasterCatalogLayer Then
            sLayerType = "RasterCatalogLayer"
        ElseIf TypeOf ipLayer Is INetworkLayer Then
            sLayerType = "NetworkLayer"
        ElseIf TypeOf ipLayer Is ITinLayer Then
            sLayerType = "TinLayer"
        ElseIf TypeOf ipLayer Is IWMSLayer Then
            sLayerType = "WMSLayer"
        ElseIf TypeOf ipLayer Is IIMSMapLayer Then
            sLayerType = "IMSMapLayer"
        ElseIf TypeOf ipLayer Is IMapServerLayer Then
            sLayerType = "MapServerLayer"
        ElseIf TypeOf ipLayer Is INetworkLayer Then
            sLayerType = "NetworkLayer"
        Else
            ' A layer that matches none of the tests gets "UnknownLayer". It then receives no
            ' templates and no shape type.
            sLayerType = "UnknownLayer"
        End If
        GetLayerTypeAsString = sLayerType
    End Function

    ''' <summary>
    ''' Overridable so a derived class can redirect or silence logging; the base sends every message
    ''' to the default logger.
    ''' </summary>
    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub
    ''' <summary>
    ''' Works the same way for exceptions, passing the message and the exception together to the
    ''' default logger.
    ''' </summary>
    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

End Class
