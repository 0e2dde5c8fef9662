Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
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
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property sClassNotRegistered() As String
            Get
                Return ResourceManager.GetString("sClassNotRegistered", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdActivateContentsViewCaption() As String
            Get
                Return ResourceManager.GetString("sCmdActivateContentsViewCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdActivateContentsViewMessage() As String
            Get
                Return ResourceManager.GetString("sCmdActivateContentsViewMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdActivateContentsViewText() As String
            Get
                Return ResourceManager.GetString("sCmdActivateContentsViewText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdActivateContentsViewTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdActivateContentsViewTooltip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdActivateDockableWindowCaption() As String
            Get
                Return ResourceManager.GetString("sCmdActivateDockableWindowCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdActivateDockableWindowMessage() As String
            Get
                Return ResourceManager.GetString("sCmdActivateDockableWindowMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdActivateDockableWindowText() As String
            Get
                Return ResourceManager.GetString("sCmdActivateDockableWindowText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdActivateDockableWindowTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdActivateDockableWindowTooltip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdActivateExtensionCaption() As String
            Get
                Return ResourceManager.GetString("sCmdActivateExtensionCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdActivateExtensionMessage() As String
            Get
                Return ResourceManager.GetString("sCmdActivateExtensionMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdActivateExtensionText() As String
            Get
                Return ResourceManager.GetString("sCmdActivateExtensionText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdActivateExtensionTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdActivateExtensionTooltip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdDeActivateExtensionCaption() As String
            Get
                Return ResourceManager.GetString("sCmdDeActivateExtensionCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdDeActivateExtensionMessage() As String
            Get
                Return ResourceManager.GetString("sCmdDeActivateExtensionMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdDeActivateExtensionText() As String
            Get
                Return ResourceManager.GetString("sCmdDeActivateExtensionText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdDeActivateExtensionTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdDeActivateExtensionTooltip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdExecuteApplicationCaption() As String
            Get
                Return ResourceManager.GetString("sCmdExecuteApplicationCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdExecuteApplicationError() As String
            Get
                Return ResourceManager.GetString("sCmdExecuteApplicationError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdExecuteApplicationFilter() As String
            Get
                Return ResourceManager.GetString("sCmdExecuteApplicationFilter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdExecuteApplicationInvalidParams() As String
            Get
                Return ResourceManager.GetString("sCmdExecuteApplicationInvalidParams", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdExecuteApplicationMessage() As String
            Get
                Return ResourceManager.GetString("sCmdExecuteApplicationMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdExecuteApplicationText() As String
            Get
                Return ResourceManager.GetString("sCmdExecuteApplicationText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdExecuteApplicationTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdExecuteApplicationTooltip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdExecuteHyperlinkCaption() As String
            Get
                Return ResourceManager.GetString("sCmdExecuteHyperlinkCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdExecuteHyperlinkError() As String
            Get
                Return ResourceManager.GetString("sCmdExecuteHyperlinkError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdExecuteHyperlinkMessage() As String
            Get
                Return ResourceManager.GetString("sCmdExecuteHyperlinkMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdExecuteHyperlinkTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdExecuteHyperlinkTooltip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdExecuteUrlText() As String
            Get
                Return ResourceManager.GetString("sCmdExecuteUrlText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdHideToolbarCaption() As String
            Get
                Return ResourceManager.GetString("sCmdHideToolbarCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdHideToolbarMessage() As String
            Get
                Return ResourceManager.GetString("sCmdHideToolbarMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdHideToolbarText() As String
            Get
                Return ResourceManager.GetString("sCmdHideToolbarText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdHideToolbarTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdHideToolbarTooltip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdOpenWorkflowCaption() As String
            Get
                Return ResourceManager.GetString("sCmdOpenWorkflowCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdOpenWorkflowFilter() As String
            Get
                Return ResourceManager.GetString("sCmdOpenWorkflowFilter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdOpenWorkflowMessage() As String
            Get
                Return ResourceManager.GetString("sCmdOpenWorkflowMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdOpenWorkflowText() As String
            Get
                Return ResourceManager.GetString("sCmdOpenWorkflowText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdOpenWorkflowTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdOpenWorkflowTooltip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdShowToolbarCaption() As String
            Get
                Return ResourceManager.GetString("sCmdShowToolbarCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdShowToolbarMessage() As String
            Get
                Return ResourceManager.GetString("sCmdShowToolbarMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdShowToolbarText() As String
            Get
                Return ResourceManager.GetString("sCmdShowToolbarText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdShowToolbarTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdShowToolbarTooltip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdToggleToolbarCaption() As String
            Get
                Return ResourceManager.GetString("sCmdToggleToolbarCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdToggleToolbarMessage() As String
            Get
                Return ResourceManager.GetString("sCmdToggleToolbarMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdToggleToolbarText() As String
            Get
                Return ResourceManager.GetString("sCmdToggleToolbarText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sCmdToggleToolbarTooltip() As String
            Get
                Return ResourceManager.GetString("sCmdToggleToolbarTooltip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sContentsViewNotFound() As String
            Get
                Return ResourceManager.GetString("sContentsViewNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sDisplayTOC() As String
            Get
                Return ResourceManager.GetString("sDisplayTOC", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sDockableWindowNotFound() As String
            Get
                Return ResourceManager.GetString("sDockableWindowNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sToolbarNotFound() As String
            Get
                Return ResourceManager.GetString("sToolbarNotFound", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
