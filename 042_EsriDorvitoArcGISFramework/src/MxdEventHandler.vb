Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports Esri.Dorvito.ArcGIS.ArcGISCommon
Imports Esri.Dorvito.Common.Logging

''' <summary>
''' An Mxd (MapDocument) event handler.  This class delivers events based on changes 
''' in the Mxd (MapDocument) and ArcMap applications.
''' </summary>
Public Class MxdEventHandler
  ''' <summary>
  ''' Member of the IApplication interface associated with host application.
  ''' </summary>
  Private m_ipApp As IApplication
  ''' <summary>
  ''' Member of the ArcMap MxDocument interface associated with host application.
  ''' </summary>
  Private m_MxDoc As MxDocument
  ''' <summary>
  ''' Member of the Map interface associated with host application.
  ''' </summary>
  Private m_Map As Map
  ''' <summary>
  ''' Flag indicating whether a document is open in the host application.
  ''' </summary>
  Private m_bDocOpen As Boolean
  ' wire events for map document
  ''' <summary>
  ''' Lister that acts on new document 
  ''' </summary>
  Private mdDocEventsNewDoc As IDocumentEvents_NewDocumentEventHandler
  ''' <summary>
  ''' Lister that acts on open document 
  ''' </summary>
  Private mdDocEventsOpenDoc As IDocumentEvents_OpenDocumentEventHandler
  ''' <summary>
  ''' Lister that acts on close document 
  ''' </summary>
  Private mdDocEventsCloseDoc As IDocumentEvents_CloseDocumentEventHandler
  ''' <summary>
  ''' Lister that acts on active view changes
  ''' </summary>
  Private mdDocEventsActiveViewChanged As IDocumentEvents_ActiveViewChangedEventHandler
  ''' <summary>
  ''' Lister that acts on when maps are changing in the mxd
  ''' </summary>
  Private mdDocEventsMapsChanged As IDocumentEvents_MapsChangedEventHandler

  ' wire events for map in document
  ''' <summary>
  ''' Lister that acts on add of an item to the map in the mxd
  ''' </summary>
  Private mdViewEventsItemAdded As IActiveViewEvents_ItemAddedEventHandler
  ''' <summary>
  ''' Lister that acts on delete events to the map in the mxd
  ''' </summary>
  Private mdViewEventsItemDeleted As IActiveViewEvents_ItemDeletedEventHandler
  ''' <summary>
  ''' Lister that acts on focus change events to the map in the mxd
  ''' </summary>
  Private mdViewEventsMapChanged As IActiveViewEvents_FocusMapChangedEventHandler
  ''' <summary>
  ''' Lister that acts on clear contents events to the map in the mxd
  ''' </summary>
  Private mdViewEventsContentsCleared As IActiveViewEvents_ContentsClearedEventHandler
  ''' <summary>
  ''' Lister that acts on changed contents events to the map in the mxd
  ''' </summary>
  Private mdViewEventsContentsChanged As IActiveViewEvents_ContentsChangedEventHandler
  ''' <summary>
  ''' Lister that acts on change selection events to the map in the mxd
  ''' </summary>
  Private mdViewEventsSelectionChanged As IActiveViewEvents_SelectionChangedEventHandler

    ''' <summary>
    ''' Listens to the application's document and to its focus map.
    ''' </summary>
    Public Sub New(ByVal ipApp As IApplication)
        m_ipApp = ipApp
        mdDocEventsNewDoc = AddressOf DocumentEventsNewDocument
        mdDocEventsOpenDoc = AddressOf DocumentEventsOpenDocument
        mdDocEventsCloseDoc = AddressOf DocumentEventsCloseDocument
        mdDocEventsActiveViewChanged = AddressOf DocumentEventsActiveViewChanged
        mdDocEventsMapsChanged = AddressOf DocumentEventsMapsChanged
        mdViewEventsItemAdded = AddressOf ActiveViewEventsItemAdded
        mdViewEventsItemDeleted = AddressOf ActiveViewEventsItemDeleted
        mdViewEventsMapChanged = AddressOf ActiveViewEventsFocusMapChanged
        mdViewEventsContentsCleared = AddressOf ActiveViewEventsContentsCleared
        mdViewEventsContentsChanged = AddressOf ActiveViewEventsContentsChanged
        mdViewEventsSelectionChanged = AddressOf ActiveViewEventsSelectionChanged
        WireUpDocumentEvents()
        If m_ipApp.Document IsNot Nothing Then WireUpActiveViewEvents()
    End Sub

