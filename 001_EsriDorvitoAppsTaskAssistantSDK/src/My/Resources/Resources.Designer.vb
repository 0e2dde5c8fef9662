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
                    resourceMan = New Global.System.Resources.ResourceManager("Esri.Dorvito.Apps.TaskAssistantSDK.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property sAdministrator() As String
            Get
                Return ResourceManager.GetString("sAdministrator", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sTabActivate() As String
            Get
                Return ResourceManager.GetString("sTabActivate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sHelpTab() As String
            Get
                Return ResourceManager.GetString("sHelpTab", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sHistoryTab() As String
            Get
                Return ResourceManager.GetString("sHistoryTab", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sPropertiesTab() As String
            Get
                Return ResourceManager.GetString("sPropertiesTab", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sDesignerTab() As String
            Get
                Return ResourceManager.GetString("sDesignerTab", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sNoUpdatePrivileges() As String
            Get
                Return ResourceManager.GetString("sNoUpdatePrivileges", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sUser() As String
            Get
                Return ResourceManager.GetString("sUser", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
