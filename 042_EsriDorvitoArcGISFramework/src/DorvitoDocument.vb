' Turns the ArcMap editor's COM events into .NET events that carry typed argument objects.
' EditorEventHandler builds one delegate per editor callback in its constructor, keeps each in a
' field, and attaches them to the editor through the IEditEvents, IEditEvents2 and IEditEvents5
' event interfaces. Each callback wraps the current editor and any event data in an EventArgs
' subclass, then hands it to a protected overridable On method. That method logs the event name
' and raises the matching public event. The argument classes are read-only holders whose values
' are set once in their constructors.
Imports System.Runtime.InteropServices.Marshal
Imports Esri.ArcGIS
Imports Esri.ArcGIS.ArcMapUI
Imports Esri.ArcGIS.Carto
Imports Esri.ArcGIS.Editor
Imports Esri.ArcGIS.esriSystem
Imports Esri.ArcGIS.Framework
Imports Esri.Dorvito.Common.Logging

#Region "Editor Event Subscriptions"

''' <summary>
''' Subclasses can override any On method to intercept, log differently or suppress an event before
''' listeners see it.
''' </summary>
Public Class EditorEventHandler

    ''' <summary>
    ''' The editor and document are read through this helper each time an event fires, so every
    ''' argument object holds the editor as it is at that moment.
    ''' </summary>
    Private mpApp As AppHelper

    ''' <summary>
    ''' Holding each delegate in a field keeps the exact instance that was attached, which is the
    ''' instance RemoveHandler would need in order to detach it.
    ''' </summary>
    Private mdStartEditing As IEditEvents_OnStartEditingEventHandler
    Private mdStopEditing As IEditEvents_OnStopEditingEventHandler
    Private mdStopOperation As IEditEvents2_OnStopOperationEventHandler   'Interface superseded by IEditEvents3
    Private mdStartOperation As IEditEvents2_OnStartOperationEventHandler 'Interface superseded by IEditEvents3
    Private mdSaveEdits As IEditEvents2_OnSaveEditsEventHandler
    Private mdTemplatesAdded As IEditEvents5_OnTemplatesAddedEventHandler
    Private mdTemplatesRemoved As IEditEvents5_OnTemplatesRemovedEventHandler
    Private mdTemplateModified As IEditEvents5_OnTemplateModifiedEventHandler

    ''' <summary>
    ''' Listens to the editor of the application.
    ''' </summary>
    Public Sub New(ByVal ipApp As IApplication)
        ' The helper must exist before WireUpEditorEvents runs, because wiring reads the editor
        ' through it.
        mpApp = New AppHelper(ipApp)
        mdStartEditing = AddressOf EditorEventsOnStartEditing
        mdStopEditing = AddressOf EditorEventsOnStopEditing
        mdStopOperation = AddressOf EditorEvents2OnStopOperation
        mdStartOperation = AddressOf EditorEvents2OnStartOperation
        mdSaveEdits = AddressOf EditorEvents2OnSaveEdits
        mdTemplatesAdded = AddressOf EditorEvents5OnTemplatesAdded
        mdTemplatesRemoved = AddressOf EditorEvents5OnTemplatesRemoved
        mdTemplateModified = AddressOf EditorEvents5OnTemplateModified
        ' All delegate fields are assigned first, since wiring attaches whatever each field holds
        ' at the moment it runs.
        WireUpEditorEvents()
    End Sub

#Region "Editor Event Definitions"

    ' Edit Events
    Public Event EditEvents_StartEditing(ByVal sender As Object, ByVal e As EditorEventArgs) '.OnStartEditing
    Public Event EditEvents_StopEditing(ByVal sender As Object, ByVal e As EditorSaveEventArgs) '.OnStopEditing
    Public Event EditEvents2_StopOperation(ByVal sender As Object, ByVal e As EditorOperationEventArgs) '.OnStopOperation
    Public Event EditEvents2_StartOperation(ByVal sender As Object, ByVal e As EditorEventArgs) '.OnStartOperation
    Public Event EditEvents2_SaveEdits(ByVal sender As Object, ByVal e As EditorEventArgs) '.OnSaveEdits
    Public Event EditEvents5_TemplatesAdded(ByVal sender As Object, ByVal e As EditorTemplateEventArgs) '.OnTemplatesAdded
    Public Event EditEvents5_TemplatesRemoved(ByVal sender As Object, ByVal e As EditorTemplateEventArgs) '.OnTemplatesRemoved
    Public Event EditEvents5_TemplateModified(ByVal sender As Object, ByVal e As EditorTemplateEventArgs) '.OnTemplateModified

#End Region

#Region "On Editor Events"

    ''' <summary>
    ''' The one editor object is cast to three event interfaces, and DirectCast throws if it does
    ''' not implement one of them; a throw partway through leaves only the earlier handlers
    ''' attached.
    ''' </summary>
    Private Sub WireUpEditorEvents()
        Dim ipEditor As IEditor = mpApp.Editor
        AddHandler DirectCast(ipEditor, IEditEvents_Event).OnStartEditing, mdStartEditing
        AddHandler DirectCast(ipEditor, IEditEvents_Event).OnStopEditing, mdStopEditing
        AddHandler DirectCast(ipEditor, IEditEvents2_Event).OnStopOperation, mdStopOperation
        AddHandler DirectCast(ipEditor, IEditEvents2_Event).OnStartOperation, mdStartOperation
        AddHandler DirectCast(ipEditor, IEditEvents2_Event).OnSaveEdits, mdSaveEdits
        AddHandler DirectCast(ipEditor, IEditEvents5_Event).OnTemplatesAdded, mdTemplatesAdded
        AddHandler DirectCast(ipEditor, IEditEvents5_Event).OnTemplatesRemoved, mdTemplatesRemoved
        AddHandler DirectCast(ipEditor, IEditEvents5_Event).OnTemplateModified, mdTemplateModified
    End Sub

    Private Sub EditorEventsOnStartEditing()
        OnEditEvents_StartEditing(New EditorEventArgs(mpApp.Editor))
    End Sub

    ''' <summary>
    ''' The editor's save flag is passed through unchanged and is exposed to listeners as SaveEdits.
    ''' </summary>
    Private Sub EditorEventsOnStopEditing(ByVal bSave As Boolean)
        OnEditEvents_StopEditing(New EditorSaveEventArgs(mpApp.Editor, bSave))
    End Sub

    Private Sub EditorEvents2OnStopOperation()
        ' Listeners receive this empty string whenever the lookup below fails.
        Dim sOperation As String = ""
        Try
            ' The newest operation sits at index Count - 1. With an empty stack the index is
            ' -1 and Item throws, so any failure here leaves sOperation empty instead of
            ' stopping the event.
            sOperation = mpApp.Document.OperationStack.Item(mpApp.Document.OperationStack.Count - 1).MenuString
        Catch ex As Exception
        End Try
        ' With three operations on the stack, Count - 1 = 2 selects the third, so LastOperation is
        ' the menu string of the operation that just finished.
        OnEditEvents2_StopOperation(New EditorOperationEventArgs(mpApp.Editor, sOperation))
    End Sub

    Private Sub EditorEvents2OnStartOperation()
        OnEditEvents2_StartOperation(New EditorEventArgs(mpApp.Editor))
    End Sub

    Private Sub EditorEvents2OnSaveEdits()
        OnEditEvents2_SaveEdits(New EditorEventArgs(mpApp.Editor))
    End Sub

    Private Sub EditorEvents5OnTemplatesAdded(ByVal editTemplates As IArray)
        OnEditEvents5_TemplatesAdded(New EditorTemplateEventArgs(mpApp.Editor, editTemplates))
    End Sub

    Private Sub EditorEvents5OnTemplatesRemoved(ByVal editTemplates As IArray)
        OnEditEvents5_TemplatesRemoved(New EditorTemplateEventArgs(mpApp.Editor, editTemplates))
    End Sub

    ''' <summary>
    ''' The editor reports a single template here, but it is wrapped in a new one-element array so
    ''' that all three template events share EditorTemplateEventArgs; listeners find it at index 0.
    ''' </summary>
    Private Sub EditorEvents5OnTemplateModified(ByVal editTemplate As IEditTemplate)
        Dim templates As IArray = New ArrayClass()
        templates.Add(editTemplate)
        OnEditEvents5_TemplateModified(New EditorTemplateEventArgs(mpApp.Editor, templates))
    End Sub

    ''' <summary>
    ''' Every On method logs before raising, so the log entry appears even when no listener is
    ''' subscribed and RaiseEvent does nothing.
    ''' </summary>
    Protected Overridable Sub OnEditEvents_StartEditing(ByVal e As EditorEventArgs)
        Log("OnEditEvents_StartEditing")
        RaiseEvent EditEvents_StartEditing(Me, e)
    End Sub

    Protected Overridable Sub OnEditEvents_StopEditing(ByVal e As EditorSaveEventArgs)
        Log("OnEditEvents_StopEditing")
        RaiseEvent EditEvents_StopEditing(Me, e)
    End Sub

    ''' <summary>
    ''' The sender passed to listeners is this handler, not the editor; the editor travels in
    ''' e.Editor.
    ''' </summary>
    Protected Overridable Sub OnEditEvents2_StopOperation(ByVal e As EditorOperationEventArgs)
        Log("OnEditEvents2_StopOperation")
        RaiseEvent EditEvents2_StopOperation(Me, e)
    End Sub

    Protected Overridable Sub OnEditEvents2_StartOperation(ByVal e As EditorEventArgs)
        Log("OnEditEvents2_StartOperation")
        RaiseEvent EditEvents2_StartOperation(Me, e)
    End Sub

    Protected Overridable Sub OnEditEvents2_SaveEdits(ByVal e As EditorEventArgs)
        Log("OnEditEvents2_SaveEdits")
        RaiseEvent EditEvents2_SaveEdits(Me, e)
    End Sub

    Protected Overridable Sub OnEditEvents5_TemplatesAdded(ByVal e As EditorTemplateEventArgs)
        Log("OnEditEvents5_TemplatesAdded")
        RaiseEvent EditEvents5_TemplatesAdded(Me, e)
    End Sub

    Protected Overridable Sub OnEditEvents5_TemplatesRemoved(ByVal e As EditorTemplateEventArgs)
        Log("OnEditEvents5_TemplatesRemoved")
        RaiseEvent EditEvents5_TemplatesRemoved(Me, e)
    End Sub

    Protected Overridable Sub OnEditEvents5_TemplateModified(ByVal e As EditorTemplateEventArgs)
        Log("OnEditEvents5_TemplateModified")
        RaiseEvent EditEvents5_TemplateModified(Me, e)
    End Sub

#End Region

    ''' <summary>
    ''' Every On method routes through this overridable call, so a subclass can redirect or silence
    ''' all event logging in one place.
    ''' </summary>
    Protected Overridable Sub Log(sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    ''' <summary>
    ''' Passes both the message and the exception to the default logger, so the logger receives the
    ''' exception object itself and not just its text.
    ''' </summary>
    Protected Overridable Sub LogException(sMsg As String, ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

End Class

#End Region

#Region "EventArg Classes"

''' <summary>
''' Carries the map document to listeners; the value is fixed at construction and exposed read-only.
''' </summary>
Public Class DocumentEventArgs
    Inherits System.EventArgs

    'Fields
    Protected mipMxDoc As IMxDocument

    'Constructor
    Public Sub New(ByVal ipMxDoc As IMxDocument)
        mipMxDoc = ipMxDoc
    End Sub

    'Properties
    Public ReadOnly Property Document() As IMxDocument
        Get
            Return mipMxDoc
        End Get
    End Property

