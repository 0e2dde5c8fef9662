Imports System
Imports System.Runtime.InteropServices

'ArcGIS
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Framework

Imports Esri.Dorvito.ArcGIS.Framework
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS

'
'    <summary>Toggle command used to show/hide the Task Manager dockable window</summary>
'
<ComClass("b48e21c1-4920-4d89-89cd-adf07b78e940", "584de99f-d522-4c28-8b7a-7f862214f464", "db32b18b-87d2-4265-b964-a2d43db5f5e8")> _
Public Class TaskAssistantShowDockWinCMD
    Inherits DorvitoBaseCommand

#Region "COM Registration Function(s)"

    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' Add custom command to the command category
    ''' </summary>
    ''' --------------------------------------------------------------------------
    <ComRegisterFunction(), ComVisible(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        ' Builds the class key from the type's GUID, for example
        ' "HKEY_CLASSES_ROOT\CLSID\{b48e21c1-4920-4d89-89cd-adf07b78e940}". The doubled braces in
        ' the format string produce literal braces.
        MxCommands.Register(String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID))
    End Sub

    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' Remove custom command from the command category
    ''' </summary>
    ''' --------------------------------------------------------------------------
    <ComUnregisterFunction(), ComVisible(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        MxCommands.Unregister(String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID))
    End Sub

#End Region

    Private m_Hlpr As TaskAssistantDockWinHelper
    Private m_ipHlpr As ITaskAssistantHelper

#Region "Constructor"
    Public Sub New()
        m_category = "Task Manager"
        m_name = "TaskAssistantCmd"
        m_caption = My.Resources.Resources.sCmdShowTaskAssistantCaption
        m_message = My.Resources.Resources.sCmdShowTaskAssistantMessage
        m_toolTip = My.Resources.Resources.sCmdShowTaskAssistantTooltip
        m_bitmap = GetBitmap("TaskAssistantShow16.png")

    End Sub
#End Region


    Public Overrides Sub OnCreate(ByVal hook As [Object])
        Log("ShowDockWinCmd OnCreate")
        MyBase.OnCreate(hook)
        ' This command is designed to toggle the visibility of the Task Assistant dockable window in ArcMap or in the ArcGIS Desktop application.
        '   To properly toggle the window (show only), it is neccessary to explicitly initialize the dockable window programatically.  Use of the 
        '   TaskAssitantDockWinHelper class will hanlde that initialization for us.
        m_Hlpr = New TaskAssistantDockWinHelper(m_App.Application)
        ' The interface reference is kept in a field, so Enabled and OnClick use
        ' ITaskAssistantHelper members without casting each time.
        m_ipHlpr = CType(m_Hlpr, ITaskAssistantHelper)

        'If we have not been initialized, initialize immediately.
        If Not m_ipHlpr.IsTAInitialized Then
            ' Initializing when the command is created means the dockable window is set up before
            ' the first click, so the first toggle can show it.
            m_ipHlpr.InitializeTA()
        End If
        Log("Done ShowDockWinCmd OnCreate")
    End Sub
#Region "Overriden Class Methods"


    Public Overrides ReadOnly Property Enabled() As Boolean
        Get
            ' Both initialization and a form are required. Without a form there is nothing to show
            ' or hide.
            If Not m_ipHlpr.IsTAInitialized Then
                Return False
            Else
                Return m_ipHlpr.TAForm IsNot Nothing
            End If
        End Get

    End Property

    Public Overrides Sub OnClick()
        ' Enabled is checked again, so a click while disabled does nothing. The argument flips the
        ' current visibility: a visible panel is hidden, a hidden one shown.
        If Enabled Then
            m_ipHlpr.ShowTA(Not m_ipHlpr.IsTAVisible)
        End If
    End Sub


#End Region

End Class