#Region "Events"

#Region "IDocumentEvents"
    ''' <summary>
    ''' Event delegate definition for the document events
    ''' </summary>
    ''' <param name="sender">the object which is the sender of the event</param>
    ''' <param name="e">arguments of the event</param>
 Public Event DocumentEvents_NewDocument(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Event delegate definition for the document events
    ''' </summary>
    ''' <param name="sender">the object which is the sender of the event</param>
    ''' <param name="e">arguments of the event</param>
  Public Event DocumentEvents_OpenDocument(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Event delegate definition for the document events
    ''' </summary>
    ''' <param name="sender">the object which is the sender of the event</param>
    ''' <param name="e">arguments of the event</param>
  Public Event DocumentEvents_CloseDocument(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Event delegate definition for the document events
    ''' </summary>
    ''' <param name="sender">the object which is the sender of the event</param>
    ''' <param name="e">arguments of the event</param>
  Public Event DocumentEvents_ActiveViewChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Event delegate definition for the document events
    ''' </summary>
    ''' <param name="sender">the object which is the sender of the event</param>
    ''' <param name="e">arguments of the event</param>
  Public Event DocumentEvents_MapsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region "IActiveViewEvents"
    ''' <summary>
    ''' Event delegate definition for the IActiveViewEvents events
    ''' </summary>
    ''' <param name="sender">the object which is the sender of the event</param>
    ''' <param name="e">an ActiveViewEventArgs object that contains the event data</param>
  Public Event ActiveViewEvents_ItemAdded(ByVal sender As Object, ByVal e As ActiveViewEventArgs)
    ''' <summary>
    ''' Event delegate definition for the IActiveViewEvents events
    ''' </summary>
    ''' <param name="sender">the object which is the sender of the event</param>
    ''' <param name="e">an ActiveViewEventArgs object that contains the event data</param>
  Public Event ActiveViewEvents_ItemDeleted(ByVal sender As Object, ByVal e As ActiveViewEventArgs)
    ''' <summary>
    ''' Event delegate definition for the IActiveViewEvents events
    ''' </summary>
    ''' <param name="sender">the object which is the sender of the event</param>
    ''' <param name="e">arguments of the event</param>
  Public Event ActiveViewEvents_FocusMapChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Event delegate definition for the IActiveViewEvents events
    ''' </summary>
    ''' <param name="sender">the object which is the sender of the event</param>
    ''' <param name="e">arguments of the event</param>
  Public Event ActiveViewEvents_ContentsCleared(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Event delegate definition for the IActiveViewEvents events
    ''' </summary>
    ''' <param name="sender">the object which is the sender of the event</param>
    ''' <param name="e">arguments of the event</param>
  Public Event ActiveViewEvents_ContentsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Event delegate definition for the IActiveViewEvents events
    ''' </summary>
    ''' <param name="sender">the object which is the sender of the event</param>
    ''' <param name="e">arguments of the event</param>
  Public Event ActiveViewEvents_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#End Region

#Region "Wire Up Events"
    ''' <summary>
    ''' Attaches listeners to host app so as to be notified when IDocumentEvents are raised
    ''' </summary>
  Private Sub WireUpDocumentEvents()
    ' With no document, nothing is attached and m_MxDoc keeps its previous value.
    If (m_ipApp.Document IsNot Nothing) Then
      Log("WireUpDocumentEvents")

      ' This cast sits outside the Try blocks. A document that is not an MxDocument throws here
      ' and the exception reaches the caller.
      Me.m_MxDoc = CType(m_ipApp.Document, MxDocument)

      ' Each subscription has its own Try, so one failure does not stop the remaining ones.
      ' Failures are only logged, and the caller cannot tell which events are attached.
      Try
        AddHandler CType(Me.m_MxDoc, IDocumentEvents_Event).NewDocument, mdDocEventsNewDoc
      Catch ex As Exception
        LogException("WireUpDocumentEvents, NewDocument exception: ", ex)
      End Try
      Try
        AddHandler CType(Me.m_MxDoc, IDocumentEvents_Event).OpenDocument, mdDocEventsOpenDoc
      Catch ex As Exception
        LogException("WireUpDocumentEvents, OpenDocument exception: ", ex)
      End Try
      Try
        AddHandler CType(Me.m_MxDoc, IDocumentEvents_Event).CloseDocument, mdDocEventsCloseDoc
      Catch ex As Exception
        LogException("WireUpDocumentEvents, CloseDocument exception: ", ex)
      End Try
      Try
        AddHandler CType(Me.m_MxDoc, IDocumentEvents_Event).ActiveViewChanged, mdDocEventsActiveViewChanged
      Catch ex As Exception
        LogException("WireUpDocumentEvents, ActiveViewChanged exception: ", ex)
      End Try
      Try
        AddHandler CType(Me.m_MxDoc, IDocumentEvents_Event).MapsChanged, mdDocEventsMapsChanged
      Catch ex As Exception
        LogException("WireUpDocumentEvents, MapsChanged exception: ", ex)
      End Try
    End If
  End Sub

    ''' <summary>
    ''' Attaches listeners to host app so as to be notified when IActiveViewEvents are raised
    ''' </summary>
    Private Sub WireUpActiveViewEvents()
    Dim mxDocument As IMxDocument
    ' If Document is Nothing, mxDocument is Nothing and reading FocusMap on the next line throws a
    ' NullReferenceException.
    mxDocument = CType(m_ipApp.Document, IMxDocument)

    ' When there is no focus map, nothing is wired and m_Map keeps its value.
    If (mxDocument.FocusMap IsNot Nothing) Then
      ' Skipping when the focus map is already wired keeps a second AddHandler from subscribing
      ' the same delegates again, which would raise every map event twice.
      If (m_Map IsNot mxDocument.FocusMap) Then
        Log("WireUpActiveViewEvents")
        ' m_Map is recorded before any handler is attached, so if some of the subscriptions below
        ' fail, a later call for the same focus map will not retry them.
        m_Map = CType(mxDocument.FocusMap, Map)
        ' Each subscription has its own Try, so a failure on one map event still lets the others
        ' attach. The failure is only logged.
        Try
          'IActiveViewEvents Interface
          'Connect in order to receive notification when a layer has been added to the display or tracked selected
          AddHandler CType(m_Map, IActiveViewEvents_Event).ItemAdded, mdViewEventsItemAdded
        Catch ex As Exception
          LogException("WireUpActiveViewEvents, ItemAdded exception: ", ex)
        End Try

        Try
          'Connect in order to receive notification when a layer has been deleted
          AddHandler CType(m_Map, IActiveViewEvents_Event).ItemDeleted, mdViewEventsItemDeleted
        Catch ex As Exception
          LogException("WireUpActiveViewEvents, ItemDeleted exception: ", ex)
        End Try

        Try
          'Connect in order to receive notification when the focus map 
          ' has changed
          AddHandler CType(m_Map, IActiveViewEvents_Event).FocusMapChanged, mdViewEventsMapChanged
        Catch ex As Exception
          LogException("WireUpActiveViewEvents, FocusMapChanged exception: ", ex)
        End Try

        Try
          'Connect in order to receive notification when the map 
          'has changed from the occurance of ClearFlashedFeatures
          AddHandler CType(m_Map, IActiveViewEvents_Event).ContentsCleared, mdViewEventsContentsCleared
        Catch ex As Exception
          LogException("WireUpActiveViewEvents, ContentsCleared exception: ", ex)
        End Try

        'Connect in order to receive notification when the map 
        'has changed
        Try
          AddHandler CType(m_Map, IActiveViewEvents_Event).ContentsChanged, mdViewEventsContentsChanged
        Catch ex As Exception
          LogException("WireUpActiveViewEvents, ContentsChanged exception: ", ex)
        End Try

        'Connect in order to receive notification when the selection 
        'has changed
        Try
          AddHandler CType(m_Map, IActiveViewEvents_Event).SelectionChanged, mdViewEventsSelectionChanged
        Catch ex As Exception
          LogException("WireUpActiveViewEvents, SelectionChanged exception: ", ex)
        End Try
      End If
    End If
  End Sub
#End Region

#Region "Clear Events"
    ''' <summary>
    ''' Detaches listeners to host app so as to be no longer notified by IActiveViews
    ''' </summary>
    Private Sub ClearActiveViewEvents()
    ' Handlers are detached from m_Map, the map they were attached to. If no map is wired,
    ' nothing is detached.
    Dim pMap As IMap = m_Map

    If (pMap IsNot Nothing) Then
      ' Resetting m_Map lets the next WireUpActiveViewEvents pass its identity check and attach
      ' again, even when the focus map has not changed.
      m_Map = Nothing
      Log("ClearActiveViewEvents")

      ' Each removal has its own Try, so a failure on one event still lets the others detach. The
      ' failure is only logged.
      Try
        RemoveHandler CType(pMap, IActiveViewEvents_Event).ItemAdded, mdViewEventsItemAdded
      Catch ex As Exception
        LogException("ClearActiveViewEvents, ItemAdded exception: ", ex)
      End Try

      Try
        RemoveHandler CType(pMap, IActiveViewEvents_Event).ItemDeleted, mdViewEventsItemDeleted
      Catch ex As Exception
        LogException("ClearActiveViewEvents, ItemDeleted exception: ", ex)
      End Try

      Try
        RemoveHandler CType(pMap, IActiveViewEvents_Event).FocusMapChanged, mdViewEventsMapChanged
      Catch ex As Exception
        LogException("ClearActiveViewEvents, FocusMapChanged exception: ", ex)
      End Try

      Try
        RemoveHandler CType(pMap, IActiveViewEvents_Event).ContentsCleared, mdViewEventsContentsCleared
      Catch ex As Exception
        LogException("ClearActiveViewEvents, ContentsCleared exception: ", ex)
      End Try

      Try
        RemoveHandler CType(pMap, IActiveViewEvents_Event).ContentsChanged, mdViewEventsContentsChanged
      Catch ex As Exception
        LogException("ClearActiveViewEvents, ContentsChanged exception: ", ex)
      End Try

      Try
        RemoveHandler CType(pMap, IActiveViewEvents_Event).SelectionChanged, mdViewEventsSelectionChanged
      Catch ex As Exception
        LogException("ClearActiveViewEvents, SelectionChanged exception: ", ex)
      End Try
    End If
  End Sub
#End Region

#Region "Event handlers for Application and Document events"
    ''' <summary>
    ''' Handler for IDocumentEvents NewDocument event
    ''' </summary>
    Private Sub DocumentEventsNewDocument()
    m_bDocOpen = True

    ' Map handlers are attached before the public event is raised, so subscribers that change the
    ' new document's map from their handler already receive ItemAdded and similar events.
    WireUpActiveViewEvents()
    OnIDocumentEvents_NewDocument(EventArgs.Empty)
  End Sub

    ''' <summary>
    ''' Handler for IDocumentEvents OpenDocument event
    ''' </summary>
    Private Sub DocumentEventsOpenDocument()
    m_bDocOpen = True

    ' Map handlers are attached before the public event is raised, so subscribers that change the
    ' opened document's map from their handler already receive the map events.
    WireUpActiveViewEvents()
    OnIDocumentEvents_OpenDocument(EventArgs.Empty)
  End Sub

    ''' <summary>
    ''' Handler for IDocumentEvents CloseDocument event
    ''' </summary>
    Private Sub DocumentEventsCloseDocument()
    m_bDocOpen = False
    ' Map handlers are detached before CloseDocument is raised, so map changes made during or
    ' after close are not forwarded.
    ClearActiveViewEvents()
    OnIDocumentEvents_CloseDocument(EventArgs.Empty)
  End Sub

    ''' <summary>
    ''' Handler for IDocumentEvents ActiveViewChanged event
    ''' </summary>
    Private Sub DocumentEventsActiveViewChanged()
    ' ActiveViewChanged is ignored until a NewDocument or OpenDocument has set m_bDocOpen, and
    ' again after CloseDocument clears it. No rewiring or public event happens then.
    If m_bDocOpen Then
      ' Clearing must come before wiring. ClearActiveViewEvents resets m_Map, so
      ' WireUpActiveViewEvents then attaches to the current focus map instead of skipping it as
      ' already wired.
      ClearActiveViewEvents()
      WireUpActiveViewEvents()
      OnIDocumentEvents_ActiveViewChanged(EventArgs.Empty)
    End If
  End Sub

    ''' <summary>
    ''' Handler for IDocumentEvents MapsChanged event
    ''' </summary>
    Private Sub DocumentEventsMapsChanged()
    ' Unlike ActiveViewChanged, this is not gated by m_bDocOpen and does not rewire the map
    ' handlers. It only forwards the notification.
    OnIDocumentEvents_MapsChanged(EventArgs.Empty)
  End Sub
#End Region

#Region "Event handlers for IActiveView"
    ''' <summary>
    ''' Handler for IActiveViewEvents ItemAdded event
    ''' </summary>
    ''' <param name="item"></param>
    Private Sub ActiveViewEventsItemAdded(ByVal item As Object)
    Dim mxDocument As IMxDocument
    mxDocument = CType(m_ipApp.Document, IMxDocument)
    ' The view is read from the document when the event arrives, so the arguments carry the
    ' document's active view at that moment, not the object that raised the event.
    OnIActiveViewEvents_ItemAdded(New ActiveViewEventArgs(mxDocument.ActiveView, item))
  End Sub

    ''' <summary>
    ''' Handler for IActiveViewEvents ItemDeleted event
    ''' </summary>
    ''' <param name="item"></param>
    Private Sub ActiveViewEventsItemDeleted(ByVal item As Object)
    Dim mxDocument As IMxDocument
    mxDocument = CType(m_ipApp.Document, IMxDocument)
    ' As with ItemAdded, the view is the document's active view when the event arrives. The
    ' deleted item is passed through unchanged.
    OnIActiveViewEvents_ItemDeleted(New ActiveViewEventArgs(mxDocument.ActiveView, item))
  End Sub

    ''' <summary>
    ''' Handler for IActiveViewEvents FocusMapChanged event
    ''' </summary>
    Private Sub ActiveViewEventsFocusMapChanged()
    ' No data about the map is forwarded. Subscribers must query the document themselves.
    OnIActiveViewEvents_FocusMapChanged(EventArgs.Empty)
  End Sub

    ''' <summary>
    ''' Handler for IActiveViewEvents ContentsCleared event
    ''' </summary>
    Private Sub ActiveViewEventsContentsCleared()
    ' No data about the map is forwarded. Subscribers must query the document themselves.
    OnIActiveViewEvents_ContentsCleared(EventArgs.Empty)
  End Sub

    ''' <summary>
    ''' Handler for IActiveViewEvents ContentsChanged event
    ''' </summary>
    Private Sub ActiveViewEventsContentsChanged()
    ' No data about the map is forwarded. Subscribers must query the document themselves.
    OnIActiveViewEvents_ContentsChanged(EventArgs.Empty)
  End Sub

    ''' <summary>
    ''' Handler for IActiveViewEvents SelectionChanged event
    ''' </summary>
    Private Sub ActiveViewEventsSelectionChanged()
    ' No data about the selection is forwarded. Subscribers must query the map themselves.
    OnIActiveViewEvents_SelectionChanged(EventArgs.Empty)
  End Sub
#End Region

#Region "Callback functions for Framework Events"
#Region "IDocumentEvents"
    ''' <summary>
    ''' Handler for the Mxd (MapDocument) object when a new document is started.
    ''' </summary>
    ''' <param name="e">Event arguments.</param>
  Protected Overridable Sub OnIDocumentEvents_NewDocument(ByVal e As System.EventArgs)
    ' These Overridable methods are the only place each public event is raised. An override that
    ' does not call the base method suppresses both the log entry and the event.
    Log("OnIDocumentEvents_NewDocument")
    RaiseEvent DocumentEvents_NewDocument(Me, e)
  End Sub

  ''' <summary>
  ''' Handler for the Mxd (MapDocument) object when a document is opened.
  ''' </summary>
  ''' <param name="e">Event arguments.</param>
  Protected Overridable Sub OnIDocumentEvents_OpenDocument(ByVal e As System.EventArgs)
    ' An override that does not call the base method suppresses the OpenDocument event.
    Log("OnIDocumentEvents_OpenDocument")
    RaiseEvent DocumentEvents_OpenDocument(Me, e)
  End Sub

    ''' <summary>
    ''' Handler for the Mxd (MapDocument) object when a document is closed.
    ''' </summary>
    ''' <param name="e">Event arguments.</param>
    Protected Overridable Sub OnIDocumentEvents_CloseDocument(ByVal e As System.EventArgs)
    ' An override that does not call the base method suppresses the CloseDocument event, which is
    ' raised after the map handlers are detached.
    Log("OnIDocumentEvents_CloseDocument")
    RaiseEvent DocumentEvents_CloseDocument(Me, e)
  End Sub

  ''' <summary>
  ''' Handler for the Mxd (MapDocument) object when an view is activated, 
  ''' mouse click in view, or selected and the code is run.
  ''' </summary>
  ''' <param name="e">Event arguments.</param>
  Protected Overridable Sub OnIDocumentEvents_ActiveViewChanged(ByVal e As System.EventArgs)
    ' Only reached while m_bDocOpen is True and after the map handlers have been rewired.
    Log("OnIDocumentEvents_ActiveViewChanged")
    RaiseEvent DocumentEvents_ActiveViewChanged(Me, e)
  End Sub

    ''' <summary>
    ''' Handler for the Mxd (MapDocument) object when the maps in the document have changed.
    ''' </summary>
    ''' <param name="e">Event arguments.</param>
    Protected Overridable Sub OnIDocumentEvents_MapsChanged(ByVal e As System.EventArgs)
    ' An override that does not call the base method suppresses the MapsChanged event.
    Log("OnIDocumentEvents_MapsChanged")
    RaiseEvent DocumentEvents_MapsChanged(Me, e)
  End Sub
#End Region

#Region "IActiveView"
    ''' <summary>
    ''' Handler for when a layer is added. This can also be handled in IDocumentEvents_MapsChanged;
    ''' however, ItemAdded is called when a layer is added to a map, whereas MapsChanged is only 
    ''' called when a map is given focus.
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overridable Sub OnIActiveViewEvents_ItemAdded(ByVal e As ActiveViewEventArgs)
    ' An override that does not call the base method suppresses the ItemAdded event.
    Log("OnIActiveViewEvents_ItemAdded")
    RaiseEvent ActiveViewEvents_ItemAdded(Me, e)
  End Sub

    ''' <summary>
    ''' Handler for when a layer is deleted from a Map.
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overridable Sub OnIActiveViewEvents_ItemDeleted(ByVal e As ActiveViewEventArgs)
    ' An override that does not call the base method suppresses the ItemDeleted event.
    Log("OnIActiveViewEvents_ItemDeleted")
    RaiseEvent ActiveViewEvents_ItemDeleted(Me, e)
  End Sub

    ''' <summary>
    ''' Handler for when a map is selected on which to set focus.
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overridable Sub OnIActiveViewEvents_FocusMapChanged(ByVal e As System.EventArgs)
    ' An override that does not call the base method suppresses the FocusMapChanged event.
    Log("OnIActiveViewEvents_FocusMapChanged")
    RaiseEvent ActiveViewEvents_FocusMapChanged(Me, e)
  End Sub

    ''' <summary>
    ''' Handler for when the map is cleared of all data.
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overridable Sub OnIActiveViewEvents_ContentsCleared(ByVal e As System.EventArgs)
    ' An override that does not call the base method suppresses the ContentsCleared event.
    Log("OnIActiveViewEvents_ContentsCleared")
    RaiseEvent ActiveViewEvents_ContentsCleared(Me, e)
  End Sub

    ''' <summary>
    ''' Handler for when the contents of the Map have changed.
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overridable Sub OnIActiveViewEvents_ContentsChanged(ByVal e As System.EventArgs)
    ' An override that does not call the base method suppresses the ContentsChanged event.
    Log("OnIActiveViewEvents_ContentsChanged")
    RaiseEvent ActiveViewEvents_ContentsChanged(Me, e)
  End Sub

    ''' <summary>
    ''' Handler for when the selection on the Map has changed.
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overridable Sub OnIActiveViewEvents_SelectionChanged(ByVal e As System.EventArgs)
    ' An override that does not call the base method suppresses the SelectionChanged event.
    Log("OnIActiveViewEvents_SelectionChanged")
    RaiseEvent ActiveViewEvents_SelectionChanged(Me, e)
  End Sub
#End Region
#End Region

#Region "Logging"
    ''' <summary>
    ''' Provides a generic log method
    ''' </summary>
    ''' <param name="sMsg">message to log</param>
  Protected Overridable Sub Log(ByVal sMsg As String)
    ' Every step in this class logs through this method, so overriding it redirects or silences
    ' all of that logging.
    NewLogger.DefaultLogger.Log(sMsg)
  End Sub
    ''' <summary>
    ''' Provides a generic logException method
    ''' </summary>
    ''' <param name="sMsg">message to log</param>
    ''' <param name="ex">exception</param>
  Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
    ' Wiring and unwiring failures are swallowed and reported only here. An override that discards
    ' them hides every failed subscription.
    NewLogger.DefaultLogger.LogException(sMsg, ex)
  End Sub
#End Region

End Class
