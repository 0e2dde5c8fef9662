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

        Friend ReadOnly Property sActivateConstructionTool() As String
            Get
                Return ResourceManager.GetString("sActivateConstructionTool", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateConstructionToolCaption() As String
            Get
                Return ResourceManager.GetString("sActivateConstructionToolCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateConstructionToolError() As String
            Get
                Return ResourceManager.GetString("sActivateConstructionToolError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateDataFrame() As String
            Get
                Return ResourceManager.GetString("sActivateDataFrame", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateDataFrame2() As String
            Get
                Return ResourceManager.GetString("sActivateDataFrame2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateDataFrameCaption() As String
            Get
                Return ResourceManager.GetString("sActivateDataFrameCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateDataFrameCaption2() As String
            Get
                Return ResourceManager.GetString("sActivateDataFrameCaption2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateMapFrame() As String
            Get
                Return ResourceManager.GetString("sActivateMapFrame", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateMapFrame2() As String
            Get
                Return ResourceManager.GetString("sActivateMapFrame2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateTargetLayer() As String
            Get
                Return ResourceManager.GetString("sActivateTargetLayer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateTargetLayerCaption() As String
            Get
                Return ResourceManager.GetString("sActivateTargetLayerCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateTargetLayerError() As String
            Get
                Return ResourceManager.GetString("sActivateTargetLayerError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateTargetLayerError2() As String
            Get
                Return ResourceManager.GetString("sActivateTargetLayerError2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateTemplate() As String
            Get
                Return ResourceManager.GetString("sActivateTemplate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateTemplateCaption() As String
            Get
                Return ResourceManager.GetString("sActivateTemplateCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sActivateTemplateError() As String
            Get
                Return ResourceManager.GetString("sActivateTemplateError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sContentsViewSelection() As String
            Get
                Return ResourceManager.GetString("sContentsViewSelection", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sContentsViewVisible() As String
            Get
                Return ResourceManager.GetString("sContentsViewVisible", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTaskStartEditing() As String
            Get
                Return ResourceManager.GetString("sEditTaskStartEditing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sEditTemplateStartEditing() As String
            Get
                Return ResourceManager.GetString("sEditTemplateStartEditing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExecuteCommand() As String
            Get
                Return ResourceManager.GetString("sExecuteCommand", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExecuteCommand1() As String
            Get
                Return ResourceManager.GetString("sExecuteCommand1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExecuteCommand2() As String
            Get
                Return ResourceManager.GetString("sExecuteCommand2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExecuteCommandCaption() As String
            Get
                Return ResourceManager.GetString("sExecuteCommandCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExecuteGP() As String
            Get
                Return ResourceManager.GetString("sExecuteGP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExecuteGPCaption() As String
            Get
                Return ResourceManager.GetString("sExecuteGPCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExecuteGPTool() As String
            Get
                Return ResourceManager.GetString("sExecuteGPTool", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExecuteSnapping() As String
            Get
                Return ResourceManager.GetString("sExecuteSnapping", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExecuteSnappingCaption() As String
            Get
                Return ResourceManager.GetString("sExecuteSnappingCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExecuteStep() As String
            Get
                Return ResourceManager.GetString("sExecuteStep", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sExecuteStepCaption() As String
            Get
                Return ResourceManager.GetString("sExecuteStepCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sInvalidLayers() As String
            Get
                Return ResourceManager.GetString("sInvalidLayers", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sInvalidLayersCaption() As String
            Get
                Return ResourceManager.GetString("sInvalidLayersCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLayer() As String
            Get
                Return ResourceManager.GetString("sLayer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLayerBroken() As String
            Get
                Return ResourceManager.GetString("sLayerBroken", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLayerBroken2() As String
            Get
                Return ResourceManager.GetString("sLayerBroken2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLayerInvalidSource() As String
            Get
                Return ResourceManager.GetString("sLayerInvalidSource", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLayerNotFound() As String
            Get
                Return ResourceManager.GetString("sLayerNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sLayerSnappingStartEditing() As String
            Get
                Return ResourceManager.GetString("sLayerSnappingStartEditing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sNone() As String
            Get
                Return ResourceManager.GetString("sNone", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSaveEdits() As String
            Get
                Return ResourceManager.GetString("sSaveEdits", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSetEditTask() As String
            Get
                Return ResourceManager.GetString("sSetEditTask", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSetTargetLayer() As String
            Get
                Return ResourceManager.GetString("sSetTargetLayer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSetTargetLayer2() As String
            Get
                Return ResourceManager.GetString("sSetTargetLayer2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSetTemplate() As String
            Get
                Return ResourceManager.GetString("sSetTemplate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSetTemplate2() As String
            Get
                Return ResourceManager.GetString("sSetTemplate2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSetTemplate3() As String
            Get
                Return ResourceManager.GetString("sSetTemplate3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSnapping() As String
            Get
                Return ResourceManager.GetString("sSnapping", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sSnappingStartEditing() As String
            Get
                Return ResourceManager.GetString("sSnappingStartEditing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sStartEditing() As String
            Get
                Return ResourceManager.GetString("sStartEditing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sStartEditingCaption() As String
            Get
                Return ResourceManager.GetString("sStartEditingCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sStartEditingError1() As String
            Get
                Return ResourceManager.GetString("sStartEditingError1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sStartEditingError2() As String
            Get
                Return ResourceManager.GetString("sStartEditingError2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sStartEditingError3() As String
            Get
                Return ResourceManager.GetString("sStartEditingError3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sStartEditingErrorCaption() As String
            Get
                Return ResourceManager.GetString("sStartEditingErrorCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sStopEditing() As String
            Get
                Return ResourceManager.GetString("sStopEditing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sStopEditingFailed() As String
            Get
                Return ResourceManager.GetString("sStopEditingFailed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sTargetLayerStartEditing() As String
            Get
                Return ResourceManager.GetString("sTargetLayerStartEditing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sWarning() As String
            Get
                Return ResourceManager.GetString("sWarning", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