End Class

''' <summary>
''' Pairs an active view with an untyped item whose meaning depends on the code that raises the
''' event; listeners must cast Item themselves.
''' </summary>
Public Class ActiveViewEventArgs
    Inherits System.EventArgs

    'Fields
    Protected mipView As IActiveView
    Protected mItem As Object

    'Constructor
    Public Sub New(ByVal ipView As IActiveView, ByVal item As Object)
        mipView = ipView
        mItem = item
    End Sub

    'Properties
    Public ReadOnly Property ActiveView() As IActiveView
        Get
            Return mipView
        End Get
    End Property

    Public ReadOnly Property Item() As Object
        Get
            Return mItem
        End Get
    End Property

End Class

''' <summary>
''' Base for all editor argument classes; its field is Protected so that subclasses can read the
''' editor they were built with.
''' </summary>
Public Class EditorEventArgs
    Inherits System.EventArgs

    'Fields
    Protected mipEditor As IEditor

    'Constructor
    Public Sub New(ByVal ipEditor As IEditor)
        mipEditor = ipEditor
    End Sub

    'Properties
    Public ReadOnly Property Editor() As IEditor
        Get
            Return mipEditor
        End Get
    End Property
End Class

''' <summary>
''' Adds the save flag given when an edit session stops; it is True when the edits were kept.
''' </summary>
Public Class EditorSaveEventArgs
    Inherits EditorEventArgs

    'Fields
    Protected mbSaveEdits As Boolean

    'Constructor
    Public Sub New(ByVal ipEditor As IEditor, ByVal bSave As Boolean)
        MyBase.New(ipEditor)
        mbSaveEdits = bSave
    End Sub

    'Properties
    Public ReadOnly Property SaveEdits() As Boolean
        Get
            Return mbSaveEdits
        End Get
    End Property

End Class

''' <summary>
''' Adds the menu string of the most recent operation, or an empty string when the handler could not
''' read the operation stack.
''' </summary>
Public Class EditorOperationEventArgs
    Inherits EditorEventArgs

    'Fields
    Protected msLastOperation As String

    'Constructor
    Public Sub New(ByVal ipEditor As IEditor, ByVal sOperation As String)
        MyBase.New(ipEditor)
        msLastOperation = sOperation
    End Sub

    'Properties
    Public ReadOnly Property LastOperation() As String
        Get
            Return msLastOperation
        End Get
    End Property
End Class

''' <summary>
''' Adds the affected edit templates as an IArray; for a modified template the array holds exactly
''' one element.
''' </summary>
Public Class EditorTemplateEventArgs
    Inherits EditorEventArgs

    'Fields
    Protected mTemplates As IArray

    'Constructor
    Public Sub New(ByVal ipEditor As IEditor, ByVal editTemplates As IArray)
        MyBase.New(ipEditor)
        ' The array is stored as given, so listeners see the same IArray instance that the handler
        ' passed in.
        mTemplates = editTemplates
    End Sub

    'Properties
    Public ReadOnly Property EditTemplates() As IArray
        Get
            Return mTemplates
        End Get
    End Property

End Class

#End Region
