Imports System.Collections.Generic
Imports System.Collections.Specialized
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Text
Imports System.Xml
Imports System.Windows.Forms
Imports TAC = Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports System.Runtime.Serialization
Imports System.ComponentModel.Design

''' <summary>Stores information about a workflow step;  may contain struct or xml</summary>
<Serializable(), DefaultProperty("Name"), LocalizedDescription("DescAttStepInfo")> Partial Public Class StepInfo
    Implements IStepInfoWorkflow, IComparable, ICloneable, IDeserializationCallback
    ''' <summary>arraylist of command items associated with this step</summary>
    Protected marrCmdItems As ArrayList
    ''' <summary>arraylist of layer items associated with this step</summary>
    Protected marrLayerInfo As ArrayList
    ''' <summary>arraylist of gp tool items associated with this step</summary>
    Protected marrGPItems As ArrayList

    ''' <summary>
    ''' Assigned a new Guid in every constructor and never copied, so it is unique to each
    ''' instance; CompareTo and the validation messages rely on it.
    ''' </summary>
    Protected mStepId As Guid
    ''' <summary>Name of this step (content of step name tag)</summary>
    Protected msName As String
    ''' <summary>Object to hold full description text, content of workflow step description</summary>
    Protected mDescription As DescriptionItem
    ''' <summary>Contains name of style for this workflow step</summary>
    Protected mpNodeStyle As StepInfoStyle
    ''' <summary>Contains information for target layer of this workflow step</summary>
    Protected mTargetLayer As TargetLayerItem
    Protected msDataFrame As String
    ''' <summary>
    ''' Label of the last change raised through OnPropertyChanged; LastEditLabel returns it only
    ''' while edit mode is on.
    ''' </summary>
    Protected msLastLabel As String
    ''' <summary>Edit task to use for this workflow step</summary>
    Protected msEditTask As String
    ''' <summary>Template item associated with this workflow step</summary>
    Protected mTemplateItem As StepTemplateInfo
    ''' <summary>collection of snapping enviroment agents</summary>
    Protected mSnapAgents As SnapAgentInfoCollection
    ''' <summary>collection of snapping enviroment commands (replaces agents)</summary>
    Protected mSnapCmds As SnapCommandItemCollection
    ''' <summary>
    ''' When true, the gated setters apply values even when their editor did not set
    ''' ControlInvoked.
    ''' </summary>
    Protected mbForceProperties As Boolean
    ''' <summary>Indicates what kind of tree node this step resides in; if parent, you should use the parent level style; if task, use parent style</summary>
    Protected mTreeNodeType As enumTreeNodeType

    ''' <summary>If true, we are populating the step from the currently selected node</summary>
    <NonSerialized()> Protected mbEditModeFlag As Boolean
    ''' <summary>If true, then we can edit this step (used to check for 'read only')</summary>
    <NonSerialized()> Protected mbCanEditStep As Boolean = True
    ''' <summary>
    ''' Not serialized; OnDeserialization also clears it, so a deserialized step has no tree
    ''' node until one is assigned.
    ''' </summary>
    <NonSerialized()> Protected Friend mpTreeNode As TreeNode = Nothing
    Protected mValidationItems As ValidationItemCollection
    ''' <summary>Collection of elements that do not apply to this step</summary>
    Protected mUnsupportedElements As StringCollection
    ''' <summary>
    ''' Selects which snapping collection Snapping, UpdateSnappingInfo and the other snapping
    ''' code use: agents when true, commands when false.
    ''' </summary>
    Protected mbClassicSnapping As Boolean = False
    ''' <summary>
    ''' Needed for those applications that supported edit templates but have upgraded to use Editor Tasks.  If existing workflow files conaining <edit_template>, setting this to to true (set in the Designer) will notify 
    ''' stepinfo that these are to be treated as unsupported.  If they don't have an edit template, mark as unsupported.
    ''' </summary>
    ''' <remarks></remarks>
    Protected mbUsingEditTemplates As Boolean = True
    ''' <summary>list of steps that have the same process/function associated with it; necessary to ensure that linked steps are renamed and re-described in the same way</summary>
    Protected mLinkedSteps As ArrayList
    ''' <summary>Indicates if a step has been evaluated; there are two kinds of evaluation status (1) step ordering and (2) processing the step</summary>
    Protected mStepEvaluation As enumStepEvaluation
    ''' <summary>Stores evaluation message</summary>
    Protected msEvalMsg As String
    ''' <summary>Status of step that is set when the workflow processes the step.  Possible values: Ready, Executed</summary>
    Protected mStepStatus As enumStepStatus
    ''' <summary>
    ''' Unchanged means the step leaves that setting as it is. Any other value counts as
    ''' configuration in HasArcGISProperties and CheckForUnsupportedElements.
    ''' </summary>
    <Serializable(), TypeConverter(GetType(LocalizedEnumConverter))> Public Enum enumChangeState
        Off = 0
        [On] = 1
        Unchanged = 2
    End Enum
    ''' <summary>
    ''' Set only by CopyStepInfo, from the source's tree node; InitState resets it to Unknown.
    ''' </summary>
    Protected Enum enumTreeNodeType
        Unknown = 0
        Root = 1
        Parent = 2
        Task = 3
    End Enum
    Public Enum enumStepEvaluation
        NotEvaluated = 0
        PROCEED = 1
        mInvalid = 2
        mMissingLayer = 3
    End Enum
    Public Enum enumStepStatus
        stepNone = 0
        [Executed] = 1
    End Enum
    <Category("Internal"), Browsable(False)> Public Property Status() As enumStepStatus
        Get
            Return mStepStatus
        End Get
        Set(ByVal value As enumStepStatus)
            mStepStatus = value
        End Set
    End Property
    <Category("Internal"), Browsable(False)> Public Property Evaluation() As enumStepEvaluation
        Get
            Return mStepEvaluation
        End Get
        Set(ByVal value As enumStepEvaluation)
            mStepEvaluation = value
        End Set
    End Property
    Public Property EvaluationMessage() As String
        Get
            Return msEvalMsg
        End Get
        Set(ByVal value As String)
            msEvalMsg = value
        End Set
    End Property
    Public Event StepInitialized(ByVal sender As Object, ByVal e As EventArgs)
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As StepPropertyEventArgs)
    Public Event BeforeEditingItem(ByVal sender As Object)

    Public Sub New()
        mStepId = Guid.NewGuid
        mbForceProperties = False
        ' Makes the new step editable before InitState runs.
        Me.ReadOnly = False
        InitState()
    End Sub
    Public Sub New(ByVal xmlWorkflowStepNode As XmlNode)
        mStepId = Guid.NewGuid
        mbForceProperties = False
        Me.ReadOnly = False
        ' PopulateFromWorkflowXmlNode calls InitState itself, so it is not called here.
        PopulateFromWorkflowXmlNode(xmlWorkflowStepNode)
    End Sub
    Public Sub New(ByVal sName As String)
        ' MyClass runs this class's parameterless constructor. Setting Name afterwards raises
        ' PropertyChanged.
        MyClass.New()
        Me.Name = sName
    End Sub
    Public Sub New(ByVal pStepCopy As StepInfo)
        mStepId = Guid.NewGuid
        mbForceProperties = False
        Me.ReadOnly = False
        ' CopyStepInfo leaves the new Id alone, so the copy is a distinct step.
        CopyStepInfo(pStepCopy)
    End Sub
    ''' <summary>
    ''' Puts the step back to its empty defaults. Old collections are emptied before they are
    ''' replaced, so any caller still holding one of them, for example through CommandItems,
    ''' sees it empty rather than stale.
    ''' </summary>
    Private Sub InitState()
        If Not marrCmdItems Is Nothing Then
            marrCmdItems.Clear()
            marrCmdItems = Nothing
        End If
        If Not marrLayerInfo Is Nothing Then
            marrLayerInfo.Clear()
            marrLayerInfo = Nothing
        End If
        If Not marrGPItems Is Nothing Then
            marrGPItems.Clear()
            marrGPItems = Nothing
        End If
        marrCmdItems = New ArrayList
        marrLayerInfo = New ArrayList
        marrGPItems = New ArrayList

        msName = ""
        mDescription = New DescriptionItem
        mpNodeStyle = Nothing
        msDataFrame = ""
        msEditTask = ""
        mTemplateItem = New StepTemplateInfo
        mTargetLayer = New TargetLayerItem

        ' A new or reset step starts in edit mode, so LastEditLabel is reported.
        mbEditModeFlag = True

        msLastLabel = ""
        If Not mSnapAgents Is Nothing Then
            mSnapAgents.Clear()
            mSnapAgents = Nothing
        End If
        mSnapAgents = New SnapAgentInfoCollection
        Dim pSnapAgentCategoryItem As SnapAgentCategoryConfig
        Dim pSnapAgentItem As SnapAgentInfo
        Dim sSnapAgent As String
        ' One SnapAgentInfo is built for every agent in every configured category. The
        ' collection therefore mirrors the StepConfiguration at this moment, and Validate
        ' later flags agents that are no longer configured.
        Dim pSnapAgentCategories As System.Collections.IList = StepConfiguration.Instance.GetAllSnapAgentCategories
        For Each pSnapAgentCategoryItem In pSnapAgentCategories
            For Each sSnapAgent In pSnapAgentCategoryItem.SnapAgents
                pSnapAgentItem = New SnapAgentInfo(sSnapAgent, pSnapAgentCategoryItem.Category)
                mSnapAgents.Add(pSnapAgentItem)
            Next
        Next
        If Not mSnapCmds Is Nothing Then
            mSnapCmds.Clear()
            mSnapCmds = Nothing
        End If
        mSnapCmds = New SnapCommandItemCollection
        Dim pCmd As SnapCommandItemConfig
        Dim pssCmd As SnapCommandItem
        Dim pSnapCmds As System.Collections.IList = StepConfiguration.Instance.GetAllSnapCmds
        For Each pCmd In pSnapCmds
            pssCmd = New SnapCommandItem(pCmd.msCaption, pCmd.msGuid, pCmd.msCategory)
            mSnapCmds.Add(pssCmd)
        Next
        ' Snapping edits come back through HandleSnappingChanged as PropertyChanged events.
        ' The handlers are attached here, and again in UpdateSnappingInfo when a collection is replaced.
        AddHandler mSnapAgents.BeforeSnapAgentInfoChanged, AddressOf HandleSnappingChanged
        AddHandler mSnapCmds.BeforeSnapAgentInfoChanged, AddressOf HandleSnappingChanged

        ' Raised before the fields below are reset. A handler sees mValidationItems,
        ' mUnsupportedElements and mLinkedSteps as Nothing on a new step, or as their old
        ' instances on a reset step.
        OnStepInitialized(EventArgs.Empty)
        mTreeNodeType = enumTreeNodeType.Unknown
        mStepStatus = enumStepStatus.stepNone
        mStepEvaluation = enumStepEvaluation.NotEvaluated
        msEvalMsg = ""
        If Not mValidationItems Is Nothing Then
            mValidationItems.Clear()
            mValidationItems = Nothing
        End If
        mValidationItems = New ValidationItemCollection
        If Not mUnsupportedElements Is Nothing Then
            mUnsupportedElements.Clear()
            mUnsupportedElements = Nothing
        End If
        mUnsupportedElements = New StringCollection
        If Not mLinkedSteps Is Nothing Then
            mLinkedSteps.Clear()
            mLinkedSteps = Nothing
        End If
        mLinkedSteps = New ArrayList
    End Sub
    ''' <summary>Reset state of step by clearing arcgis properties (at the designer level) and clear workflow properites (at the workflow level)</summary>
    ''' <remarks></remarks>
    Public Sub Clear()
        ' The event goes out before the reset, so handlers still read the old values from
        ' sender; the event value is a fresh empty step.
        OnPropertyChanged(New StepPropertyEventArgs(Me, "Clear", New StepInfo))
        InitState()
    End Sub
    ''' <summary>
    ''' Name, description and style are kept. Snapping entries are set to Unchanged rather than
    ''' removed, so both collections still match the configured agents and commands.
    ''' </summary>
    Public Sub ClearArcGISProperties()
        marrCmdItems.Clear()
        marrGPItems.Clear()
        marrLayerInfo.Clear()
        For i As Integer = 0 To mSnapAgents.Count - 1
            mSnapAgents.SnapAgent(i).Snap = enumChangeState.Unchanged
        Next
        For i As Integer = 0 To mSnapCmds.Count - 1
            mSnapCmds.SnapAgent(i).Snap = enumChangeState.Unchanged
        Next
        msDataFrame = ""
        msEditTask = ""
        ' The template item and the target layer are replaced with empty ones.
        mTemplateItem = Nothing
        mTemplateItem = New StepTemplateInfo
        mTargetLayer = Nothing
        mTargetLayer = New TargetLayerItem
    End Sub
    Protected Sub OnStepInitialized(ByVal e As EventArgs)
        RaiseEvent StepInitialized(Me, e)
    End Sub
    ''' <summary>
    ''' The label is stored before the event is raised, so handlers that read LastEditLabel
    ''' already see this change.
    ''' </summary>
    Protected Sub OnPropertyChanged(ByVal e As StepPropertyEventArgs)
        Me.msLastLabel = e.PropertyChanged
        RaiseEvent PropertyChanged(Me, e)
    End Sub
    Protected Sub OnBeforeEditingItem()
        RaiseEvent BeforeEditingItem(Me)
    End Sub
    ''' <summary>
    ''' Needed for those applications that supported edit templates but have upgraded to use Editor Tasks.  If existing workflow files conaining <edit_template>, setting this to to true (set in the Designer) will notify 
    ''' stepinfo that these are to be treated as unsupported.  If they don't have an edit template, mark as unsupported.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <LocalizedCategory("Edit"), Browsable(False), [ReadOnly](True), LocalizedDescription("DescAttUsingClassicSnapping")> Public Property UsingEditTemplates() As Boolean
        Get
            Return mbUsingEditTemplates
        End Get
        Set(ByVal value As Boolean)
            mbUsingEditTemplates = value
        End Set
    End Property
    <LocalizedCategory("Edit"), Browsable(False), [ReadOnly](True), LocalizedDescription("DescAttUsingClassicSnapping")> Public Property UsingClassicSnapping() As Boolean
        Get
            Return mbClassicSnapping
        End Get
        Set(ByVal value As Boolean)
            mbClassicSnapping = value
        End Set
    End Property
    ''' <summary>Name of this step (content of step name tag)</summary>
    <LocalizedCategory("Application"), Browsable(True), [ReadOnly](False), LocalizedDisplayName("StepInfoName"), DefaultValue(""), AlwaysVisibleAttribute, TemplateEditingAttribute, TaskEditingAttribute, LocalizedDescription("DescAttName")> Public Property Name() As String
        Get
            Return msName
        End Get
        Set(ByVal Value As String)
            ' The event is raised before the assignment, so handlers still read the old name.
            ' The other setters follow the same order.
            OnPropertyChanged(New StepPropertyEventArgs(Me, "Name", Value))
            msName = Value
        End Set
    End Property
    ''' <summary>Description of this step</summary>
    <LocalizedCategory("Application"), Browsable(True), [ReadOnly](False), LocalizedDisplayName("StepInfoDesc"), DefaultValue(""), AlwaysVisibleAttribute, TemplateEditingAttribute, TaskEditingAttribute, LocalizedDescription("DescAttDesc")> Public Property Description() As DescriptionItem
        Get
            Return mDescription
        End Get
        Set(ByVal Value As DescriptionItem)
            If Not Value Is Nothing Then
                'special controls for the description property (the property browser treats these as Expandable Objects)
                'we also need a special control to set to true to denote that we are really passing a description item and not DescriptionText
                If DescriptionEditor.ControlInvoked Then
                    OnPropertyChanged(New StepPropertyEventArgs(Me, "Description", Value))
                    mDescription.CopyStepInfo(Value)
                Else
                    mDescription.CopyDescriptionText(Value)
                End If
            End If
            DescriptionEditor.ControlInvoked = False
        End Set
    End Property
    ''' <summary>Unique ID for this step; useful to identify the description field in validation messages</summary>
    <LocalizedCategory("Application"), Browsable(False), TypeConverter(GetType(System.ComponentModel.GuidConverter)), [ReadOnly](True), LocalizedDisplayName("StepInfoId"), LocalizedDescription("DescAttId")> Public ReadOnly Property Id() As Guid
        Get
            Return mStepId
        End Get
    End Property
    <LocalizedCategory("Appearance"), Browsable(True), [ReadOnly](False), LocalizedDisplayName("StepInfoNodeStyle"), AlwaysVisibleAttribute, TemplateEditingAttribute, TaskEditingAttribute, LocalizedDescription("DescAttNodeStyle")> Public Property Style() As StepNodeStyleInfo
        Get
            ' A new wrapper is returned on each read. Changes made to it take effect only when
            ' it is assigned back.
            Return New StepNodeStyleInfo(mpNodeStyle)
        End Get
        Set(ByVal Value As StepNodeStyleInfo)
            If Not Value Is Nothing Then
                OnPropertyChanged(New StepPropertyEventArgs(Me, "Node Style", Value))
                mpNodeStyle = Value.Style
            End If
        End Set
    End Property
    <LocalizedCategory("Appearance"), Browsable(False), [ReadOnly](False), LocalizedDisplayName("StepInfoNodeStyle"), LocalizedDescription("DescAttNodeStyle")> Public Property NodeStyle() As StepInfoStyle
        Get
            Return mpNodeStyle
        End Get
        Set(ByVal Value As StepInfoStyle)
            If Not Value Is Nothing Then
                OnPropertyChanged(New StepPropertyEventArgs(Me, "Node Style", Value))
                ' Stores the instance itself, so later changes to that style object show up in
                ' this step.
                mpNodeStyle = Value
            End If
        End Set
    End Property
    <LocalizedCategory("ArcMap"), Browsable(True), [ReadOnly](False), TemplateEditingAttribute, TaskEditingAttribute, LocalizedDisplayName("StepInfoDataframe"), TypeConverter(GetType(DataFrameItemConverter)), DefaultValue("Layers"), LocalizedDescription("DescAttDataFrame")> Public Property DataFrame() As String
        Get
            Return msDataFrame
        End Get
        Set(ByVal Value As String)
            If Not Value Is Nothing Then
                OnPropertyChanged(New StepPropertyEventArgs(Me, "Dataframe", Value))
                ' The name is stored trimmed and also pushed to the target layer so that the
                ' target layer follows the step's data frame.
                msDataFrame = Value.ToString.Trim
                If Not mTargetLayer Is Nothing Then
                    mTargetLayer.DataFrameName = Value
                End If
            End If
        End Set
    End Property
    <LocalizedCategory("ArcMap"), Browsable(True), [ReadOnly](False), TaskEditingAttribute, LocalizedDisplayName("StepInfoEditTask"), Editor(GetType(EditTaskEditor), GetType(UITypeEditor)), LocalizedDescription("DescAttEditTask")> Public Property EditTask() As String
        Get
            Return msEditTask
        End Get
        Set(ByVal Value As String)
            If Not Value Is Nothing Then
                ' The assignment is ignored unless the editor set ControlInvoked or
                ' ForceProperties is on. The flag is cleared afterwards, so each edit needs a
                ' new editor call. TargetLayer, TemplateItem, Commands, Geoprocessing and
                ' Snapping work the same way.
                If EditTaskEditor.ControlInvoked Or mbForceProperties = True Then
                    OnPropertyChanged(New StepPropertyEventArgs(Me, "Edit Task", Value))
                    msEditTask = Value
                End If
            End If
            EditTaskEditor.ControlInvoked = False
        End Set
    End Property
    <LocalizedCategory("ArcMap"), Browsable(True), [ReadOnly](False), TaskEditingAttribute, LocalizedDisplayName("StepInfoTargetLayer"), RefreshProperties(RefreshProperties.All), LocalizedDescription("DescAttTargetLayer")> Public Property TargetLayer() As TargetLayerItem
        Get
            Return mTargetLayer
        End Get
        Set(ByVal Value As TargetLayerItem)
            If Not Value Is Nothing Then
                If TargetLayerEditor.ControlInvoked Or mbForceProperties = True Then
                    OnPropertyChanged(New StepPropertyEventArgs(Me, "Target Layer", Value))
                    ' The value is copied into the existing target layer instance. An empty
                    ' data frame name then falls back to the step's data frame.
                    mTargetLayer.CopyStepInfo(Value)
                    If Not (Me.DataFrame Is Nothing) Then
                        If mTargetLayer.DataFrameName.Length = 0 Then
                            mTargetLayer.DataFrameName = Me.DataFrame
                        End If
                    End If
                End If
            End If
            TargetLayerEditor.ControlInvoked = False
        End Set
    End Property
    <LocalizedCategory("ArcMap"), Browsable(True), [ReadOnly](False), TemplateEditingAttribute, LocalizedDisplayName("StepInfoTemplate"), Editor(GetType(TemplateItemEditor), GetType(UITypeEditor)), LocalizedDescription("DescAttTemplate")> Public Property TemplateItem() As StepTemplateInfo
        Get
            Return mTemplateItem
        End Get
        Set(ByVal Value As StepTemplateInfo)
            If Not Value Is Nothing Then
                If TemplateItemEditor.ControlInvoked Or mbForceProperties = True Then
                    OnPropertyChanged(New StepPropertyEventArgs(Me, "Template Item", Value))
                    mTemplateItem.CopyStepInfo(Value)
                End If
            End If
            TemplateItemEditor.ControlInvoked = False
        End Set
    End Property
    <LocalizedCategory("ArcMap"), Browsable(True), [ReadOnly](False), TaskEditingAttribute, TemplateEditingAttribute, LocalizedDisplayName("StepInfoCommands"), RefreshProperties(RefreshProperties.All), LocalizedDescription("DescAttCommands")> Public Property Commands() As StepCmdInfo
        Get
            'need to let Step Creator know that an item is about to be edited (so that current edit session can be revalidated)
            OnBeforeEditingItem()
            ' Every read raises BeforeEditingItem, including reads made by the property grid.
            Return New StepCmdInfo(marrCmdItems)
        End Get
        Set(ByVal Value As StepCmdInfo)
            If Not Value Is Nothing Then
                If CmdItemEditor.ControlInvoked Or mbForceProperties = True Then
                    OnPropertyChanged(New StepPropertyEventArgs(Me, "Commands", Value))
                    UpdateCommandInfo(Value.GetItemInfo)
                End If
            End If
            CmdItemEditor.ControlInvoked = False
        End Set
    End Property
    <Category("Internal"), Browsable(False), LocalizedDescription("DescAttCommandItems")> Public ReadOnly Property CommandItems() As IList
        Get
            Return marrCmdItems
        End Get
    End Property
    <LocalizedCategory("ArcMap"), Browsable(True), [ReadOnly](False), TemplateEditingAttribute, TaskEditingAttribute, LocalizedDisplayName("StepInfoLayers"), RefreshProperties(RefreshProperties.All), LocalizedDescription("DescAttLayers")> Public Property Layers() As StepLayerInfo
        Get
            'need to let Step Creator know that an item is about to be edited (so that current edit session can be revalidated)
            OnBeforeEditingItem()
            Return New StepLayerInfo(Me.msDataFrame, Me.marrLayerInfo)
        End Get
        Set(ByVal Value As StepLayerInfo)
            If Not Value Is Nothing Then
                ' Unlike the other collection setters, this one is not gated by an editor flag
                ' or ForceProperties. It also sets msDataFrame directly, without the trim and
                ' the target layer update that DataFrame performs.
                OnPropertyChanged(New StepPropertyEventArgs(Me, "Layers", Value))
                msDataFrame = Value.DataFrameName
                UpdateLayerInfo(Value.GetItemInfo)
            End If
        End Set
    End Property
    <Category("Internal"), Browsable(False), LocalizedDescription("DescAttLayerInfo")> Public ReadOnly Property LayerInfo() As IList
        Get
            Return marrLayerInfo
        End Get
    End Property
    <LocalizedCategory("ArcMap"), Browsable(True), [ReadOnly](False), TemplateEditingAttribute, TaskEditingAttribute, LocalizedDisplayName("StepInfoGP"), RefreshProperties(RefreshProperties.All), LocalizedDescription("DescAttGP")> Public Property Geoprocessing() As StepGPInfo
        Get
            ' Unlike Commands, Layers and Snapping, reading this property does not raise
            ' BeforeEditingItem.
            Return New StepGPInfo(marrGPItems)
        End Get
        Set(ByVal Value As StepGPInfo)
            If Not Value Is Nothing Then
                If GPItemEditor.ControlInvoked Or mbForceProperties = True Then
                    OnPropertyChanged(New StepPropertyEventArgs(Me, "Geoprocessing", Value))
                    UpdateGPInfo(Value.GetItemInfo)
                End If
            End If
            GPItemEditor.ControlInvoked = False
        End Set
    End Property
    <Category("Internal"), Browsable(False), LocalizedDescription("DescAttGPItems")> Public ReadOnly Property GPItems() As IList
        Get
            Return marrGPItems
        End Get
    End Property
    <LocalizedCategory("ArcMap"), Browsable(True), [ReadOnly](False), TemplateEditingAttribute, TaskEditingAttribute, LocalizedDisplayName("StepInfoSnapping"), RefreshProperties(RefreshProperties.All), LocalizedDescription("DescAttSnapping")> Public Property Snapping() As StepSnappingInfo
        Get
            'need to let Step Creator know that an item is about to be edited (so that current edit session can be revalidated)
            OnBeforeEditingItem()
            ' The mode decides which collection the grid edits; the other one is not shown.
            If mbClassicSnapping Then
                Return New StepSnappingInfo(mSnapAgents)
            Else
                Return New StepSnappingInfo(mSnapCmds)
            End If
        End Get
        Set(ByVal Value As StepSnappingInfo)
            If Not Value Is Nothing Then
                If SnappingItemEditor.ControlInvoked Or mbForceProperties = True Then
                    OnPropertyChanged(New StepPropertyEventArgs(Me, "Snapping", Value))
                    UpdateSnappingInfo(Value.GetItemInfo)
                End If
            End If
            SnappingItemEditor.ControlInvoked = False
        End Set
    End Property
    <LocalizedCategory("Internal"), Browsable(False), LocalizedDescription("DescAttSnapAgents")> Public ReadOnly Property SnapAgents() As SnapAgentInfoCollection
        Get
            Return mSnapAgents
        End Get
    End Property
    <LocalizedCategory("Internal"), Browsable(False), LocalizedDescription("DescAttSnapAgents")> Public ReadOnly Property SnapCommands() As SnapCommandItemCollection
        Get
            Return mSnapCmds
        End Get
    End Property
    ''' <summary>Informs developers that it is safe to send status messages to the Step Manager</summary>
    <Category("Internal"), Browsable(False), [ReadOnly](False), LocalizedDescription("DescAttTreeNode")> Public Property TreeNode() As TreeNode
        Get
            Return mpTreeNode
        End Get
        Set(ByVal Value As TreeNode)
            mpTreeNode = Value
        End Set
    End Property
    'Internal used to store status and error messages

    ''' <summary>Used to store error/validation messages</summary>
    <Category("Internal"), Browsable(False), LocalizedDescription("DescAttValidationErrs")> Public ReadOnly Property ValidationItems() As ValidationItemCollection
        Get
            Return mValidationItems
        End Get
    End Property
    ''' <summary>Used to contain references to unsupported elements; needed to give users (or developers) a chance to view what elements are not supported and how to fix the workflow</summary>
    <Category("Internal"), Browsable(False), LocalizedDescription("DescAttUnsupportedElements")> Public ReadOnly Property UnsupportedElements() As StringCollection
        Get
            Return mUnsupportedElements
        End Get
    End Property
    ''' <summary> collection of linked steps (steps that can perform the same process/function)</summary>
    <Category("Internal"), Browsable(False), LocalizedDescription("DescAttLinkedSteps")> Public ReadOnly Property LinkedSteps() As ArrayList
        Get
            Return mLinkedSteps
        End Get
    End Property
    <LocalizedCategory("Edit"), Browsable(False), [ReadOnly](True), LocalizedDescription("DescAttEditMode")> Public Property EditModeFlag() As Boolean
        Get
            Return mbEditModeFlag
        End Get
        Set(ByVal Value As Boolean)
            mbEditModeFlag = Value
        End Set
    End Property
    <LocalizedCategory("Edit"), Browsable(False), [ReadOnly](True), LocalizedDescription("DescAttEditLabel")> Public ReadOnly Property LastEditLabel() As String
        Get
            Dim label As String = ""
            ' Returns "" outside edit mode, whatever the last change was.
            If mbEditModeFlag Then
                label = msLastLabel
            End If
            Return label
        End Get
    End Property
    <LocalizedCategory("Edit"), Browsable(False), [ReadOnly](True), LocalizedDescription("DescAttForceProperties")> Public Property ForceProperties() As Boolean
        Get
            Return Me.mbForceProperties
        End Get
        Set(ByVal Value As Boolean)
            Me.mbForceProperties = Value
        End Set
    End Property
    ''' <summary>used to check if read only</summary>
    ''' <value></value>
    ''' <returns>Boolean</returns>
    ''' <remarks>canedit is true if read/write permissions and if step can be edited
    ''' This property exists in order to deal with serialization issues in the Step Manager;
    ''' </remarks>
    <LocalizedCategory("Edit"), Browsable(False), [ReadOnly](True), LocalizedDescription("DescAttReadOnly")> Public Property [ReadOnly]() As Boolean
        Get
            ' Inverse of mbCanEditStep. Deserialized steps become read-only through
            ' OnDeserialization.
            Return Not mbCanEditStep
        End Get
        Set(ByVal Value As Boolean)
            mbCanEditStep = Not Value
        End Set
    End Property
    ''' <summary>properties are toggled to read only or read/write depending on the value of mbCanEdit</summary>
    ''' <remarks></remarks>
    Public Sub UpdatePropertyGridAttributes()
        Dim pProperties As PropertyDescriptorCollection = TypeDescriptor.GetProperties(Me.GetType)
        Dim pPropDesc As PropertyDescriptor
        For Each pPropDesc In pProperties
            'test if browsable = true for a property is defined in the class;  if the property is defined 
            'in the base class, the attribute bagin the base class is not checked
            If pPropDesc.Attributes.Contains(New BrowsableAttribute(True)) Then
                Dim pReadOnlyAtt As ReadOnlyAttribute = CType(pPropDesc.Attributes(GetType(ReadOnlyAttribute)), ReadOnlyAttribute)

                Dim pAttType As Type = pReadOnlyAtt.GetType()
                ' ReadOnlyAttribute has no public setter, so its private "isReadOnly" field is
                ' written through reflection. The change goes into the attribute instances
                ' that TypeDescriptor keeps for the StepInfo type, so it affects every
                ' StepInfo shown afterwards until this method runs again.
                Dim field1 As System.Reflection.FieldInfo = pAttType.GetField("isReadOnly", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
                ' Mono keeps the value in the compiler's backing field of IsReadOnly.
                If field1 Is Nothing Then field1 = pAttType.GetField("<IsReadOnly>k__BackingField", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
                field1.SetValue(pReadOnlyAtt, Not mbCanEditStep)

                Dim pEditorAtt As EditorAttribute = CType(pPropDesc.Attributes(GetType(EditorAttribute)), EditorAttribute)
                If Not pEditorAtt Is Nothing Then
                    Dim field2 As System.Reflection.FieldInfo = pEditorAtt.GetType.GetField("typeName", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
                    If field2 Is Nothing Then field2 = pEditorAtt.GetType.GetField("<EditorTypeName>k__BackingField", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
                    ' Records the editor type name under the property name, so an editor
                    ' swapped out below can be put back later.
                    StepInfoEditorAttributes.Instance.AddEditorAttribute(pPropDesc.Name, field2.GetValue(pEditorAtt).ToString)
                    If Not mbCanEditStep Then
                        ' A read-only step gets the base editor type instead of its custom
                        ' editor, so no editing dialog can be opened.
                        field2.SetValue(pEditorAtt, pEditorAtt.EditorBaseTypeName)
                    Else
                        ' Restores the recorded editor. If the lookup throws, the exception is
                        ' caught and the editor is left as it is.
                        Try
                            Dim sEditor As String = StepInfoEditorAttributes.Instance.mList(pPropDesc.Name).ToString
                            field2.SetValue(pEditorAtt, sEditor)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If
        Next
        'Refresh Properties of all Properties Dynamically then refreshes the PropertyGrid
        TypeDescriptor.Refresh(Me.GetType())
    End Sub

#Region "Internal Update Methods"
    ''' <summary>Empties the layerinfo collection and then sets the layerinfo collection to the parameter (if the parameter is not nothing</summary>
    ''' <param name="arrLayerInfo"></param>
    ''' <remarks>Layerinfo collection should be replaced (rather than update as needed) because all layers in the workflow should subject to the workflow as soon as one change is made</remarks>
    Friend Sub UpdateLayerInfo(ByVal arrLayerInfo As IList)
        If Not arrLayerInfo Is Nothing Then
            If Not marrLayerInfo Is Nothing Then
                marrLayerInfo.Clear()
                marrLayerInfo = Nothing
            End If
            marrLayerInfo = New ArrayList(arrLayerInfo)
        End If
    End Sub
    Friend Sub UpdateCommandInfo(ByVal arrCmdInfo As IList)
        If Not arrCmdInfo Is Nothing Then
            If Not marrCmdItems Is Nothing Then
                marrCmdItems.Clear()
                marrCmdItems = Nothing
            End If
            marrCmdItems = New ArrayList(arrCmdInfo)
        End If
    End Sub
    Friend Sub UpdateGPInfo(ByVal arrGPInfo As IList)
        If Not arrGPInfo Is Nothing Then
            If Not marrGPItems Is Nothing Then
                marrGPItems.Clear()
                marrGPItems = Nothing
            End If
            marrGPItems = New ArrayList(arrGPInfo)
        End If
    End Sub
    ''' <summary>Snapagents can only be populated by users.  This method only updates snapagent
    ''' snapagents  based on if 10.0 or previous version</summary>
    ''' <remarks></remarks>
    Friend Sub UpdateSnappingInfo(ByVal arrSnappingInfo As IList)
        ' The list must be the collection type of the current mode: SnapAgentInfoCollection
        ' when classic snapping is on, otherwise SnapCommandItemCollection. Any other type
        ' makes the CType fail. Only the edited environment keeps states other than Unchanged;
        ' the other one is reset.
        If Not arrSnappingInfo Is Nothing Then
            If mbClassicSnapping Then
                mSnapAgents.Clear()
                mSnapAgents = Nothing
                ' The list is copied after the old collection has been cleared, so the
                ' argument must not be that same collection.
                mSnapAgents = New SnapAgentInfoCollection(CType(arrSnappingInfo, SnapAgentInfoCollection))
                AddHandler mSnapAgents.BeforeSnapAgentInfoChanged, AddressOf HandleSnappingChanged
                'since we upgraded the snapping to 10.0, we know that we are getting a new snapping environment from 10.0 and we should set it to unchanged
                mSnapCmds.SetAllSnapping(enumChangeState.Unchanged)
            Else
                mSnapCmds.Clear()
                mSnapCmds = Nothing
                mSnapCmds = New SnapCommandItemCollection(CType(arrSnappingInfo, SnapCommandItemCollection))
                AddHandler mSnapCmds.BeforeSnapAgentInfoChanged, AddressOf HandleSnappingChanged
                'since we upgraded the snapping to 10.0 (version 1.2 or later);  reset snapping enviornment for 9.3 (just in case the workflow is opened in 9.3);  
                'this is necessary since the snapping environment is separately set for 9.3 and 10.0
                mSnapAgents.SetAllSnapping(enumChangeState.Unchanged)
                'we need to set snapping to unchanged for layerinfo;  we say set this because the snapping environemtn was set for all 
                'renders;  this is equivalent to copying the properties of the snapping environemtn to every layer
                For Each linfo As LayerInfo In marrLayerInfo
                    ' Non-classic snapping replaces per-layer snapping, so every layer's
                    ' vertex, edge and end states go back to Unchanged. Otherwise
                    ' CheckForUnsupportedElements would report them.
                    linfo.AllSnapping = enumChangeState.Unchanged
                Next
            End If
        End If
    End Sub
    ''' <summary>Step info throws an event and form displays a warning message</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Friend Sub HandleSnappingChanged(ByVal sender As Object, ByVal e As SnapAgentInfoEventArgs)
        OnPropertyChanged(New StepPropertyEventArgs(Me, e.SnapAgentChanged, e.SnapAgentInfo))
    End Sub
    ''' <summary>Copies values from the step info parameter to this instance of step info</summary>
    ''' <param name="pStepInfoSource"></param>
    ''' <remarks></remarks>
    Public Sub CopyStepInfo(ByVal pStepInfoSource As IStepInfoWorkflow) Implements IStepInfoWorkflow.CopyStepInfo
        ' InitState runs first, so anything the source does not carry comes back as a default.
        ' The source must be a StepInfo, or the CType fails. The Id, linked steps, status and
        ' evaluation are never copied, so a copy keeps its own new Id.
        InitState()
        Dim pStepInfo As StepInfo = CType(pStepInfoSource, StepInfo)
        'need to check for nothing (description item is null by default if user didn't supply a description;
        'default behavior is for a new DescriptionItem object only if it is serialized and deserialized
        msName = pStepInfo.Name
        mDescription = pStepInfo.Description.Clone
        msDataFrame = pStepInfo.DataFrame
        msEditTask = pStepInfo.EditTask
        mTemplateItem = pStepInfo.TemplateItem.Clone
        mTargetLayer = pStepInfo.TargetLayer.Clone
        If Not pStepInfo.NodeStyle Is Nothing Then mpNodeStyle = pStepInfo.NodeStyle.Clone
        For Each item As ArcCommandItemConfig In pStepInfo.marrCmdItems
            marrCmdItems.Add(item.Clone)
        Next
        For Each item As LayerInfo In pStepInfo.marrLayerInfo
            marrLayerInfo.Add(item.Clone)
        Next
        For Each item As GPItemConfig In pStepInfo.marrGPItems
            marrGPItems.Add(item.Clone)
        Next
        ' Snapping states are copied into the collections InitState just built, rather than
        ' replacing them, so the change handlers attached there stay attached.
        mSnapAgents.CopyStepInfo(pStepInfo.SnapAgents)
        mSnapCmds.CopyStepInfo(pStepInfo.SnapCommands)
        mbEditModeFlag = True
        mbCanEditStep = pStepInfo.mbCanEditStep
        ' The tree node itself is not copied; only its position is kept. No parent gives Root,
        ' no children gives Task, anything else gives Parent. With no tree node the type stays
        ' Unknown.
        If Not pStepInfo.TreeNode Is Nothing Then
            If pStepInfo.TreeNode.Parent Is Nothing Then
                mTreeNodeType = enumTreeNodeType.Root
            ElseIf pStepInfo.TreeNode.FirstNode Is Nothing Then
                mTreeNodeType = enumTreeNodeType.Task
            Else
                mTreeNodeType = enumTreeNodeType.Parent
            End If
        End If
        'resetting validation items at the end as these are set in before setting individual properties
        For Each item As ValidationItem In pStepInfo.ValidationItems
            mValidationItems.Add(item)
        Next
        For Each sValue As String In pStepInfo.UnsupportedElements
            mUnsupportedElements.Add(sValue)
        Next
    End Sub
    ''' <summary>Method that accepts a workflow xml node and populates the properties of 
    ''' a StepInfo instance</summary>
    ''' <param name="pNode"></param>
    ''' <remarks></remarks>
    Public Sub PopulateFromWorkflowXmlNode(ByVal pNode As System.Xml.XmlNode) Implements IStepInfoWorkflow.PopulateFromWorkflowXmlNode
        ' InitState runs first, so every element missing from the XML falls back to its
        ' default. Nested task_step children are skipped and unknown elements are ignored. A
        ' repeated name, dataframe or edit_task element replaces the earlier value; layer,
        ' arcmapcmditem and arcmapgpitem elements add to their lists.
        InitState()
        Dim pChildNode As XmlNode
        Dim sChildNodeName As String
        Dim bGetSnapping As Boolean = False
        Dim bGetSnapCmds As Boolean = False
        Dim xdescriptionRTFNode As XmlNode = Nothing
        Dim xDescriptionNode As XmlNode = Nothing
        For Each pChildNode In pNode.SelectNodes("*[name() != 'task_step']")
            sChildNodeName = pChildNode.Name
            Select Case sChildNodeName
                Case "name" ' ReadWriteStepInfoStyle.sNameTagName
                    Me.msName = pChildNode.InnerText
                Case "description" 'ReadWriteStepInfoStyle.sDescriptionPlainTagName
                    xDescriptionNode = pChildNode
                Case "descriptionRTF" 'ReadWriteStepInfoStyle.sDescriptionRtfTagName
                    xdescriptionRTFNode = pChildNode
                Case "dataframe" 'ReadWriteStepInfoStyle.sDataFrameTagName
                    Me.msDataFrame = pChildNode.InnerText
                Case "edit_task" 'ReadWriteStepInfoStyle.sEditTaskTagName
                    Me.msEditTask = pChildNode.InnerText
                Case "edit_template"
                    Me.mTemplateItem.PopulateFromWorkflowXmlNode(pChildNode)
                Case "targetlayer"
                    Me.mTargetLayer.PopulateFromWorkflowXmlNode(pChildNode)
                Case "style" 'ReadWriteStepInfoStyle.sStyleTagName
                    Dim sStyleName As String = pChildNode.InnerText
                    Dim thisStyle As StepInfoStyle
                    ' A style name not yet known is created and added to the shared
                    ' StyleManager. Later steps with the same name then get the same
                    ' StepInfoStyle instance.
                    thisStyle = StepConfiguration.Instance.StyleManager.FindStyle(sStyleName) 'designer is caching workflow style names
                    If thisStyle Is Nothing Then
                        thisStyle = ReadWriteStepInfoStyle.MakeStyle(sStyleName, True)
                        StepConfiguration.Instance.StyleManager.Add(thisStyle)
                    End If
                    mpNodeStyle = thisStyle
                Case "layer" 'ReadWriteStepInfoStyle.sLayerInfoTagName
                    Dim pLayerInfo As LayerInfo = New LayerInfo(pChildNode)
                    marrLayerInfo.Add(pLayerInfo)
                Case "snapping" 'ReadWriteStepInfoStyle.sSnapEnv
                    ' Only a flag is set here. The snapping collections read their entries
                    ' from the whole step node after the loop, however many snapping elements
                    ' there are.
                    bGetSnapping = True
                Case "snap_cmd"
                    bGetSnapCmds = True
                Case "arcmapcmditem" 'ReadWriteStepInfoStyle.sArcMapCmdItemTagName
                    Dim pArcCmdItem As ArcCommandItemConfig = New ArcCommandItemConfig(pChildNode.InnerText.Trim)
                    'check if arcmapcmditem tag has a params attbute
                    If pChildNode.Attributes.Count > 0 Then
                        Try
                            'if so, set the params property of the arcmapcmdtiem object to the value in the params attribute
                            pArcCmdItem.msParams = pChildNode.Attributes("params").Value.Trim
                            'in the case when there is an attribute name but no value set the paramsp roperty of the arcMapCmdItem object to an empty string
                            If pArcCmdItem.msParams Is Nothing Then pArcCmdItem.msParams = String.Empty
                        Catch ex As Exception
                            'nothing to catch here,  if the params attribute does not exist, there is no need to set a params value
                        End Try
                    End If

                    If pArcCmdItem.msProgId.Length > 0 Then
                        marrCmdItems.Add(pArcCmdItem)
                    End If
                Case "arcmapgpitem" 'ReadWriteStepInfoStyle.sArcMapGPItemTagName use the following code for arcmap; msToolName is supposed to be the command guid
                    Dim pGPItem As GPItemConfig = New GPItemConfig(pChildNode.InnerText.Trim)
                    marrGPItems.Add(pGPItem)
            End Select
        Next
        'setting description item to RTF;  RTF takes precedence over text description
        If Not xdescriptionRTFNode Is Nothing Then
            Me.mDescription.PopulateFromWorkflowXmlNode(xdescriptionRTFNode)
        ElseIf Not xDescriptionNode Is Nothing Then
            Me.mDescription.PopulateFromWorkflowXmlNode(xDescriptionNode)
        End If
        xdescriptionRTFNode = Nothing
        xDescriptionNode = Nothing
        'snapping environment
        If bGetSnapping Then
            Me.mSnapAgents.PopulateFromWorkflowXmlNode(pNode)
        End If
        If bGetSnapCmds Then
            Me.mSnapCmds.PopulateFromWorkflowXmlNode(pNode)
        End If
        'populate target layer from dataframe; this code is needed for each process since targetlayer is only initialized in the workflow
        If msDataFrame.Length > 0 Then
            mTargetLayer.DataFrameName = msDataFrame
        End If
    End Sub
    ''' <summary>
    ''' Element order: name, description, style, dataframe, then the editing elements, commands,
    ''' layers, GP tools, snap agents and snap commands. bUsingEditTemplates selects which
    ''' editing elements are written; with it set, edit_task and targetlayer are not written,
    ''' otherwise edit_template is not written.
    ''' </summary>
    Public Sub WriteToWorkflowXMLString(ByVal sBuf As StringBuilder, ByVal bUsingEditTemplates As Boolean, ByVal sIndent As String) Implements IStepInfoWorkflow.WriteToWorkflowXMLString
        sBuf.Append(sIndent & "<name><![CDATA[" & msName & "]]></name>" & vbCrLf)
        mDescription.WriteToWorkflowXMLString(sBuf, sIndent)
        If Not mpNodeStyle Is Nothing Then
            ' Tree style names are not written, so reading the output back leaves mpNodeStyle
            ' as Nothing for those steps.
            If Not StyleManager.IsTATreeStyleName(mpNodeStyle.Name) Then
                sBuf.Append(sIndent & "<style><![CDATA[" & mpNodeStyle.Name & "]]></style>" & vbCrLf)
            End If
        End If
        If msDataFrame.Length > 0 Then sBuf.Append(sIndent & "<dataframe><![CDATA[" & msDataFrame & "]]></dataframe>" & vbCrLf)
        If bUsingEditTemplates Then
            mTemplateItem.WriteToWorkflowXMLString(sBuf, sIndent)
        Else
            If msEditTask.Length > 0 Then sBuf.Append(sIndent & "<edit_task><![CDATA[" & msEditTask & "]]></edit_task>" & vbCrLf)
            mTargetLayer.WriteToWorkflowXMLString(sBuf, sIndent)
        End If
        For Each item As ArcCommandItemConfig In marrCmdItems
            item.WriteToXMLString(sBuf, sIndent, True)
        Next
        For Each item As LayerInfo In marrLayerInfo
            item.WriteToWorkflowXMLString(sBuf, sIndent)
        Next
        For Each item As GPItemConfig In marrGPItems
            item.WriteToXMLString(sBuf, sIndent, True)
        Next
        'writing layer snapping environment
        mSnapAgents.WriteToWorkflowXMLString(sBuf, sIndent)
        'writing  step snapping environment
        mSnapCmds.WriteToWorkflowXMLString(sBuf, sIndent)
    End Sub
    Public Sub AddLinkedStep(ByVal ipStepInfo As StepInfo)
        mLinkedSteps.Add(ipStepInfo)
    End Sub
    Public Sub ResetValidationItems()
        mValidationItems.Clear()
    End Sub
    ''' <summary>
    ''' Returns a boolean indicating if this step has a workflow step configuration or not.  It is assumed that a step has a configuration if there is a snapping environment
    ''' configuration or if any other property has been specified 
    ''' 
    ''' Note: at 10.0, snapping includes both snap layer info and snapping enviornment info
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function HasArcGISProperties() As Boolean
        ' Any command, layer or GP tool counts. Snapping counts only when a state is not
        ' Unchanged.
        If marrCmdItems.Count > 0 Then Return True
        If marrGPItems.Count > 0 Then Return True
        If marrLayerInfo.Count > 0 Then Return True
        For Each item As SnapAgentInfo In mSnapAgents
            If item.Snap <> enumChangeState.Unchanged Then
                Return True
            End If
        Next
        For Each item As SnapAgentInfo In mSnapCmds
            If item.Snap <> enumChangeState.Unchanged Then
                Return True
            End If
        Next
        'test if editing elements have been set (v3); if so, return true
        If msEditTask.Length > 0 Then
            'treat none as an empty string since you can set (and save the workflow) then revert back later
            If msEditTask.ToLower.CompareTo(My.Resources.Resources.sNone.ToLower) <> 0 Then
                Return True
            End If
        End If
        If mTargetLayer.TargetLayer.Length > 0 Then
            If mTargetLayer.TargetLayer.ToLower.CompareTo(My.Resources.Resources.sNone.ToLower) <> 0 Then
                Return True
            End If
        End If
        ' A template counts only when both its layer name and template name are set.
        If mTemplateItem.LayerName.Length > 0 And mTemplateItem.TemplateName.Length > 0 Then
            Return True
        End If
        'This return statement makes sense if only if itemplate or itask is used exclusively
        Return False
    End Function
    ''' <summary>
    ''' Validate compares elements within the step with elements configured in ArcMap.  Caches element
    ''' information and configuration is stored in frmStepCreator.  FrmStepCreator calls this method
    ''' and inserts both the stepname and message as text.
    ''' </summary>
    ''' <param name="bUsingEditTemplates"></param>
    ''' <param name="bUsingClassicSnapping"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Validate(ByVal bUsingEditTemplates As Boolean, ByVal bUsingClassicSnapping As Boolean) As String
        ' TreeNode must be set before calling, since it is dereferenced unconditionally.
        ' Earlier results are discarded first, and the return value is the text of the items
        ' found in this run.
        Dim bFound As Boolean = False
        ResetValidationItems()
        Dim pValidationItem As ValidationItem
        If Me.HasArcGISProperties Then
            If Me.TreeNode.Nodes.Count > 0 Then
                ' A parent node with ArcGIS properties only gets a warning; the configuration
                ' is kept.
                pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sParentHasConfiguration, Me.Name), enumValidationItemType.warningParentConfigured)

                mValidationItems.Add(pValidationItem)
            End If
        Else
            'don't mark  docto steps blank only for 1.1
            If Me.TreeNode.Nodes.Count = 0 Then
                If Not Style Is Nothing And Not Style.Style Is Nothing Then
                    ' Leaf steps with the Help, Information or Warning style are not reported
                    ' when unconfigured.
                    If Style.Style.Name <> "Help" And Style.Style.Name <> "Information" And Style.Style.Name <> "Warning" Then
                        pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sNoConfiguration, Me.Name), enumValidationItemType.warningNotConfigured)
                        mValidationItems.Add(pValidationItem)
                    End If
                Else
                    pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sNoConfiguration, Me.Name), enumValidationItemType.warningNotConfigured)
                    mValidationItems.Add(pValidationItem)
                End If
            End If
        End If
        If Me.Description.DescriptionText.Length = 0 Then
            pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sNoDescription, Me.Name), enumValidationItemType.warningNoDescription)
            mValidationItems.Add(pValidationItem)
        End If
        Dim items As IList
        If Me.DataFrame.Length > 0 Then
            items = StepConfiguration.Instance.GetDataFrameNames
            If Not items.Contains(Me.DataFrame) Then
                pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sDataFrameDoesNotExist, Me.DataFrame), enumValidationItemType.errDataFrame)
                mValidationItems.Add(pValidationItem)
                'check if layer exists in any dataframe (instead of specific dataframe) to omit superfluous error messages
                items = StepConfiguration.Instance.GetAllLayerItems
            Else
                items = StepConfiguration.Instance.GetLayerItems(Me.DataFrame)
            End If
        Else
            items = StepConfiguration.Instance.GetAllLayerItems
        End If
        For Each thisLayer As LayerInfo In Me.LayerInfo
            bFound = False
            For Each item As LayerItemConfig In items
                If item.LayerName.ToLower.CompareTo(thisLayer.Name.ToLower) = 0 Then
                    bFound = True
                    Exit For
                End If
            Next
            If bFound = False Then
                pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sLayerDoesNotExist, thisLayer.Name), enumValidationItemType.errLayers)
                mValidationItems.Add(pValidationItem)
            End If
        Next
        'test target layer only if one is defined
        If Me.TargetLayer.TargetLayer.Length > 0 Then
            'if bUsingEditTemplates and target layer is a layer, write validation message and mark step as having unsupported elements for editing templates
            If bUsingEditTemplates Then
                pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sTargetLayerNotSupported, Me.TargetLayer.TargetLayer), enumValidationItemType.errElementNotSupported)
                mValidationItems.Add(pValidationItem)
            Else
                'Init variable
                bFound = False
                'Test for none target layer or if target layer exists for editing tasks
                If Me.TargetLayer.TargetLayer.ToLower.CompareTo(My.Resources.Resources.sNone.ToLower) = 0 Then
                    bFound = True
                Else
                    For Each item As LayerItemConfig In items
                        If item.LayerName.ToLower.CompareTo(Me.TargetLayer.TargetLayer.ToLower) = 0 Then
                            bFound = True
                            Exit For
                        End If
                    Next
                End If
                'Write validation message if target layer does not exist
                If bFound = False Then
                    pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sTargetLayerDoesNotExist, Me.TargetLayer.TargetLayer), enumValidationItemType.errTargetLayer)
                    mValidationItems.Add(pValidationItem)
                End If
            End If
        End If
        'find command ID for commands
        items = StepConfiguration.Instance.GetAllCommandItems
        For Each pCmdItem As ArcCommandItemConfig In Me.CommandItems
            bFound = False
            For Each item As ArcCommandItemConfig In items
                If item.msProgId.ToLower.CompareTo(pCmdItem.msProgId.ToLower) = 0 Then
                    bFound = True
                    Exit For
                End If
            Next
            If bFound = False Then
                pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sCommandDoesNotExist, pCmdItem.msProgId), enumValidationItemType.errCommand)
                mValidationItems.Add(pValidationItem)
            End If
        Next
        items = StepConfiguration.Instance.GetAllGPItems
        For Each item As GPItemConfig In Me.GPItems
            bFound = False
            For Each nextItem As GPItemConfig In items
                If nextItem.msName.ToLower.CompareTo(item.msName.ToLower) = 0 Then
                    bFound = True
                    Exit For
                End If
            Next
            If bFound = False Then
                'either toolname or displayname can be blank
                If item.msToolbox.Length > 0 Then
                    pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sGPItemDoesNotExist2, item.msDisplayName, item.msToolbox), enumValidationItemType.errGPItem)
                    mValidationItems.Add(pValidationItem)
                Else
                    pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sGPItemDoesNotExist, item.msName), enumValidationItemType.errGPItem)
                    mValidationItems.Add(pValidationItem)
                End If
            End If
        Next
        'test edit task only if one is defined
        If Me.EditTask.Length > 0 Then
            'test if editing tasks are supported in editing templates configuration
            If bUsingEditTemplates Then
                'throw msg for unsupported elements
                pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sEditTaskNotSupported, Me.EditTask), enumValidationItemType.errElementNotSupported)
                mValidationItems.Add(pValidationItem)
            Else
                items = StepConfiguration.Instance.GetAllEditTaskCategories
                For Each item As EditTaskCategoryConfig In items
                    bFound = False
                    For Each sh As String In item.EditTasks
                        If sh.ToLower.CompareTo(Me.EditTask.ToLower) = 0 Then
                            bFound = True
                            Exit For
                        End If
                    Next
                    ' The edit task may sit in any category; the search stops at the first
                    ' category that contains it.
                    If bFound Then Exit For
                Next
                If bFound = False Then
                    pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sEditTaskDoesNotExist, Me.EditTask), enumValidationItemType.errEditTask)
                    mValidationItems.Add(pValidationItem)
                End If
            End If
        End If
        If mTemplateItem.LayerName.Length > 0 And mTemplateItem.TemplateName.Length > 0 Then
            If bUsingEditTemplates Then
                If mTemplateItem.IsComposite Then
                    Dim cti As CompositeTemplateItemConfig = StepConfiguration.Instance.GetCompositeTemplate(mTemplateItem.DataFrameName, mTemplateItem.TemplateName)
                    If cti Is Nothing Then
                        pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sTemplateDoesNotExist, mTemplateItem.TemplateName), enumValidationItemType.errTemplate)
                        mValidationItems.Add(pValidationItem)
                    Else
                        'test for composite templates; test if the composite template configuration has changed since setting up the step (by individually testing if each child template is in the composite templates collection)
                        Dim pCompositeTemplateItemInfo As StringCollection = cti.Templates
                        ' A composite template is valid only if every child template is found
                        ' on some layer. One missing child marks the whole template invalid.
                        bFound = True
                        For Each item As String In pCompositeTemplateItemInfo
                            If FindAnyLayerWithTemplate(mTemplateItem.DataFrameName, item, mTemplateItem.TemplateName) Is Nothing Then
                                bFound = False
                            End If
                        Next
                        If bFound = False Then
                            pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sTemplateNotValid, mTemplateItem.TemplateName), enumValidationItemType.errTemplate)
                            mValidationItems.Add(pValidationItem)
                        End If
                    End If
                Else
                    Dim pLayerConfig As LayerItemConfig = StepConfiguration.Instance.GetLayerItem(mTemplateItem.DataFrameName, mTemplateItem.LayerName)
                    If Not pLayerConfig Is Nothing Then
                        If Not pLayerConfig.ContainsTemplateWithText(mTemplateItem.TemplateName) Then
                            pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sTemplateDoesNotExist, mTemplateItem.TemplateName), enumValidationItemType.errTemplate)
                            mValidationItems.Add(pValidationItem)
                        End If
                    Else
                        pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sLayerDoesNotExist, mTemplateItem.LayerName), enumValidationItemType.errTemplate)
                        mValidationItems.Add(pValidationItem)
                    End If
                End If
                If mTemplateItem.ConstructionTool.Tool.Length > 0 Then
                    items = StepConfiguration.Instance.GetAllConstructionTools
                    bFound = False
                    For Each item As ConstructionToolItemConfig In items
                        If item.msGuid.ToLower.CompareTo(mTemplateItem.ConstructionTool.Tool.ToLower) = 0 Then
                            bFound = True
                            Exit For
                        End If
                    Next
                    If bFound = False Then
                        pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sConstructionToolDoesNotExist, mTemplateItem.ConstructionTool.Tool), enumValidationItemType.errConstructionTool)
                        mValidationItems.Add(pValidationItem)
                    End If

                End If
            Else
                'add template to unsupported elements
                pValidationItem = New ValidationItem(My.Resources.Resources.sTemplateNotSupported, enumValidationItemType.errElementNotSupported)
                mValidationItems.Add(pValidationItem)
            End If
        End If
        If bUsingClassicSnapping Then
            items = StepConfiguration.Instance.GetAllSnapAgents
            For Each item As SnapAgentInfo In Me.SnapAgents
                bFound = False
                For Each snapAgent As String In items
                    'items is item List
                    If snapAgent.ToLower.CompareTo(item.SnapAgent.ToLower) = 0 Then
                        bFound = True
                        Exit For
                    End If
                Next
                If bFound = False Then
                    pValidationItem = New ValidationItem(String.Format(My.Resources.Resources.sSnapAgentDoesNotExist, item.SnapAgent), enumValidationItemType.errSnapAgents)
                    mValidationItems.Add(pValidationItem)
                End If
            Next
        End If
        Return mValidationItems.ToStringInternal
    End Function
    ''' <summary>
    ''' Resets the editing elements that the given mode cannot use: edit task and target layer
    ''' with edit templates, the template otherwise. Snapping states are not changed here; the
    ''' list of unsupported elements is emptied in both cases.
    ''' </summary>
    Public Sub ClearUnsupportedElements(ByVal bUsingEditTemplate As Boolean)
        If bUsingEditTemplate Then
            msEditTask = ""
            mTargetLayer = Nothing
            mTargetLayer = New TargetLayerItem
        Else
            mTemplateItem = Nothing
            mTemplateItem = New StepTemplateInfo
        End If
        'clear unsupported elements after we fix the problem
        mUnsupportedElements.Clear()
    End Sub
    ''' <summary>
    ''' Checks for unsupported elements of the workflow step (based on what version of arcmap we are trying to open the workflow step) in the designer.  
    ''' Important to open the workflow step in the version of ArcMap in which it was authored (as your target system configuration may not support workflows from different versions of ArcMap)
    ''' </summary>
    ''' <param name="bUsingEditTemplates"></param>
    ''' <param name="bUsingClassicSnapping"></param>
    ''' <remarks></remarks>
    Private Sub CheckForUnsupportedElements(ByVal bUsingEditTemplates As Boolean, ByVal bUsingClassicSnapping As Boolean)
        ' The list is rebuilt on every call. The editing elements of the mode not in use are
        ' reported, and so are snapping states other than Unchanged in the environment not in
        ' use.
        mUnsupportedElements.Clear()
        If bUsingEditTemplates Then
            If msEditTask.Length > 0 Then
                mUnsupportedElements.Add(String.Format(My.Resources.Resources.sUnsupportedEditTask, msEditTask))
            End If
            If mTargetLayer.LayerName.Length > 0 Then
                mUnsupportedElements.Add(String.Format(My.Resources.Resources.sUnsupportedTargetLayer, mTargetLayer.ToStringInternal))
            End If
        Else
            If mTemplateItem.LayerName.Length > 0 And mTemplateItem.TemplateName.Length > 0 Then
                mUnsupportedElements.Add(String.Format(My.Resources.Resources.sUnsupportedFeatureTemplate, mTemplateItem.TemplateName, mTemplateItem.LayerName))
                If mTemplateItem.ConstructionTool.Tool.Length > 0 Then
                    mUnsupportedElements.Add(String.Format(My.Resources.Resources.sUnsupportedConstructionTool, mTemplateItem.ConstructionTool.Tool))
                End If
            End If
        End If
        ' Turns each state into its localized display text for the messages.
        Dim converter As New LocalizedEnumConverter(GetType(StepInfo.enumChangeState))
        If bUsingClassicSnapping Then
            For Each item As SnapCommandItem In mSnapCmds
                If item.Snap <> enumChangeState.Unchanged Then
                    mUnsupportedElements.Add(String.Format(My.Resources.Resources.sUnsupportedSnapAgent, item.SnapAgent, CStr(converter.ConvertTo(item.Snap, GetType(String)))))
                End If
            Next
        Else
            For Each item As LayerInfo In marrLayerInfo
                If item.Vertex <> enumChangeState.Unchanged Then
                    mUnsupportedElements.Add(String.Format(My.Resources.Resources.sUnsupportedLayerVertexSnapping, item.Name, CStr(converter.ConvertTo(item.Vertex, GetType(String)))))
                End If
                If item.Edge <> enumChangeState.Unchanged Then
                    mUnsupportedElements.Add(String.Format(My.Resources.Resources.sUnsupportedLayerEdgeSnapping, item.Name, CStr(converter.ConvertTo(item.Edge, GetType(String)))))
                End If

                If item.End <> enumChangeState.Unchanged Then
                    mUnsupportedElements.Add(String.Format(My.Resources.Resources.sUnsupportedLayerEndSnapping, item.Name, CStr(converter.ConvertTo(item.End, GetType(String)))))
                End If
            Next
            For Each item As SnapAgentInfo In mSnapAgents
                If item.Snap <> enumChangeState.Unchanged Then
                    mUnsupportedElements.Add(String.Format(My.Resources.Resources.sUnsupportedSnapAgent, item.SnapAgent, CStr(converter.ConvertTo(item.Snap, GetType(String)))))
                End If
            Next
        End If

    End Sub
    Public Function ContainsUnsupportedElements(ByVal bUsingEditTemplates As Boolean, ByVal bUsingClassicSnapping As Boolean) As Boolean
        CheckForUnsupportedElements(bUsingEditTemplates, bUsingClassicSnapping)
        Return ContainsUnsupportedElements()
    End Function
    ''' <summary>
    ''' Returns the result of the last check without running it again; it is empty until the
    ''' overload with arguments or Validate-side code has filled it.
    ''' </summary>
    Public Function ContainsUnsupportedElements() As Boolean
        'return true if unsupported elements exist
        Return mUnsupportedElements.Count > 0
    End Function
    ''' <summary>
    ''' Given a child template, attempt to find any layer in the dataframe that with both the child and the composite template (to handles cases where a child template exists for multiple
    ''' layers and multiple composite templates)
    ''' </summary>
    ''' <param name="sDataFrameName"></param>
    ''' <param name="sChildTemplateName"></param>
    ''' <param name="sCompositeTemplate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FindAnyLayerWithTemplate(ByVal sDataFrameName As String, ByVal sChildTemplateName As String, ByVal sCompositeTemplate As String) As LayerItemConfig
        'concatenate child template and "composite"
        Dim sCompositeTemplateName As String = sChildTemplateName & "#composite#"
        'get all layerItems for this dataframe
        Dim items As IList = StepConfiguration.Instance.GetLayerItems(sDataFrameName)
        For Each item As LayerItemConfig In items
            'iterate through all composite templates for this layer
            Dim pDic As HybridDictionary = item.LayerCompositeTemplates
            For Each cct As CompositeTemplateItemConfig In pDic.Keys
                'check if the composite template versions match; for each version match, check if it contains the template name; if so, return.  Checking only state template name as case that different layers have the same child templatename
                If cct.TemplateName.ToLower.CompareTo(sCompositeTemplate.ToLower) = 0 Then
                    ' StringCollection.Contains compares exactly, so here the child name must
                    ' match in case, unlike the other comparisons in this method.
                    If cct.Templates.Contains(sChildTemplateName) Then
                        'for each composite template version match, iterate through all child template names; we are assuming that each child template for this layer is unique
                        For Each ct As String In CType(pDic(cct), StringCollection)
                            If ct.ToLower.CompareTo(sCompositeTemplateName.ToLower) = 0 Then Return item
                        Next
                    End If
                End If
            Next
        Next
        Return Nothing
    End Function
    Public Function ToStringInternal(ByVal bUsingEditTemplates As Boolean, ByVal bUsingClassicSnapping As Boolean) As String
        Dim sBuf As StringBuilder = New StringBuilder
        sBuf.Append(My.Resources.Resources.sStepInfoName & " " & msName & vbCrLf)
        sBuf.Append(My.Resources.Resources.sStepInfoDescription & " " & mDescription.ToStringInternal & vbCrLf)
        If Not mpNodeStyle Is Nothing Then
            sBuf.Append(My.Resources.Resources.sStepInfoStyle & " " & mpNodeStyle.Name & vbCrLf)
        Else
            sBuf.Append(My.Resources.Resources.sStepInfoStyleNone & vbCrLf) 'set style to default task style
        End If
        sBuf.Append(vbCrLf)
        ' The ArcGIS section is left out for read-only steps, for steps without a tree node,
        ' and for the root node.
        Dim bShowArcGIS As Boolean = True
        If Me.ReadOnly Then
            bShowArcGIS = False
        ElseIf Me.TreeNode Is Nothing Then
            bShowArcGIS = False
        ElseIf Me.TreeNode.Parent Is Nothing Then
            bShowArcGIS = False
        End If
        If bShowArcGIS Then
            sBuf.Append(My.Resources.Resources.sStepInfoDataFrame & " " & msDataFrame & vbCrLf)
            If bUsingEditTemplates Then
                sBuf.Append(My.Resources.Resources.sStepInfoEditTemplate & " " & vbCrLf)
                Dim sTemp As String = mTemplateItem.ToStringInternal
                If sTemp.Length > 0 Then sBuf.Append(sTemp & vbCrLf)
            Else
                sBuf.Append(My.Resources.Resources.sStepInfoEditTask & " " & msEditTask & vbCrLf)
                sBuf.Append(My.Resources.Resources.sStepInfoTargetlayer & " " & mTargetLayer.TargetLayer & vbCrLf)
                sBuf.Append(My.Resources.Resources.sStepInfoSubtype & " " & mTargetLayer.TargetLayerSubtype & vbCrLf)

            End If
            sBuf.Append(My.Resources.Resources.sStepInfoCommands & vbCrLf)
            For Each item As ArcCommandItemConfig In marrCmdItems
                sBuf.Append("  " & item.ToStringWithParams & vbCrLf)
            Next

            sBuf.Append(My.Resources.Resources.sStepInfoLayers & vbCrLf)

            For Each item As LayerInfo In marrLayerInfo
                Dim sTemp As String = item.ToStringInternal(bUsingClassicSnapping)
                If sTemp.Length > 0 Then sBuf.Append(sTemp & vbCrLf)
            Next
            sBuf.Append(My.Resources.Resources.sStepInfoGPItems & vbCrLf)

            For Each item As GPItemConfig In marrGPItems
                sBuf.Append("  " & item.ToString & vbCrLf)
            Next

            sBuf.Append(My.Resources.Resources.sStepInfoSnapping)
            If bUsingClassicSnapping Then
                sBuf.Append(mSnapAgents.ToStringInternal)
            Else
                sBuf.Append(mSnapCmds.ToStringInternal)
            End If
            sBuf.Append(vbCrLf)
        End If
        Return sBuf.ToString
    End Function
    ''' <summary>
    ''' Shows the step as it appears with edit templates and without classic snapping.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return ToStringInternal(True, False)
    End Function
