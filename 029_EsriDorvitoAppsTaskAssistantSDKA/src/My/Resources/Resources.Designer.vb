Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property sAddNotes() As String
            Get
                Return ResourceManager.GetString("sAddNotes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sClassNotRegistered() As String
            Get
                Return ResourceManager.GetString("sClassNotRegistered", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sConfigRefresh() As String
            Get
                Return ResourceManager.GetString("sConfigRefresh", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sConfigRefreshCaption() As String
            Get
                Return ResourceManager.GetString("sConfigRefreshCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sConfigRefreshRegistry() As String
            Get
                Return ResourceManager.GetString("sConfigRefreshRegistry", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCurrentWorkflowUntitled() As String
            Get
                Return ResourceManager.GetString("sCurrentWorkflowUntitled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditNotes() As String
            Get
                Return ResourceManager.GetString("sEditNotes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskAutoCompletePolygon() As String
            Get
                Return ResourceManager.GetString("sEditTaskAutoCompletePolygon", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskCalibrateRouteFeature() As String
            Get
                Return ResourceManager.GetString("sEditTaskCalibrateRouteFeature", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskCategoryCreateTasks() As String
            Get
                Return ResourceManager.GetString("sEditTaskCategoryCreateTasks", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskCategoryMisc() As String
            Get
                Return ResourceManager.GetString("sEditTaskCategoryMisc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskCategoryModifyTasks() As String
            Get
                Return ResourceManager.GetString("sEditTaskCategoryModifyTasks", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskCategoryOtherTasks() As String
            Get
                Return ResourceManager.GetString("sEditTaskCategoryOtherTasks", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskCategoryTopologyTasks() As String
            Get
                Return ResourceManager.GetString("sEditTaskCategoryTopologyTasks", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskCreate2PointLineFeatures() As String
            Get
                Return ResourceManager.GetString("sEditTaskCreate2PointLineFeatures", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskCreateNewFeature() As String
            Get
                Return ResourceManager.GetString("sEditTaskCreateNewFeature", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskCutPolygonFeatures() As String
            Get
                Return ResourceManager.GetString("sEditTaskCutPolygonFeatures", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskExtendTrimFeatures() As String
            Get
                Return ResourceManager.GetString("sEditTaskExtendTrimFeatures", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskMirrorFeatures() As String
            Get
                Return ResourceManager.GetString("sEditTaskMirrorFeatures", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskModifyEdge() As String
            Get
                Return ResourceManager.GetString("sEditTaskModifyEdge", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskModifyFeature() As String
            Get
                Return ResourceManager.GetString("sEditTaskModifyFeature", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskModifyPortionofaLine() As String
            Get
                Return ResourceManager.GetString("sEditTaskModifyPortionofaLine", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskReshapeEdge() As String
            Get
                Return ResourceManager.GetString("sEditTaskReshapeEdge", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskReshapeFeature() As String
            Get
                Return ResourceManager.GetString("sEditTaskReshapeFeature", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskSelectFeaturesUsingaLine() As String
            Get
                Return ResourceManager.GetString("sEditTaskSelectFeaturesUsingaLine", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskSelectFeaturesUsinganArea() As String
            Get
                Return ResourceManager.GetString("sEditTaskSelectFeaturesUsinganArea", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExecuteStepsOff() As String
            Get
                Return ResourceManager.GetString("sExecuteStepsOff", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExecuteStepsOn() As String
            Get
                Return ResourceManager.GetString("sExecuteStepsOn", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sHelpNone() As String
            Get
                Return ResourceManager.GetString("sHelpNone", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sHistoryLogColumnDate() As String
            Get
                Return ResourceManager.GetString("sHistoryLogColumnDate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sHistoryLogColumnError() As String
            Get
                Return ResourceManager.GetString("sHistoryLogColumnError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sHistoryLogColumnNotes() As String
            Get
                Return ResourceManager.GetString("sHistoryLogColumnNotes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sHistoryLogColumnOperator() As String
            Get
                Return ResourceManager.GetString("sHistoryLogColumnOperator", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sHistoryLogColumnTask() As String
            Get
                Return ResourceManager.GetString("sHistoryLogColumnTask", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sHistoryLogItemsExist() As String
            Get
                Return ResourceManager.GetString("sHistoryLogItemsExist", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sHistoryLogItemsRemove() As String
            Get
                Return ResourceManager.GetString("sHistoryLogItemsRemove", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sHistoryLogLoadError() As String
            Get
                Return ResourceManager.GetString("sHistoryLogLoadError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLoadHistory() As String
            Get
                Return ResourceManager.GetString("sLoadHistory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLoadHistoryCaption() As String
            Get
                Return ResourceManager.GetString("sLoadHistoryCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sMxdStepAddError() As String
            Get
                Return ResourceManager.GetString("sMxdStepAddError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sMxdStepAddErrorCaption() As String
            Get
                Return ResourceManager.GetString("sMxdStepAddErrorCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sNewMXDStep() As String
            Get
                Return ResourceManager.GetString("sNewMXDStep", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sNewMXDStepDesc() As String
            Get
                Return ResourceManager.GetString("sNewMXDStepDesc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sNewStepAddError() As String
            Get
                Return ResourceManager.GetString("sNewStepAddError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sNone() As String
            Get
                Return ResourceManager.GetString("sNone", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sNotes() As String
            Get
                Return ResourceManager.GetString("sNotes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sProgressReadConfig() As String
            Get
                Return ResourceManager.GetString("sProgressReadConfig", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sProgressReadMxd() As String
            Get
                Return ResourceManager.GetString("sProgressReadMxd", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sProgressRefreshConfig() As String
            Get
                Return ResourceManager.GetString("sProgressRefreshConfig", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSaveHistory() As String
            Get
                Return ResourceManager.GetString("sSaveHistory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSnapAgentCategoryMisc() As String
            Get
                Return ResourceManager.GetString("sSnapAgentCategoryMisc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSnapCmdCategory() As String
            Get
                Return ResourceManager.GetString("sSnapCmdCategory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSnapCmdCategoryItem() As String
            Get
                Return ResourceManager.GetString("sSnapCmdCategoryItem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSnapCmdCategorySetting() As String
            Get
                Return ResourceManager.GetString("sSnapCmdCategorySetting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sStepHelp() As String
            Get
                Return ResourceManager.GetString("sStepHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sTACheckAutoload() As String
            Get
                Return ResourceManager.GetString("sTACheckAutoload", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sTACheckTabSettings() As String
            Get
                Return ResourceManager.GetString("sTACheckTabSettings", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sTAInit() As String
            Get
                Return ResourceManager.GetString("sTAInit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sTAInitError() As String
            Get
                Return ResourceManager.GetString("sTAInitError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sTAOpenXML() As String
            Get
                Return ResourceManager.GetString("sTAOpenXML", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sTAReadMXD() As String
            Get
                Return ResourceManager.GetString("sTAReadMXD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sTARegisterEvents() As String
            Get
                Return ResourceManager.GetString("sTARegisterEvents", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sTAStepConfiguration() As String
            Get
                Return ResourceManager.GetString("sTAStepConfiguration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sTAStepExecution() As String
            Get
                Return ResourceManager.GetString("sTAStepExecution", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sUntitled() As String
            Get
                Return ResourceManager.GetString("sUntitled", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
