Namespace My.Resources
    
    ''' <summary>
    ''' Strongly typed access to the string table. Each property looks up its entry by key when
    ''' called, so the text follows Culture and is not cached here.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The manager is created on first use and then reused. There is no lock, so
                ' simultaneous first calls may each build one, and the last assignment is kept.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must match the embedded resource name in this assembly.
                    ' Otherwise every GetString call below throws
                    ' MissingManifestResourceException.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Esri.Dorvito.Apps.TaskAssistantSDK.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  Overschrijft de eigenschap CurrentUICulture van de huidige thread door de CurrentUICulture-eigenschap van deze sterk getypte resourcesklasse te vervangen.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                ' Nothing here means lookups use the current thread's UI culture.
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property sAboutBuild() As String
            Get
                ' GetString returns Nothing when a key is in no culture. Concatenating such a
                ' value gives empty text, but passing it to String.Format as the format throws.
                Return ResourceManager.GetString("sAboutBuild", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sAboutSD1() As String
            Get
                Return ResourceManager.GetString("sAboutSD1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sAboutSD2() As String
            Get
                Return ResourceManager.GetString("sAboutSD2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sAboutSD3() As String
            Get
                Return ResourceManager.GetString("sAboutSD3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sConfigFileAppendMsg() As String
            Get
                Return ResourceManager.GetString("sConfigFileAppendMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sConfigFileBrowseMsg() As String
            Get
                Return ResourceManager.GetString("sConfigFileBrowseMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sConfigFileNotFoundError() As String
            Get
                Return ResourceManager.GetString("sConfigFileNotFoundError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sConfigFileOpenMsg() As String
            Get
                Return ResourceManager.GetString("sConfigFileOpenMsg", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' Shown first, on its own line, above the formatted detail from sConfigFileParseError2.
        ''' </summary>
        Friend ReadOnly Property sConfigFileParseError1() As String
            Get
                Return ResourceManager.GetString("sConfigFileParseError1", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' Format string filled with the XML line number, the line position, and the message plus
        ''' stack trace, in that order.
        ''' </summary>
        Friend ReadOnly Property sConfigFileParseError2() As String
            Get
                Return ResourceManager.GetString("sConfigFileParseError2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sConfigFileReadError() As String
            Get
                Return ResourceManager.GetString("sConfigFileReadError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sConfigFileReadErrorCaption() As String
            Get
                Return ResourceManager.GetString("sConfigFileReadErrorCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sConfigFileSaveCaption() As String
            Get
                Return ResourceManager.GetString("sConfigFileSaveCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sConfigFileSaveError() As String
            Get
                Return ResourceManager.GetString("sConfigFileSaveError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sConfigFileSaveErrorCaption() As String
            Get
                Return ResourceManager.GetString("sConfigFileSaveErrorCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sConfigFileVersionReadError() As String
            Get
                Return ResourceManager.GetString("sConfigFileVersionReadError", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' Format string whose single placeholder receives the target file name.
        ''' </summary>
        Friend ReadOnly Property sConfigFileWriteError() As String
            Get
                Return ResourceManager.GetString("sConfigFileWriteError", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' Format string whose single placeholder receives the missing element, such as
        ''' &lt;configfile&gt;.
        ''' </summary>
        Friend ReadOnly Property sConfigFileXMLError() As String
            Get
                Return ResourceManager.GetString("sConfigFileXMLError", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' Used as both the category and the name of the default edit task entry that is added
        ''' after each load.
        ''' </summary>
        Friend ReadOnly Property sNone() As String
            Get
                Return ResourceManager.GetString("sNone", resourceCulture)
            End Get
        End Property
        
        ''' <summary>
        ''' Used as the map name for any map whose mapname element is missing or empty, so all such
        ''' maps get this same name.
        ''' </summary>
        Friend ReadOnly Property sNotAvailable() As String
            Get
                Return ResourceManager.GetString("sNotAvailable", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sStepCopyCaption() As String
            Get
                Return ResourceManager.GetString("sStepCopyCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sStepCopyError() As String
            Get
                Return ResourceManager.GetString("sStepCopyError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sStepCopyErrorCaption() As String
            Get
                Return ResourceManager.GetString("sStepCopyErrorCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sStepCopyPasteMsg() As String
            Get
                Return ResourceManager.GetString("sStepCopyPasteMsg", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sStepDesignerVersion() As String
            Get
                Return ResourceManager.GetString("sStepDesignerVersion", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sStepNum() As String
            Get
                Return ResourceManager.GetString("sStepNum", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sStepPasteCaption() As String
            Get
                Return ResourceManager.GetString("sStepPasteCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sStepPasteCaption2() As String
            Get
                Return ResourceManager.GetString("sStepPasteCaption2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sStepPasteError() As String
            Get
                Return ResourceManager.GetString("sStepPasteError", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sStepPasteError2() As String
            Get
                Return ResourceManager.GetString("sStepPasteError2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sStepPasteErrorCaption() As String
            Get
                Return ResourceManager.GetString("sStepPasteErrorCaption", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sStepPastePropertiesCaption() As String
            Get
                Return ResourceManager.GetString("sStepPastePropertiesCaption", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