#End Region
#Region "IDeserializationCallBack"
    ''' <summary>
    ''' A deserialized step is read-only, out of edit mode and detached from any tree node.
    ''' LastEditLabel therefore returns "" for it, and its grid properties become read-only once
    ''' UpdatePropertyGridAttributes runs.
    ''' </summary>
    Public Sub OnDeserialization(ByVal sender As Object) Implements System.Runtime.Serialization.IDeserializationCallback.OnDeserialization
        mbEditModeFlag = False
        mbCanEditStep = False
        mpTreeNode = Nothing
    End Sub

#End Region
#Region "ICloneable Members"
    ''' <summary>
    ''' Goes through the copy constructor, so the clone gets a new Id and compares as unequal to
    ''' the original.
    ''' </summary>
    Private Function CloneMe() As Object Implements System.ICloneable.Clone
        Return New StepInfo(Me)
    End Function
    Public Function Clone() As StepInfo
        Return CType(CloneMe(), StepInfo)
    End Function
#End Region
#Region "IComparable Members"

    ''' <summary>
    ''' obj must be a StepInfo. Steps are equal only when their Ids match; otherwise they are
    ''' ordered by the Ids' 32-digit hex strings. The order is stable but does not follow
    ''' workflow order.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim pStepInfo As StepInfo = CType(obj, StepInfo)
        If Id.Equals(pStepInfo.Id) Then
            Return 0
        Else
            Return Id.ToString("N").CompareTo(pStepInfo.Id.ToString("N"))
        End If
    End Function

#End Region
End Class
