' Defines four ArcMap commands, each exposed to COM, that act on the Task Assistant dockable
' window. Each command builds its own TaskAssistantDockWinHelper from the application hook in
' OnCreate. Until OnCreate has run, Enabled returns False and OnClick does nothing. Enabled reads
' the helper's initialization flag, workflow nodes, customize mode and extension state. OnClick
' forwards to one method on the helper's TAFormInternal and logs any exception instead of letting
' it reach ArcMap.
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.CatalogUI
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.esriSystem
Imports Esri.Dorvito.Common.IO.IOSupport
Imports Esri.Dorvito.Common.Logging
Imports Esri.Dorvito.ArcGIS.Framework
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports Esri.Dorvito.Apps.TaskAssistantSDK

''' <summary>
''' ComClass takes its COM identity from the three GUID constants below, so changing any of them
''' registers the command as a different COM class.
''' </summary>
<ComClass(TaskAssistantDockWinPropertiesCMD.ClassId, TaskAssistantDockWinPropertiesCMD.InterfaceId, TaskAssistantDockWinPropertiesCMD.EventsId)> _
Public Class TaskAssistantDockWinPropertiesCMD
    Inherits DorvitoBaseCommand

    Public Const ClassId As String = "3D6DA7AA-8680-4188-8EB1-BA125FF7B080"
    Public Const InterfaceId As String = "10509240-82FC-4ddf-BD04-4B9C566CC447"
    Public Const EventsId As String = "B6AFF263-F626-43d6-BDF9-D06451826D33"

#Region "COM Registration Function(s)"
  <ComRegisterFunction(), ComVisibleAttribute(False)> _
  Public Shared Sub RegisterFunction(ByVal regKey As String)
    ' Adds the class to the ArcMap commands component category through the ADF CATID helper, which
    ' is how ArcMap finds the command when listing commands for customization.
    MxCommands.Register(regKey)
  End Sub

  <ComUnregisterFunctionAttribute(), ComVisibleAttribute(False)> _
  Public Shared Sub UnregisterFunction(ByVal regKey As String)
    MxCommands.Unregister(regKey)
  End Sub
#End Region

    ''' <summary>
    ''' Fills the base-class fields that ArcMap reads for display; m_name must stay unique among
    ''' commands, while the resource strings can be localized.
    ''' </summary>
    Public Sub New()
        m_category = "Task Manager" 'localizable text
        m_name = "DockWinStepPropertiesCmd"  'unique id, non-localizable (e.g. "MyCategory_MyCommand")
        m_caption = My.Resources.sCmdPropertiesCaption
        m_message = My.Resources.sCmdPropertiesMessage
        m_toolTip = My.Resources.sCmdPropertiesTooltip
        ' Loads the command's toolbar image through the base class by resource file name.
        m_bitmap = GetBitmap("WorkflowFileProperties16.png")
    End Sub

    ''' <summary>
    ''' Remains Nothing until OnCreate runs, which is why Enabled and OnClick both test it first.
    ''' </summary>
    Private m_hlpr As TaskAssistantDockWinHelper
    Public Overrides Sub OnCreate(ByVal hook As Object)
        MyBase.OnCreate(hook)

        ' The cast requires the hook to implement IApplication; any other hook object makes CType
        ' throw here.
        m_hlpr = New TaskAssistantDockWinHelper(CType(hook, ESRI.ArcGIS.Framework.IApplication))

    End Sub

    Public Overrides ReadOnly Property Enabled() As Boolean
        Get
            ' AndAlso stops at the first False, so TAFormInternal is touched only once the helper
            ' is initialized and has workflow nodes.
            If Not m_hlpr Is Nothing Then

                ' Enabled only after the assistant is initialized, while it has workflow nodes and
                ' its extension is enabled.
                Return CType(m_hlpr, ITaskAssistantHelper).IsTAInitialized AndAlso CType(m_hlpr, ITaskAssistantControl).HasWorkflowNodes AndAlso m_hlpr.TAFormInternal.IsExtensionEnabled
            Else
                Return False
            End If
        End Get
    End Property

    Public Overrides Sub OnClick()
        If Not m_hlpr Is Nothing Then
            Try
                ' An exception from the properties dialog is logged and swallowed, so the only
                ' trace of a failure is the log entry.
                m_hlpr.TAFormInternal.WorkflowProperties()
            Catch ex As Exception
                LogException("Exception showing workflow properties: ", ex)
            End Try
        End If
    End Sub
End Class


''' <summary>
''' Writes its COM GUIDs inline rather than through constants. Its registration functions are empty,
''' so COM registration does not add it to the ArcMap command category as the other three commands
''' are added. No bitmap is set in the constructor.
''' </summary>
<ComClass("6accc9b0-9dcd-4a19-a94b-5a7dccb56489", "d54e8d17-4872-4e03-a179-a981bb29ac7d", "7ac3ec0a-6810-4763-96e0-bbab39e79477")> _
Public Class TaskAssistantDockWinConfigFileCMD
    Inherits DorvitoBaseCommand
