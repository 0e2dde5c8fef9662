Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property sCmdConfigFileCaption() As String
            Get
                Return ResourceManager.GetString("sCmdConfigFileCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdConfigFileMessage() As String
            Get
                Return ResourceManager.GetString("sCmdConfigFileMessage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdConfigFileTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdConfigFileTooltip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdHelpCaption() As String
            Get
                Return ResourceManager.GetString("sCmdHelpCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdHelpError() As String
            Get
                Return ResourceManager.GetString("sCmdHelpError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdHelpError2() As String
            Get
                Return ResourceManager.GetString("sCmdHelpError2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdHelpErrorCaption() As String
            Get
                Return ResourceManager.GetString("sCmdHelpErrorCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdHelpMessage() As String
            Get
                Return ResourceManager.GetString("sCmdHelpMessage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdHelpTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdHelpTooltip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdPropertiesCaption() As String
            Get
                Return ResourceManager.GetString("sCmdPropertiesCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdPropertiesMessage() As String
            Get
                Return ResourceManager.GetString("sCmdPropertiesMessage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdPropertiesTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdPropertiesTooltip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdResetCaption() As String
            Get
                Return ResourceManager.GetString("sCmdResetCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdResetMessage() As String
            Get
                Return ResourceManager.GetString("sCmdResetMessage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdResetTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdResetTooltip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdShowTaskAssistantCaption() As String
            Get
                Return ResourceManager.GetString("sCmdShowTaskAssistantCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdShowTaskAssistantMessage() As String
            Get
                Return ResourceManager.GetString("sCmdShowTaskAssistantMessage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdShowTaskAssistantTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdShowTaskAssistantTooltip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdStepBuilderCaption() As String
            Get
                Return ResourceManager.GetString("sCmdStepBuilderCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdStepBuilderMessage() As String
            Get
                Return ResourceManager.GetString("sCmdStepBuilderMessage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdStepBuilderTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdStepBuilderTooltip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdValidateCaption() As String
            Get
                Return ResourceManager.GetString("sCmdValidateCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdValidateMessage() As String
            Get
                Return ResourceManager.GetString("sCmdValidateMessage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sCmdValidateTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdValidateTooltip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sExtension() As String
            Get
                Return ResourceManager.GetString("sExtension", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sExtensionDesc1() As String
            Get
                Return ResourceManager.GetString("sExtensionDesc1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sExtensionDesc2() As String
            Get
                Return ResourceManager.GetString("sExtensionDesc2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sExtensionDesc3() As String
            Get
                Return ResourceManager.GetString("sExtensionDesc3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sTaskAssistantDockWinCaption() As String
            Get
                Return ResourceManager.GetString("sTaskAssistantDockWinCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sTaskAssistantGxView() As String
            Get
                Return ResourceManager.GetString("sTaskAssistantGxView", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sTaskAssistantSummaryGxView() As String
            Get
                Return ResourceManager.GetString("sTaskAssistantSummaryGxView", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sToolbarTaskAssistant() As String
            Get
                Return ResourceManager.GetString("sToolbarTaskAssistant", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sToolbarTaskManager() As String
            Get
                Return ResourceManager.GetString("sToolbarTaskManager", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
