''' <summary>
''' Describes the store for a step's configuration, which groups items under named containers. Data
''' frames hold layer items and composite templates, edit task and command item categories hold
''' their items, toolboxes hold GP tools, and snap agent and construction tool categories hold
''' theirs, while snap commands sit in one flat group. Add and Get methods take the container's name
''' as the key, and GetAll methods gather items across every container of a kind. Each group has its
''' own Clear method, and ClearAllContent also exists. Styles are exposed through StyleManager and
''' StepInfoStyles.
''' </summary>
Public Interface IStepConfiguration

   Sub AddDataframe(ByVal configDataFrame As DataFrameConfig)
   Sub AddLayerItem(ByVal sDataFrameName As String, ByVal itemLayer As LayerItemConfig)
   Sub AddCompositeTemplate(ByVal sDataFrameName As String, ByVal itemTemplate As CompositeTemplateItemConfig)

   Sub AddEditTaskCategory(ByVal configEditTaskCat As EditTaskCategoryConfig)
   Sub AddEditTaskItem(ByVal sEditTaskCategory As String, ByVal sEditTaskItem As String)

   Sub AddCmdItemCategory(ByVal configCmdItemCat As ArcCommandItemCategoryConfig)
   Sub AddArcCommandItem(ByVal sCommandItemCategory As String, ByVal configCmdItem As ArcCommandItemConfig)
   Sub AddGPToolbox(ByVal toolboxConfigItem As GPItemToolboxConfig)
   Sub AddGPTool(ByVal sToolboxName As String, ByVal toolConfigItem As GPItemConfig)

   Sub AddSnapAgentCategory(ByVal configSnapAgentCat As SnapAgentCategoryConfig)
   Sub AddSnapAgentItem(ByVal sSnapAgentCategory As String, ByVal sSnapAgentItem As String)
   Sub AddSnapCmdItem(ByVal snapCmdItem As SnapCommandItemConfig)

   Sub AddConstructionTool(ByVal sConstructionToolCategory As String, ByVal cmdItemTool As ConstructionToolItemConfig)

   Sub RemoveLayerItem(ByVal sDataFrameName As String, ByVal itemLayer As LayerItemConfig)
   Sub RemoveLayerItem(ByVal sDataFrameName As String, ByVal sLayerName As String)
   Sub RemoveDataFrame(ByVal sDataFrameName As String)


   Function GetAllDataFrames() As System.Collections.IList
   Function GetDataFrameNames() As System.Collections.IList
   Function GetDataFrame(ByVal sDataFrameName As String) As DataFrameConfig
   Function GetLayerItems(ByVal sDataFrameName As String) As System.Collections.IList
   Function GetLayerItem(ByVal sDataFrameName As String, ByVal sLayername As String) As LayerItemConfig
   Function GetAllLayerItems() As System.Collections.IList

   Function GetCompositeTemplate(ByVal sDataFrameName As String, ByVal sTemplateName As String) As CompositeTemplateItemConfig
   Function GetCompositeTemplates(ByVal sDataFrameName As String) As System.Collections.IList
   Function GetAllCompositeTemplates() As System.Collections.IList

   Function GetAllEditTaskCategories() As System.Collections.IList
   Function GetAllEditTaskCategoryNames() As System.Collections.IList
   Function GetEditTasks(ByVal sEditTaskCategory As String) As System.Collections.IList

   Function GetAllCommandItemCategories() As System.Collections.IList
   Function GetAllCommandItemCategoryNames() As System.Collections.IList
   Function GetCommandItems(ByVal sCommandItemCategory As String) As System.Collections.IList
   Function GetAllCommandItems() As System.Collections.IList

   Function GetAllToolboxes() As System.Collections.IList
   Function GetAllToolboxNames() As System.Collections.IList
   Function GetGPItems(ByVal sToolbox As String) As System.Collections.IList
   Function GetAllGPItems() As System.Collections.IList
   Function GetGPItem(ByVal sToolbox As String, ByVal sName As String) As GPItemConfig

   Function GetAllSnapAgentCategories() As System.Collections.IList
   Function GetAllSnapAgentCategoryNames() As System.Collections.IList
   Function GetSnapAgents(ByVal sSnapAgentCategory As String) As System.Collections.IList
   Function GetAllSnapAgents() As System.Collections.IList
   Function GetAllSnapCmds() As System.Collections.IList

   Function GetAllConstructionToolCategories() As System.Collections.IList
   Function GetAllConstructionToolCategoryNames() As System.Collections.IList
   Function GetConstructionTools(ByVal sConstructionToolCategory As String) As System.Collections.IList
   Function GetAllConstructionTools() As System.Collections.IList

   Sub ClearAllContent()
   Sub ClearAllDataFrames()
   Sub ClearAllEditTasks()
   Sub ClearAllCommandItems()
   Sub ClearAllGPItems()
   Sub ClearAllSnapAgents()
   Sub ClearAllSnapCmds()
   Sub ClearAllConstructionTools()

   ReadOnly Property StyleManager() As StyleManager
   ReadOnly Property StepInfoStyles() As System.Collections.IList
End Interface