#Region "COM Registration Function(s)"
    <ComRegisterFunction(), ComVisibleAttribute(False)> _
    Public Shared Sub RegisterFunction(ByVal regKey As String)
    End Sub

    <ComUnregisterFunctionAttribute(), ComVisibleAttribute(False)> _
    Public Shared Sub UnregisterFunction(ByVal regKey As String)
    End Sub
#End Region

    Public Sub New()
        m_category = "Task Manager" 'localizable text
        m_name = "DockWinConfigFileBuilder"  'unique id, non-localizable (e.g. "MyCategory_MyCommand")
        m_caption = My.Resources.sCmdConfigFileCaption
        m_message = My.Resources.sCmdConfigFileMessage
        m_toolTip = My.Resources.sCmdConfigFileTooltip
    End Sub

    ''' <summary>
    ''' Set in OnCreate; Nothing before that, which makes Enabled return False and OnClick skip its
    ''' work.
    ''' </summary>
    Private m_Hlpr As TaskAssistantDockWinHelper

    Public Overrides Sub OnCreate(ByVal hook As Object)
        MyBase.OnCreate(hook)

        m_Hlpr = New TaskAssistantDockWinHelper(CType(hook, ESRI.ArcGIS.Framework.IApplication))

    End Sub

    Public Overrides ReadOnly Property Enabled() As Boolean
        Get
            If Not m_Hlpr Is Nothing Then
                ' The outer test keeps TAFormInternal from being read before the assistant is
                ' initialized.
                If CType(m_Hlpr, ITaskAssistantHelper).IsTAInitialized Then

                    ' Checked only once the assistant is initialized. It needs customize mode and the
                    ' extension enabled, but not any workflow nodes.
                    Return m_Hlpr.TAFormInternal.TaskAssistantControl.Mode = TaskAssistant.enumTAMode.modeCustomize And m_Hlpr.TAFormInternal.IsExtensionEnabled

                Else
                    ' At this point IsTAInitialized is known to be False, so this branch always
                    ' returns False.
                    Return CType(m_Hlpr, ITaskAssistantHelper).IsTAInitialized
                End If


            Else
                Return False
            End If
        End Get
    End Property

    Public Overrides Sub OnClick()
        If Not m_Hlpr Is Nothing Then
            Try
                ' A failed save is logged and not rethrown, so the user gets no error dialog from
                ' this command.
                m_Hlpr.TAFormInternal.SaveConfigFile("")
            Catch ex As Exception
                LogException("Exception writing config file: ", ex)
            End Try
        End If
    End Sub

End Class

