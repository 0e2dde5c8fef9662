Imports System.ComponentModel
Imports System.Collections.Specialized

''' <summary>
''' StepConfiguration class
''' </summary>
''' <remarks>
''' The StepConfiguration is a singleton class that allows multiple controls on the UI of the Task Assistant to 
''' access the same configuration information
''' </remarks>
Public Class StepConfiguration 
	Implements IStepConfiguration

	''' <summary>
	''' Singleton instance
	''' </summary>
	Public Shared ReadOnly Instance As New StepConfiguration

	''' <summary>
	''' Runs while the shared Instance field is being initialized. Shared fields initialize in
	''' textual order, so sDefaultCategory and sDefaultToolbox are still Nothing here and must
	''' not be read from the constructor.
	''' </summary>
	Private Sub New()
		' Field initializers run before this constructor body, so mpStyleManager already
		' exists when it is initialized here.
		mpStyleManager.Initialize(True)
	End Sub

	''' <summary>
	'''   Default Category
	''' </summary>
       Public Shared ReadOnly sDefaultCategory As String = My.Resources.sNotAvailable
	
	''' <summary>
	'''   Default Toolbox
	''' </summary>
       Public Shared ReadOnly sDefaultToolbox As String = My.Resources.sNotAvailable

	Private mdictDataframe As New System.Collections.Specialized.HybridDictionary
	Private mdictEditTasks As New System.Collections.Specialized.HybridDictionary
	Private mdictCommandItems As New System.Collections.Specialized.HybridDictionary
	Private mdictGPItems As New System.Collections.Specialized.HybridDictionary
       Private mdictSnapAgents As New System.Collections.Specialized.HybridDictionary
	Private mdictConstructionTools As New System.Collections.Specialized.HybridDictionary
	Private mdictSnapCmds As New System.Collections.Specialized.HybridDictionary
	Private mpStyleManager As New StyleManager

	''' <summary>
	''' Add the given Dataframe to StepConfiguration
	''' </summary>
	''' <param name="configDataFrame">Dataframe to add to StepConfiguration</param>
	Public Sub AddDataframe(ByVal configDataFrame As DataFrameConfig) Implements IStepConfiguration.AddDataframe
		' When a dataframe with this name already exists, only the incoming layers are merged
		' into it. The incoming composite templates are not copied across.
		If Not mdictDataframe.Contains(configDataFrame.DataFrameName)
			'add new Dataframe
			mdictDataframe.Add(configDataFrame.DataFrameName, configDataFrame)
		Else
			' merge 
			Dim dfcNew As DataFrameConfig = DirectCast(mdictDataframe.Item(configDataFrame.DataFrameName), DataFrameConfig)
			For Each layer As LayerItemConfig in configDataFrame.Layers
				dfcNew.Add(layer)
			Next
		End If
	End Sub

	''' <summary>
	''' Add the Layer Item to the Dataframe
	''' </summary>
       Public Sub AddLayerItem(ByVal sDataFrameName As String, ByVal itemLayer As LayerItemConfig) Implements IStepConfiguration.AddLayerItem
		
		If mdictDataframe.Contains(sDataFrameName)
			'add layer to Dataframe
			Dim dfcNew As DataFrameConfig = DirectCast(mdictDataframe.Item(sDataFrameName), DataFrameConfig)
			dfcNew.Add(itemLayer)
		Else
			'add new Dataframe and add layer
			Dim dfcNew As New DataFrameConfig(sDataFrameName)
			dfcNew.Add(itemLayer)
			mdictDataframe.Add(sDataFrameName, dfcNew)
		End If	
	End Sub

	''' <summary>
	''' Add the Composite Template to the Dataframe
	''' </summary>
       Public Sub AddCompositeTemplate(ByVal sDataFrameName As String, ByVal pTemplate As CompositeTemplateItemConfig) Implements IStepConfiguration.AddCompositeTemplate
		If mdictDataframe.Contains(sDataFrameName)
			'add template to Dataframe
			Dim dfcNew As DataFrameConfig = DirectCast(mdictDataframe.Item(sDataFrameName), DataFrameConfig)
			dfcNew.AddCompositeTemplate(pTemplate)
		Else
			'add new Dataframe and add template
			Dim dfcNew As New DataFrameConfig(sDataFrameName)
			dfcNew.AddCompositeTemplate(pTemplate)
			mdictDataframe.Add(sDataFrameName, dfcNew)
		End If
	End Sub

	''' <summary>
	''' Add the given SnapAgent Category to StepConfiguration
	''' </summary>
	Public Sub AddSnapAgentCategory(ByVal configSnapAgentCat As SnapAgentCategoryConfig) Implements IStepConfiguration.AddSnapAgentCategory
		' The lookup normalizes the category through CheckItemCat, so a missing category is
		' matched against the sDefaultCategory group.
		If Not mdictSnapAgents.Contains(CheckItemCat(configSnapAgentCat.Category,""))
			'add new SnapAgentCategory
			mdictSnapAgents.Add(CheckItemCat(configSnapAgentCat.Category,""), configSnapAgentCat)
		Else
			' merge 
			Dim catNew As SnapAgentCategoryConfig = DirectCast(mdictSnapAgents.Item(CheckItemCat(configSnapAgentCat.Category,"")), SnapAgentCategoryConfig)
			' An existing category takes in the incoming agents instead of being replaced by
			' the new config.
			For Each SnapAgent As String In configSnapAgentCat.SnapAgents
				catNew.Add(SnapAgent)
			Next
		End If
	End Sub

	''' <summary>
	''' Add the provided SnapAgentItem to StepConfiguration's Dictionary. 
       ''' If the SnapAgentCategory exists, the SnapAgentItem will be added to the SnapAgentCategory, 
       ''' otherwise a new SnapAgentCategory will be created.
	''' </summary>
	''' <param name="sSnapAgentCategory">The SnapAgent category to be associated with this SnapAgentItem</param>
	''' <param name="sSnapAgentItem">The SnapAgentItem</param>
       Public Sub AddSnapAgentItem(ByVal sSnapAgentCategory As String, ByVal sSnapAgentItem As String) Implements IStepConfiguration.AddSnapAgentItem
		
           ' Normalizing first means items with no category share one sDefaultCategory group. It
           ' also keeps a Nothing key away from HybridDictionary, which rejects null keys.
           sSnapAgentCategory = CheckItemCat(sSnapAgentCategory,"")
           
           If mdictSnapAgents.Contains(sSnapAgentCategory)
               'Add the SnapAgent item to SnapAgentCategory
               Dim catNew As SnapAgentCategoryConfig = DirectCast(mdictSnapAgents.Item(sSnapAgentCategory), SnapAgentCategoryConfig)
               catNew.Add(sSnapAgentItem)
           Else
               'Add a new SnapAgentCategory
               Dim catNew As New SnapAgentCategoryConfig(sSnapAgentCategory)
               catNew.Add(sSnapAgentItem)
               mdictSnapAgents.Add(sSnapAgentCategory, catNew)
           End If	
	End Sub

	''' <summary>
	''' Adds the SnapCmdItem to StepConfiguration Dictionary    	
	''' </summary>
	''' <param name="snapCmdItem">The SnapCmdItem</param>
	Public Sub AddSnapCmdItem(ByVal snapCmdItem As SnapCommandItemConfig) Implements IStepConfiguration.AddSnapCmdItem
		
           ' Snap commands are keyed by msGuid, so the first item registered with a GUID wins.
           ' Later items with the same GUID are ignored silently.
           If mdictSnapCmds.Contains(snapCmdItem.msGuid) = False Then
			'Add the SnapCmd item to StepConfiguration dictionary
			mdictSnapCmds.Add(snapCmdItem.msGuid, snapCmdItem)
		End If	
	End Sub
	''' <summary>
	''' Add the given EditTask Category to StepConfiguration
	''' </summary>
	Public Sub AddEditTaskCategory(ByVal configEditTaskCat As EditTaskCategoryConfig) Implements IStepConfiguration.AddEditTaskCategory
		If Not mdictEditTasks.Contains(CheckItemCat(configEditTaskCat.Category,""))
			'add new EditTask
			mdictEditTasks.Add(CheckItemCat(configEditTaskCat.Category,""), configEditTaskCat)
		Else
			' merge 
			Dim catNew As EditTaskCategoryConfig = DirectCast(mdictEditTasks.Item(CheckItemCat(configEditTaskCat.Category,"")), EditTaskCategoryConfig)
			' An existing category takes in the incoming tasks instead of being replaced by
			' the new config.
			For Each EditTask As String In configEditTaskCat.EditTasks
				catNew.Add(EditTask)
			Next
		End If
	End Sub

	''' <summary>
	''' Add the provided EditTaskItem to StepConfiguration's Dictionary. If the EditTaskCategory exists, the
	'''   EditTaskItem will be added to the EditTaskCategory, otherwise a new EditTaskCategory will be created.
	''' </summary>
	''' <param name="sEditTaskCategory">The EditTask category to be associated with this EditTaskItem</param>
	''' <param name="sEditTaskItem">The EditTaskItem</param>
	Public Sub AddEditTaskItem(ByVal sEditTaskCategory As String, ByVal sEditTaskItem As String) Implements IStepConfiguration.AddEditTaskItem
		
           ' Normalizing first means tasks with no category share one sDefaultCategory group
           ' instead of passing a Nothing key.
           sEditTaskCategory = CheckItemCat(sEditTaskCategory,"")
           If mdictEditTasks.Contains(sEditTaskCategory)
			'Add the editTask item to EditTaskCategory
			Dim catNew As EditTaskCategoryConfig = DirectCast(mdictEditTasks.Item(sEditTaskCategory), EditTaskCategoryConfig)
			catNew.Add(sEditTaskItem)
		Else
			'Add a new editTaskCategory
			Dim catNew As New EditTaskCategoryConfig(sEditTaskCategory)
			catNew.Add(sEditTaskItem)
			mdictEditTasks.Add(sEditTaskCategory, catNew)
		End If	
	End Sub

	''' <summary>
	''' Add the given ArcCommandItem Category to StepConfiguration
	''' </summary>
	Public Sub AddCmdItemCategory(ByVal configCmdItemCat As ArcCommandItemCategoryConfig) Implements IStepConfiguration.AddCmdItemCategory
           ' This does not merge like the other category adders. HybridDictionary.Add throws
           ' ArgumentException when a category with the same normalized name is already
           ' registered.
           mdictCommandItems.Add(CheckItemCat(configCmdItemCat.Category,""), configCmdItemCat)
	End Sub

	''' <summary>
	''' Add the provided CmdItem to StepConfiguration's Dictionary. 
	''' If the ArcCommandItemCategory exists, the CmdItem will be added to the CmdItemCategory, otherwise a new
	'''   CmdItemCategory will be created.
	''' </summary>
	''' <param name="sCommandItemCategory">The CmdItem category</param>
	''' <param name="configCmdItem">The ArcCommandItem</param>
	Public Sub AddArcCommandItem(ByVal sCommandItemCategory As String, ByVal configCmdItem As ArcCommandItemConfig) Implements IStepConfiguration.AddArcCommandItem
		
		' When no category is passed, the item's own msCategory decides its group.
		sCommandItemCategory = CheckItemCat(sCommandItemCategory, configCmdItem.msCategory)

		If mdictCommandItems.Contains(sCommandItemCategory)
			'Add the CmdItem to CmdItemCategory
			Dim catNew As ArcCommandItemCategoryConfig = DirectCast(mdictCommandItems.Item(sCommandItemCategory), ArcCommandItemCategoryConfig)
			catNew.Add(configCmdItem)
		Else
			'Add a new CmdItemCategory
			Dim catNew As New ArcCommandItemCategoryConfig(sCommandItemCategory)
			catNew.Add(configCmdItem)
			mdictCommandItems.Add(sCommandItemCategory, catNew)
		End If	
	End Sub

	''' <summary>
	''' Check whether the category has a value
	''' </summary>
	Private Function CheckItemCat(ByVal sProvidedCategory As String, ByVal sItemCategory As String) As String
		
           ' Fallback order is the provided name, then the item's own category, then
           ' sDefaultCategory. For example, ("", "Editing") gives "Editing", and (Nothing,
           ' Nothing) gives sDefaultCategory.
           If sProvidedCategory Is Nothing Then
			sProvidedCategory = sItemCategory
		ElseIf sProvidedCategory.Length = 0 Then
			sProvidedCategory = sItemCategory
		End If

           ' The second check covers an item whose own category is also Nothing or empty. Without
           ' it, such items would be keyed under a null or empty name.
           If sProvidedCategory Is Nothing Then
               sProvidedCategory = sDefaultCategory
           ElseIf sProvidedCategory.Length = 0 Then
               sProvidedCategory = sDefaultCategory
           End If

           Return sProvidedCategory
       End Function

	''' <summary>
	''' Add the given Toolbox item to StepConfiguration
	''' </summary>
	''' <param name="toolboxConfigItem">Toolbox to add to StepConfiguration</param>
	Public Sub AddGPToolbox(ByVal toolboxConfigItem As GPItemToolboxConfig) Implements IStepConfiguration.AddGPToolbox
		' This does not merge. A second toolbox with the same normalized name makes
		' HybridDictionary.Add throw ArgumentException.
		mdictGPItems.Add(CheckToolbox(toolboxConfigItem.ToolBox,""), toolboxConfigItem)
	End Sub

	''' <summary>
	''' Add the provided GPTool to StepConfiguration's Dictionary. 
	''' If the ToolboxName exists, the GPTool will be added to the ToolboxName, otherwise a new
	'''   ToolboxName will be created.
	''' </summary>
	''' <param name="sToolboxName">The Toolbox category</param>
	''' <param name="toolConfigItem">The GPTool</param>
	Public Sub AddGPTool(ByVal sToolboxName As String, ByVal toolConfigItem As GPItemConfig) Implements IStepConfiguration.AddGPTool
		
		' When no toolbox is passed, the tool's own msToolbox decides its group.
		sToolboxName = CheckToolbox(sToolboxName, toolConfigItem.msToolbox)
           
		If mdictGPItems.Contains(sToolboxName)
			'Add the GPTool to ToolboxName
			Dim tbxNew As GPItemToolboxConfig = DirectCast(mdictGPItems.Item(sToolboxName), GPItemToolboxConfig)
			tbxNew.Add(toolConfigItem)
		Else
			'Add a new ToolboxName
			Dim tbxNew As New GPItemToolboxConfig(sToolboxName)
			tbxNew.Add(toolConfigItem)
			mdictGPItems.Add(sToolboxName, tbxNew)
		End If	
	End Sub

	''' <summary>
	''' Check whether the toolbox has a value
	''' </summary>
	Private Function CheckToolbox(ByVal sProvidedToolbox As String, ByVal sToolbox As String) As String
           ' Fallback order is the provided name, then the tool's own toolbox, then
           ' sDefaultToolbox. For example, (Nothing, "Analysis") gives "Analysis".
           If sProvidedToolbox Is Nothing Then
               sProvidedToolbox = sToolbox
           ElseIf sProvidedToolbox.Length = 0 Then
               sProvidedToolbox = sToolbox
           End If

           If sProvidedToolbox Is Nothing Then
               sProvidedToolbox = sDefaultToolbox
           ElseIf sProvidedToolbox.Length = 0 Then
               sProvidedToolbox = sDefaultToolbox
           End If
           Return sProvidedToolbox
       End Function

	''' <summary>
	''' Add the provided ConstructionTool to the Dictionary. 
	''' If the ConstructionToolCategory exists, the ConstructionTool will be added to ConstructionToolCategory, 
	''' otherwise a new ConstructionToolCategory will be created.
	''' </summary>
	''' <param name="sConstructionToolCategory">The ConstructionTool category</param>
	''' <param name="cmdItemTool">The ConstructionTool</param>
	Public Sub AddConstructionTool(ByVal sConstructionToolCategory As String, ByVal cmdItemTool As ConstructionToolItemConfig) Implements IStepConfiguration.AddConstructionTool
		
		' When no category is passed, the tool's msConstructionCategory decides its group.
		sConstructionToolCategory = CheckItemCat(sConstructionToolCategory, cmdItemTool.msConstructionCategory)
		If mdictConstructionTools.Contains(sConstructionToolCategory) Then
			'Add the ConstructionTool to ConstructionToolCategory
			Dim catNew As ConstructionToolCategoryConfig = DirectCast(mdictConstructionTools.Item(sConstructionToolCategory), ConstructionToolCategoryConfig)
			catNew.Add(cmdItemTool)
		Else
			'Add a new ConstructionToolCategory
			Dim catNew As New ConstructionToolCategoryConfig(sConstructionToolCategory)
			catNew.Add(cmdItemTool)
			mdictConstructionTools.Add(sConstructionToolCategory, catNew)
		End If
	End Sub

	''' <summary>
	''' Remove layer from a Dataframe 
	''' </summary>
	''' <param name="sDataFrameName">Name of the Dataframe to remove from</param>
	''' <param name="itemLayer">Layer to remove</param>
       Public Sub RemoveLayerItem(ByVal sDataFrameName As String, ByVal itemLayer As LayerItemConfig) Implements IStepConfiguration.RemoveLayerItem
		' An unknown dataframe name makes this a no-op.
		Dim dfcNew As DataFrameConfig = GetDataFrame(sDataFrameName)

		If Not  dfcNew is nothing Then
			dfcNew.Remove(itemLayer)
		End If
	End Sub
	''' <summary>
	''' Remove Layer from Dataframe
	''' </summary>
	''' <param name="sDataFrameName">Dataframe name  to remove from</param>
	''' <param name="sLayerName">Layer Name to remove</param>
       Public Sub RemoveLayerItem(ByVal sDataFrameName As String, ByVal sLayerName As String) Implements IStepConfiguration.RemoveLayerItem
		' An unknown dataframe name makes this a no-op.
		Dim dfcNew As DataFrameConfig = GetDataFrame(sDataFrameName)

		If Not  dfcNew is nothing Then
			dfcNew.Remove(sLayerName)
		End If
	End Sub
	''' <summary>
	''' Remove Dataframe from the StepConfiguration
	''' </summary>
	''' <param name="sDataFrameName">name of the Dataframe</param>
	Public Sub RemoveDataFrame(ByVal sDataFrameName As String) Implements IStepConfiguration.RemoveDataFrame
		Try
			' HybridDictionary.Remove does nothing for an unknown name and throws for a
			' Nothing name. The Catch turns that second case into a no-op too.
			mdictDataframe.Remove(sDataFrameName)
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' Get the CompositeTemplate for the given name and Dataframe
	''' </summary>
       Public Function GetCompositeTemplate(ByVal sDataFrameName As String, ByVal sTemplateName As String) As CompositeTemplateItemConfig Implements IStepConfiguration.GetCompositeTemplate
		If mdictDataframe.Contains(sDataFrameName)
			Dim dfcNew As DataFrameConfig = DirectCast(mdictDataframe.Item(sDataFrameName), DataFrameConfig)
			If dfcNew.ContainsCompositeTemplate(sTemplateName)
				Return dfcNew.GetCompositeTemplate(sTemplateName)
			End If
		End If
		' Nothing is returned when either the dataframe or the template name is unknown.
		Return nothing
	End Function

	''' <summary>
	''' Get all the Composite Template for the Dataframe
	''' </summary>
       Public Function GetCompositeTemplates(ByVal sDataFrameName As String) As IList Implements IStepConfiguration.GetCompositeTemplates
     	' A Nothing, empty or unknown dataframe name falls back to the templates of every
     	' dataframe. Only a known name narrows the result.
     	If sDataFrameName Is Nothing Then
     		Return GetAllCompositeTemplates()
	    ElseIf sDataFrameName.Length = 0 Then
     		Return GetAllCompositeTemplates()
     	ElseIf mdictDataframe.Contains(sDataFrameName)
	    	Return DirectCast(mdictDataframe.Item(sDataFrameName), DataFrameConfig).CompositeTemplates
	    Else
     		Return GetAllCompositeTemplates()
	    End If
       End Function

	''' <summary>
	''' Get all Composite Template in the configuration
	''' </summary>
       Public Function GetAllCompositeTemplates() As IList Implements IStepConfiguration.GetAllCompositeTemplates
           Dim arrItems As New ArrayList
		' The result is not sorted. Order follows the dictionary's enumeration, which
		' HybridDictionary does not guarantee once it grows past its small-list size.
		Dim oEnum As IDictionaryEnumerator = mdictDataframe.GetEnumerator()
		Dim oEntry As DictionaryEntry
		While oEnum.MoveNext()
			oEntry = CType(oEnum.Current, DictionaryEntry)
               arrItems.AddRange(DirectCast(oEntry.Value, DataFrameConfig).CompositeTemplates)
		End While
           Return arrItems
       End Function

	''' <summary>
	''' Get all dataframes in the StepConfiguration
	''' </summary>
       Public Function GetAllDataFrames() As IList Implements IStepConfiguration.GetAllDataFrames
		' The values are copied into a new ArrayList, so adding to or removing from the result
		' leaves the registry unchanged. The elements are the same objects.
		Return new  ArrayList(mdictDataframe.Values)
	End Function

	''' <summary>
	''' Get all dataframe names in the StepConfiguration
	''' </summary>
       Public Function GetDataFrameNames() As IList Implements IStepConfiguration.GetDataFrameNames
		' The keys are copied into a new ArrayList, so changing the result leaves the registry
		' unchanged.
		Return new  ArrayList(mdictDataframe.Keys)
	End Function

	''' <summary>
	''' Get the dataframe for a given name
	''' </summary>
	Public Function GetDataFrame(ByVal sDataFrameName As String) As DataFrameConfig Implements IStepConfiguration.GetDataFrame
		If mdictDataframe.Contains(sDataFrameName)
			Return DirectCast(mdictDataframe.Item(sDataFrameName), DataFrameConfig)
		Else
			Return nothing
		End If
	End Function

	''' <summary>
	''' Get all the layeritems from all dataframes
	''' </summary>
       Public Function GetAllLayerItems() As IList Implements IStepConfiguration.GetAllLayerItems
           Dim arrItems As New ArrayList
           Dim oEnum As IDictionaryEnumerator = mdictDataframe.GetEnumerator()
           Dim oEntry As DictionaryEntry
           While oEnum.MoveNext()
               oEntry = CType(oEnum.Current, DictionaryEntry)
               arrItems.AddRange(DirectCast(oEntry.Value, DataFrameConfig).Layers)
           End While
           Return arrItems
       End Function

	''' <summary>
	''' Get the layeritems for a given dataframe
	''' </summary>
       Public Function GetLayerItems(ByVal sDataFrameName As String) As IList Implements IStepConfiguration.GetLayerItems
     	' A Nothing, empty or unknown dataframe name falls back to the layers of every
     	' dataframe.
     	If sDataFrameName Is Nothing then
     		Return GetAllLayerItems()
	    ElseIf sDataFrameName.Length = 0
     		Return GetAllLayerItems()
     	ElseIf mdictDataframe.Contains(sDataFrameName)
	    	Return DirectCast(mdictDataframe.Item(sDataFrameName), DataFrameConfig).Layers
	    Else	
     		Return GetAllLayerItems()
     	End If
	End Function

	''' <summary>
	''' Get the LayerItem specified by the given name
	''' </summary>
	Public Function GetLayerItem(ByVal sDataFrameName As String, ByVal sLayername As String) As LayerItemConfig Implements IStepConfiguration.GetLayerItem
		If mdictDataframe.Contains(sDataFrameName)
			Dim dfcNew As DataFrameConfig = DirectCast(mdictDataframe.Item(sDataFrameName), DataFrameConfig)
			' The dataframe lookup is case-sensitive because the dictionary uses the default
			' HybridDictionary comparer.
			If dfcNew.Contains(sLayername)
				Return dfcNew.GetLayer(sLayername)
			End If
		End If
		Return nothing
	End Function

	''' <summary>
	''' Get all the EditTask Category
	''' </summary>
	Public Function GetAllEditTaskCategories() As IList Implements IStepConfiguration.GetAllEditTaskCategories
		Return new  ArrayList(mdictEditTasks.Values)
	End Function

	''' <summary>
	''' Get all the EditTask Category names
	''' </summary>
       Public Function GetAllEditTaskCategoryNames() As IList Implements IStepConfiguration.GetAllEditTaskCategoryNames
		Return new  ArrayList(mdictEditTasks.Keys)
	End Function

	''' <summary>
	''' Get the EditTask for the EditTask Category
	''' </summary>
	''' <param name="sEditTaskCategory">EditTask Category</param>
       Public Function GetEditTasks(ByVal sEditTaskCategory As String) As IList Implements IStepConfiguration.GetEditTasks
		' An unknown category gives Nothing here. GetCommandItems and GetGPItems fall back to
		' all items instead, and GetConstructionTools returns an empty list, so callers must
		' check for Nothing.
		If mdictEditTasks.Contains(sEditTaskCategory)
			Return DirectCast(mdictEditTasks.Item(sEditTaskCategory), EditTaskCategoryConfig).EditTasks
		Else
			Return Nothing
		End If
	End Function
	
	''' <summary>
	''' Get all the SnapAgent categories
	''' </summary>
       Public Function GetAllSnapAgentCategories() As IList Implements IStepConfiguration.GetAllSnapAgentCategories
		Return new  ArrayList(mdictSnapAgents.Values)
	End Function

	''' <summary>
	''' Get all the SnapAgent Category names
	''' </summary>
       Public Function GetAllSnapAgentCategoryNames() As IList Implements IStepConfiguration.GetAllSnapAgentCategoryNames
		Return new  ArrayList(mdictSnapAgents.Keys)
	End Function

	''' <summary>
	''' Get the SnapAgent for the SnapAgent Category
	''' </summary>
	''' <param name="sSnapAgentCategory">SnapAgent Category</param>
       Public Function GetSnapAgents(ByVal sSnapAgentCategory As String) As IList Implements IStepConfiguration.GetSnapAgents
		' An unknown category gives Nothing, not an empty list.
		If mdictSnapAgents.Contains(sSnapAgentCategory)
			Return DirectCast(mdictSnapAgents.Item(sSnapAgentCategory), SnapAgentCategoryConfig).SnapAgents
		Else
			Return Nothing
		End If
	End Function

	''' <summary>
	''' Gets the list of all the SnapAgents defined in the StepConfiguration
	''' </summary>
       Public Function GetAllSnapAgents() As IList Implements IStepConfiguration.GetAllSnapAgents
           Dim arrItems As New ArrayList
           Dim oEnum As IDictionaryEnumerator = mdictSnapAgents.GetEnumerator()
           Dim oEntry As DictionaryEntry
           While oEnum.MoveNext()
               oEntry = CType(oEnum.Current, DictionaryEntry)
               arrItems.AddRange(DirectCast(oEntry.Value, SnapAgentCategoryConfig).SnapAgents)
           End While
           Return arrItems
       End Function


	''' <summary>
	''' Get the list of all the SnapCmds
	''' </summary>
	Public Function GetAllSnapCmds() As IList Implements IStepConfiguration.GetAllSnapCmds
		Return new  ArrayList(mdictSnapCmds.Values)
	End Function

	''' <summary>
	''' Get all the CmdItem Category
	''' </summary>
       Public Function GetAllCommandItemCategories() As IList Implements IStepConfiguration.GetAllCommandItemCategories
		Return new  ArrayList(mdictCommandItems.Values)
	End Function

	''' <summary>
	''' Get all the CmdItem Category names
	''' </summary>
       Public Function GetAllCommandItemCategoryNames() As IList Implements IStepConfiguration.GetAllCommandItemCategoryNames
		Return new  ArrayList(mdictCommandItems.Keys)
	End Function

	''' <summary>
	''' Get all the CmdItems regardless of category
	''' </summary>
       Public Function GetAllCommandItems() As IList Implements IStepConfiguration.GetAllCommandItems
		' need to sort the keys to return this in alphabetical order
		Dim keys As New ArrayList(mdictCommandItems.Keys)
		' Sorting the category names makes groups appear alphabetically. Within each group,
		' SortedArcCommandItems decides the order.
		keys.Sort()
		Dim values As New ArrayList
		Dim i As Integer
		Dim pItemCategory As ArcCommandItemCategoryConfig
		For i = 0 To keys.Count -1
			pItemCategory = DirectCast(mdictCommandItems.Item(keys.Item(i).ToString), ArcCommandItemCategoryConfig)
               values.AddRange(pItemCategory.SortedArcCommandItems)
		Next
		Return values
	End Function

	''' <summary>
	''' Get the CmdItems for the given CmdItem Category
	''' </summary>
	''' <param name="sCommandItemCategory">CmdItem Category</param>
       Public Function GetCommandItems(ByVal sCommandItemCategory As String) As IList Implements IStepConfiguration.GetCommandItems
           If mdictCommandItems.Contains(sCommandItemCategory)
			Return DirectCast(mdictCommandItems.Item(sCommandItemCategory), ArcCommandItemCategoryConfig).ArcCommandItems
		Else
			' An unknown or Nothing-free unmatched category returns every command item,
			' sorted, instead of an empty list.
			Return GetAllCommandItems()
		End If
	End Function

	''' <summary>
	''' Get all the Toolboxes
	''' </summary>
       Public Function GetAllToolboxes() As IList Implements IStepConfiguration.GetAllToolboxes
     	Return New STCToolboxes(mdictGPItems.Values)
	End Function

	''' <summary>
	''' The toolboxes (GPItemToolboxConfig) that GetAllToolboxes lists.
	''' </summary>
	Public Class STCToolboxes
		Inherits ArrayList
		Public Sub New(ByVal colToolboxes As ICollection)
			MyBase.New(colToolboxes)
		End Sub
	End Class

	''' <summary>
	''' Get all the Toolbox names
	''' </summary>
       Public Function GetAllToolboxNames() As IList Implements IStepConfiguration.GetAllToolboxNames
     	Return new  ArrayList(mdictGPItems.Keys)
	End Function

	''' <summary>
	''' Get all the GPTools regardless of Toolbox name
	''' </summary>
       Public Function GetAllGPItems() As IList Implements IStepConfiguration.GetAllGPItems
		' need to sort the keys to return this in alphabetical order
		Dim keys As New ArrayList(mdictGPItems.Keys)
		' Sorting the toolbox names makes groups appear alphabetically. Within each toolbox,
		' SortedGPItems decides the order.
		keys.Sort()
		Dim values As New ArrayList
		Dim i As Integer
		Dim pItemCategory As GPItemToolboxConfig
		For i = 0 To keys.Count -1
			pItemCategory = DirectCast(mdictGPItems.Item(keys.Item(i).ToString), GPItemToolboxConfig)
			values.AddRange(pItemCategory.SortedGPItems)
		Next
		Return values
	End Function

	''' <summary>
	''' Get the GPITEMs for the given Toolbox
	''' </summary>
	''' <param name="sToolbox">Toolbox</param>
       Public Function GetGPItems(ByVal sToolbox As String) As IList Implements IStepConfiguration.GetGPItems
		If mdictGPItems.Contains(sToolbox)
			Return DirectCast(mdictGPItems.Item(sToolbox), GPItemToolboxConfig).GPItems
		Else
			' An unknown toolbox returns every GP item, sorted, instead of an empty list.
			Return GetAllGPItems()
		End If
	End Function

	''' <summary>
	''' Get the GPItem specified by the given name
	''' </summary>
	''' <param name="sToolbox">Toolbox</param>
	''' <param name="sName">GPItem name</param>
	Public Function GetGPItem(ByVal sToolbox As String, ByVal sName As String) As GPItemConfig Implements IStepConfiguration.GetGPItem
		' The toolbox name must match exactly, because the dictionary is case-sensitive.
		If mdictGPItems.Contains(sToolbox)
			Dim gpItemList As IList = DirectCast(mdictGPItems.Item(sToolbox), GPItemToolboxConfig).GPItems
			For Each gpItem As GPItemConfig in gpItemList
				' The tool name is compared case-insensitively, and the first match in list
				' order is returned.
				If gpItem.msName.ToLower.CompareTo(sName.ToLower) = 0 Then 
					return gpItem 
				End If
			Next
		End If
		' Nothing is returned for an unknown toolbox or when no tool name matches.
		Return nothing
	End Function

	''' <summary>
	''' Get all the ConstructionTool Categories
	''' </summary>
       Public Function GetAllConstructionToolCategories() As IList Implements IStepConfiguration.GetAllConstructionToolCategories
		Return new  ArrayList(mdictConstructionTools.Values)
	End Function

	''' <summary>
	''' Get all the ConstructionTool Category names
	''' </summary>
       Public Function GetAllConstructionToolCategoryNames() As IList Implements IStepConfiguration.GetAllConstructionToolCategoryNames
		Return new  ArrayList(mdictConstructionTools.Keys)
	End Function

	''' <summary>
	''' Get all the ConstructionTools regardless of category
	''' </summary>
       Public Function GetAllConstructionTools() As IList Implements IStepConfiguration.GetAllConstructionTools
		' need to sort the keys to return this in alphabetical order
		Dim keys As New ArrayList(mdictConstructionTools.Keys)
		' Categories are sorted, but ConstructionTools inside each category keep their stored
		' order.
		keys.Sort()
		Dim values As New ArrayList
		Dim i As Integer
		Dim pItemCategory As ConstructionToolCategoryConfig
		For i = 0 To keys.Count -1
			pItemCategory = DirectCast(mdictConstructionTools.Item(keys.Item(i).ToString), ConstructionToolCategoryConfig)
			values.AddRange(pItemCategory.ConstructionTools)
		Next
		Return values
	End Function

	''' <summary>
	''' Get the ConstructionTools for the given ConstructionTool Category
	''' </summary>
	''' <param name="sConstructionToolCategory">ConstructionTool Category</param>
       Public Function GetConstructionTools(ByVal sConstructionToolCategory As String) As IList Implements IStepConfiguration.GetConstructionTools
		If mdictConstructionTools.Contains(sConstructionToolCategory)
			Return DirectCast(mdictConstructionTools.Item(sConstructionToolCategory), ConstructionToolCategoryConfig).ConstructionTools
		Else
			' An unknown category gives an empty list, so callers can enumerate without a
			' Nothing check.
			Return new ArrayList
		End If
	End Function

	''' <summary>
	''' Clear all the content
	''' </summary>
	Public Sub ClearAllContent() Implements IStepConfiguration.ClearAllContent
		' Every item dictionary is reset, but mpStyleManager and its styles are left
		' untouched.
		ClearAllDataFrames()
		ClearAllEditTasks()
		ClearAllCommandItems()
		ClearAllGPItems()
		ClearAllSnapAgents()
		ClearAllSnapCmds()
		ClearAllConstructionTools()
	End Sub

	''' <summary>
	''' Clear all the dataframes
	''' </summary>
	Public Sub ClearAllDataFrames() Implements IStepConfiguration.ClearAllDataFrames
		If not mdictDataframe is nothing Then
			mdictDataframe.Clear()
			mdictDataframe = nothing
		End If
		' A fresh dictionary is always assigned, so the field is never left Nothing after this
		' call.
		mdictDataframe = new System.Collections.Specialized.HybridDictionary
	End Sub

	''' <summary>
	''' Clear all the edittasks
	''' </summary>
	Public Sub ClearAllEditTasks() Implements IStepConfiguration.ClearAllEditTasks
		If not mdictEditTasks is nothing Then
			mdictEditTasks.Clear()
			mdictEditTasks = nothing
		End If
		' A fresh dictionary is always assigned, so later adds and lookups never meet a
		' Nothing field.
		mdictEditTasks = new System.Collections.Specialized.HybridDictionary
	End Sub

	''' <summary>
	''' Clear all the SnapAgents
	''' </summary>
	Public Sub ClearAllSnapAgents() Implements IStepConfiguration.ClearAllSnapAgents
		If not mdictSnapAgents is nothing Then
			mdictSnapAgents.Clear()
			mdictSnapAgents = nothing
		End If
		' A fresh dictionary is always assigned, so later adds and lookups never meet a
		' Nothing field.
		mdictSnapAgents = new System.Collections.Specialized.HybridDictionary
	End Sub

	''' <summary>
	''' Clear all the SnapCmds
	''' </summary>
	Public Sub ClearAllSnapCmds() Implements IStepConfiguration.ClearAllSnapCmds
		If not mdictSnapCmds is nothing Then
			mdictSnapCmds.Clear()
			mdictSnapCmds = nothing
		End If
		' A fresh dictionary is always assigned, so later adds and lookups never meet a
		' Nothing field.
		mdictSnapCmds = new System.Collections.Specialized.HybridDictionary
	End Sub

	''' <summary>
	''' Clear all the CommandItem
	''' </summary>
	Public Sub ClearAllCommandItems() Implements IStepConfiguration.ClearAllCommandItems
		If not mdictCommandItems is nothing Then
			mdictCommandItems.Clear()
			mdictCommandItems = nothing
		End If
		' A fresh dictionary is always assigned, so later adds and lookups never meet a
		' Nothing field.
		mdictCommandItems = new System.Collections.Specialized.HybridDictionary
	End Sub

	''' <summary>
	''' Clear all the GPItem
	''' </summary>
	Public Sub ClearAllGPItems() Implements IStepConfiguration.ClearAllGPItems
		If not mdictGPItems is nothing Then
			mdictGPItems.Clear()
			mdictGPItems = nothing
		End If
		' A fresh dictionary is always assigned, so later adds and lookups never meet a
		' Nothing field.
		mdictGPItems = new System.Collections.Specialized.HybridDictionary
	End Sub

	''' <summary>
	''' Clear all the ConstructionTool
	''' </summary>
	Public Sub ClearAllConstructionTools() Implements IStepConfiguration.ClearAllConstructionTools
		If Not mdictConstructionTools Is Nothing Then
			mdictConstructionTools.Clear()
			mdictConstructionTools = Nothing
		End If
		' A fresh dictionary is always assigned, so later adds and lookups never meet a
		' Nothing field.
		mdictConstructionTools = New System.Collections.Specialized.HybridDictionary
	End Sub

	''' <summary>
	''' Get the list of StepInfo styles
	''' </summary>
	Public ReadOnly Property StepInfoStyles As IList  Implements IStepConfiguration.StepInfoStyles
		Get
			Return mpStyleManager.StepInfoStyles
		End Get
	End Property

	''' <summary>
	''' This object manages all StepContent information, such as edittask columns and layeritem columns.
	''' </summary>
	<Browsable (false)> _
	Public ReadOnly Property StyleManager As StyleManager Implements IStepConfiguration.StyleManager
		Get
			Return mpStyleManager
		End Get
	End Property

End Class
