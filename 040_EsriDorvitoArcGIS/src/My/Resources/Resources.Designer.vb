Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Esri.Dorvito.ArcGIS.Resources", GetType(Resources).Assembly)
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
        
        Friend ReadOnly Property sConnectionInvalidException() As String
            Get
                Return ResourceManager.GetString("sConnectionInvalidException", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sConnectionOpenTableException() As String
            Get
                Return ResourceManager.GetString("sConnectionOpenTableException", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sConnectionStringInvalidException() As String
            Get
                Return ResourceManager.GetString("sConnectionStringInvalidException", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sFeatureLayerNullException() As String
            Get
                Return ResourceManager.GetString("sFeatureLayerNullException", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileAccessException() As String
            Get
                Return ResourceManager.GetString("sLayerFileAccessException", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileAddException() As String
            Get
                Return ResourceManager.GetString("sLayerFileAddException", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileAddFilesException() As String
            Get
                Return ResourceManager.GetString("sLayerFileAddFilesException", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileCreateError() As String
            Get
                Return ResourceManager.GetString("sLayerFileCreateError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileCreateException() As String
            Get
                Return ResourceManager.GetString("sLayerFileCreateException", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileDeleteError() As String
            Get
                Return ResourceManager.GetString("sLayerFileDeleteError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileDeleteErrorCaption() As String
            Get
                Return ResourceManager.GetString("sLayerFileDeleteErrorCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileDirectoryException() As String
            Get
                Return ResourceManager.GetString("sLayerFileDirectoryException", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileLoadCaption() As String
            Get
                Return ResourceManager.GetString("sLayerFileLoadCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileLoadError() As String
            Get
                Return ResourceManager.GetString("sLayerFileLoadError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileMakeError() As String
            Get
                Return ResourceManager.GetString("sLayerFileMakeError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileMakeErrorCaption() As String
            Get
                Return ResourceManager.GetString("sLayerFileMakeErrorCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileSave() As String
            Get
                Return ResourceManager.GetString("sLayerFileSave", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileSaveCaption() As String
            Get
                Return ResourceManager.GetString("sLayerFileSaveCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerFileSaveError() As String
            Get
                Return ResourceManager.GetString("sLayerFileSaveError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerNotFoundError() As String
            Get
                Return ResourceManager.GetString("sLayerNotFoundError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerNotFoundErrorCaption() As String
            Get
                Return ResourceManager.GetString("sLayerNotFoundErrorCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerSourceNoField() As String
            Get
                Return ResourceManager.GetString("sLayerSourceNoField", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerSourceNoFile() As String
            Get
                Return ResourceManager.GetString("sLayerSourceNoFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerSourceNoPath() As String
            Get
                Return ResourceManager.GetString("sLayerSourceNoPath", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerThemeExists() As String
            Get
                Return ResourceManager.GetString("sLayerThemeExists", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLayerThemeExistsCaption() As String
            Get
                Return ResourceManager.GetString("sLayerThemeExistsCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sMapNotFoundException() As String
            Get
                Return ResourceManager.GetString("sMapNotFoundException", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sTOCDisplay() As String
            Get
                Return ResourceManager.GetString("sTOCDisplay", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sTOCNotFoundException() As String
            Get
                Return ResourceManager.GetString("sTOCNotFoundException", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sGPError() As String
            Get
                Return ResourceManager.GetString("sGPError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sGPExportLayerError2() As String
            Get
                Return ResourceManager.GetString("sGPExportLayerError2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sGPIdentifyError() As String
            Get
                Return ResourceManager.GetString("sGPIdentifyError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sGPLayerError() As String
            Get
                Return ResourceManager.GetString("sGPLayerError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sGPPathError() As String
            Get
                Return ResourceManager.GetString("sGPPathError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLabelAccessError() As String
            Get
                Return ResourceManager.GetString("sLabelAccessError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLabelCastError() As String
            Get
                Return ResourceManager.GetString("sLabelCastError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLabelConfigureError() As String
            Get
                Return ResourceManager.GetString("sLabelConfigureError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sLabelDefault() As String
            Get
                Return ResourceManager.GetString("sLabelDefault", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sSymbolizeError() As String
            Get
                Return ResourceManager.GetString("sSymbolizeError", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