''' <summary>
''' The three GUID constants below set this command's COM identity through ComClass.
''' </summary>
<ComClass(TaskAssistantDockWinStepBuilderCMD.ClassId, TaskAssistantDockWinStepBuilderCMD.InterfaceId, TaskAssistantDockWinStepBuilderCMD.EventsId)> _
Public Class TaskAssistantDockWinStepBuilderCMD
    Inherits DorvitoBaseCommand

    Public Const ClassId As String = "5c2ea8c2-3dd5-4fc4-9fcc-ed661ca8360b"
    Public Const InterfaceId As String = "89baf69b-6982-4da6-b5ab-383622c1de53"
    Public Const EventsId As String = "a02d4913-46d1-44a2-98b1-af26998e470f"

#Region "COM Registration Function(s)"
  <ComRegisterFunction(), ComVisibleAttribute(False)> _
  Public Shared Sub RegisterFunction(ByVal regKey As String)
    ' Registers the class in the ArcMap commands category so the step builder can be found when
    ' customizing.
    MxCommands.Register(regKey)
  End Sub

  <ComUnregisterFunctionAttribute(), ComVisibleAttribute(False)> _
  Public Shared Sub UnregisterFunction(ByVal regKey As String)
    MxCommands.Unregister(regKey)
  End Sub
#End Region

    Public Sub New()
        m_category = "Task Manager" 'localizable text
        m_name = "DockWinStepBuilderCmd"  'unique id, non-localizable (e.g. "MyCategory_MyCommand")
        m_caption = My.Resources.sCmdStepBuilderCaption
        m_message = My.Resources.sCmdStepBuilderMessage
        m_toolTip = My.Resources.sCmdStepBuilderTooltip
        m_bitmap = GetBitmap("StepBuilder16.png")
    End Sub

    ''' <summary>
    ''' Created in OnCreate; the Nothing checks in Enabled and OnClick guard the time before that
    ''' call.
    ''' </summary>
    Private m_hlpr As TaskAssistantDockWinHelper

    Public Overrides Sub OnCreate(ByVal hook As Object)
        MyBase.OnCreate(hook)

        m_hlpr = New TaskAssistantDockWinHelper(CType(hook, ESRI.ArcGIS.Framework.IApplication))

    End Sub

    Public Overrides ReadOnly Property Enabled() As Boolean
        Get

            If Not m_hlpr Is Nothing Then
                ' The inner checks read TAFormInternal, so they run only once initialization is
                ' confirmed.
                If CType(m_hlpr, ITaskAssistantHelper).IsTAInitialized Then

                    ' Stricter than the config file command: it also needs workflow nodes, along
                    ' with customize mode and the extension enabled.
                    Return m_hlpr.TAFormInternal.TaskAssistantControl.Mode = TaskAssistant.enumTAMode.modeCustomize And CType(m_hlpr, ITaskAssistantControl).HasWorkflowNodes And m_hlpr.TAFormInternal.IsExtensionEnabled
                Else
                    ' IsTAInitialized is False in this branch, so the result is always False.
                    Return CType(m_hlpr, ITaskAssistantHelper).IsTAInitialized
                End If
            Else
                Return False
            End If


        End Get
    End Property

    Public Overrides Sub OnClick()
        If Not m_hlpr Is Nothing Then
            Try
                ' Builds a step from the current map document and adds it to the Task Assistant;
                ' errors are logged and swallowed.
                m_hlpr.TAFormInternal.AddStepFromMXDToTaskAssistant()
            Catch ex As Exception
                LogException("Exception adding new step to Task Assistant: ", ex)
            End Try
        End If
    End Sub
End Class


''' <summary>
''' Its COM identity comes from the GUID constants below, so keep them unchanged if existing
''' registrations must still match.
''' </summary>
<ComClass(TaskAssistantDocWinResetCMD.ClassId, TaskAssistantDocWinResetCMD.InterfaceId, TaskAssistantDocWinResetCMD.EventsId)> _
 Public Class TaskAssistantDocWinResetCMD
    Inherits DorvitoBaseCommand

    Public Const ClassId As String = "37C7B5AB-596C-4758-95FF-AD88F31FCE5E"
    Public Const InterfaceId As String = "DAD26574-F2C8-4863-B611-6CED79A984D1"
    Public Const EventsId As String = "7805E8BF-DA95-465C-A762-7C8EF5DDA2A1"

#Region "COM Registration Function(s)"
    <ComRegisterFunction(), ComVisibleAttribute(False)> _
    Public Shared Sub RegisterFunction(ByVal regKey As String)
        ' Registers the reset command in the ArcMap commands category through the same ADF helper
        ' as the other registered commands.
        MxCommands.Register(regKey)
    End Sub

    <ComUnregisterFunctionAttribute(), ComVisibleAttribute(False)> _
    Public Shared Sub UnregisterFunction(ByVal regKey As String)
        MxCommands.Unregister(regKey)
    End Sub
#End Region

    Public Sub New()
        m_category = "Task Manager" 'localizable text
        m_name = "DockWinResetCmd"  'unique id, non-localizable (e.g. "MyCategory_MyCommand")
        m_caption = My.Resources.sCmdResetCaption
        m_message = My.Resources.sCmdResetMessage
        m_toolTip = My.Resources.sCmdResetTooltip
        ' The image is loaded by file name through the base class, as in the other commands that
        ' set a bitmap.
        m_bitmap = GetBitmap("WorkflowFileReset16.png")
    End Sub

    Private m_hlpr As TaskAssistantDockWinHelper

    Public Overrides Sub OnCreate(ByVal hook As Object)
        MyBase.OnCreate(hook)
        ' Each command creates its own helper from the same hook; the cast fails if the hook is
        ' not an IApplication.
        m_hlpr = New TaskAssistantDockWinHelper(CType(hook, ESRI.ArcGIS.Framework.IApplication))
    End Sub

    Public Overrides ReadOnly Property Enabled() As Boolean
        Get
            ' Without a helper, OnCreate has not yet run, so the command stays disabled.
            If Not m_hlpr Is Nothing Then
                ' Same condition as the properties command: initialized, with workflow nodes and
                ' the extension enabled.
                Return CType(m_hlpr, ITaskAssistantHelper).IsTAInitialized AndAlso CType(m_hlpr, ITaskAssistantControl).HasWorkflowNodes AndAlso m_hlpr.TAFormInternal.IsExtensionEnabled
            Else
                Return False
            End If
        End Get
    End Property

    Public Overrides Sub OnClick()
        If Not m_hlpr Is Nothing Then
            Try
                ' Resets the workflows through the form; an exception is written to the log rather
                ' than rethrown.
                m_hlpr.TAFormInternal.ResetWorkflows()
            Catch ex As Exception
                LogException("Exception resetting workflows: ", ex)
            End Try
        End If
    End Sub
End Class
