Imports Esri.Dorvito.Common.Logging
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.esriSystem

''' <summary>
''' Wraps a single IContentsView. The constructors choose it as the current view, by name, or by
''' zero-based index.
''' </summary>
Public Class DorvitoContentsView
    Protected mipContentsView As IContentsView
    Public Sub New(ByVal ipContentsView As IContentsView)
        mipContentsView = ipContentsView
    End Sub

    Public Sub New(ByVal ipMxd As IMxDocument)
        Me.New(ipMxd.CurrentContentsView)
    End Sub

    ''' <summary>
    ''' The name is matched ignoring case and the first match wins. ArgumentException is thrown when
    ''' no view has that name.
    ''' </summary>
    Public Sub New(ByVal ipMxd As IMxDocument, ByVal sCaption As String)
        'look for the contents view with the given name
        For i As Integer = 0 To ipMxd.ContentsViewCount - 1
            If ipMxd.ContentsView(i).Name.ToLower.CompareTo(sCaption.ToLower) = 0 Then
                mipContentsView = ipMxd.ContentsView(i)
                Return
            End If
        Next

        Throw New ArgumentException(String.Format(My.Resources.sTOCNotFoundException, sCaption))
    End Sub

    Public Sub New(ByVal ipMxd As IMxDocument, ByVal iIndexFromZero As Integer)
        Me.New(ipMxd.ContentsView(iIndexFromZero))
    End Sub
    Public ReadOnly Property ContentsView() As IContentsView
        Get
            Return Me.mipContentsView
        End Get
    End Property
    Public Sub Refresh(ByVal item As Object)
        Me.mipContentsView.Refresh(item)
    End Sub
    ''' <summary>
    ''' 12.3.3 Refreshes the display of the given layers in the TOC
    ''' </summary>
    ''' <param name="objectsToRefresh">the list of layers or data frames to refresh</param>
    Public Sub Refresh(ByVal objectsToRefresh As System.Collections.IList)
        ' A Nothing list does nothing.
        If Not objectsToRefresh Is Nothing Then
            Dim iter As IEnumerator = objectsToRefresh.GetEnumerator
            ' Items are gathered into one ISet so the view is refreshed once for all of them. An
            ' item that fails to add is logged and skipped, and an empty set causes no refresh.
            Dim ipRefreshSet As ISet = New SetClass()
            While iter.MoveNext
                Try
                    ipRefreshSet.Add(iter.Current())
                Catch ex As Exception
                    LogException("Exception adding object '" & iter.Current().ToString & "' from TOC:", ex)
                End Try
            End While
            If ipRefreshSet.Count > 0 Then
                Me.mipContentsView.Refresh(ipRefreshSet)
            End If
        End If
    End Sub
    ''' <summary>
    ''' 12.3.4 Clear the TOC selection
    ''' </summary>
    ''' <param name="bRefresh">flag specifying whether to update the TOC display or not</param>
    Public Overridable Sub ClearSelection(ByVal bRefresh As Boolean)
        ' SelectedItem is Nothing when nothing is selected, a single object for one item, or an
        ' ISet when several items are selected.
        Dim obj As Object = Me.mipContentsView.SelectedItem
        If obj IsNot Nothing Then
            If TypeOf obj Is ISet Then
                Dim objs As ISet = CType(obj, ISet)
                ' Each member of the set is taken from the view's selection one at a time until
                ' Next returns Nothing.
                obj = objs.Next()
                While obj IsNot Nothing
                    Me.mipContentsView.RemoveFromSelectedItems(obj)
                    obj = objs.Next()
                End While
            Else
                Me.mipContentsView.RemoveFromSelectedItems(obj)
            End If
            If bRefresh Then
                Me.mipContentsView.Refresh(obj)
            End If
        End If
    End Sub
    ''' <summary>
    ''' 12.3.5 Remove layers from the TOC selection
    ''' </summary>
    ''' <param name="ObjectsToRemove">the list of layers to remove</param>
    ''' <param name="bRefresh">flag specifying whether to update the TOC display or not</param>
    Public Overridable Sub RemoveFromSelectedItems(ByVal ObjectsToRemove As System.Collections.IList, ByVal bRefresh As Boolean)
        If Not ObjectsToRemove Is Nothing Then
            Dim ipRefreshSet As ISet = New SetClass()
            ' Only items removed without an exception are added to the set that is refreshed
            ' afterwards.
            Dim iter As IEnumerator = ObjectsToRemove.GetEnumerator()
            While iter.MoveNext
                Try
                    Me.mipContentsView.RemoveFromSelectedItems(iter.Current)
                    ipRefreshSet.Add(iter.Current)
                Catch ex As Exception
                    LogException("Exception removing object '" & iter.Current().ToString & "' from TOC:", ex)
                End Try
            End While
            If bRefresh AndAlso ipRefreshSet.Count > 0 Then
                Me.mipContentsView.Refresh(ipRefreshSet)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 12.3.6 Add layers to the TOC selection
    ''' </summary>
    ''' <param name="ObjectsToAdd">the list of layers to add</param>
    ''' <param name="bRefresh">flag specifying whether to update the TOC display or not</param>
    Public Overridable Sub AddToSelectedItems(ByVal ObjectsToAdd As IList, ByVal bRefresh As Boolean)
        If Not ObjectsToAdd Is Nothing Then
            Dim iter As IEnumerator = ObjectsToAdd.GetEnumerator
            Dim ipRefreshSet As ISet = New SetClass()
            While iter.MoveNext
                Try
                    ' Only items added without an exception go into the set that is refreshed
                    ' afterwards.
                    Me.mipContentsView.AddToSelectedItems(iter.Current)
                    ipRefreshSet.Add(iter.Current)
                Catch ex As Exception
                    LogException("Exception adding object '" & iter.Current().ToString & "' from TOC:", ex)
                End Try
            End While
            If bRefresh AndAlso ipRefreshSet.Count > 0 Then
                Me.mipContentsView.Refresh(ipRefreshSet)
            End If
        End If
    End Sub
    ''' <summary>
    ''' 12.3.6 Add layers to the TOC selection
    ''' </summary>
    ''' <param name="ObjectToAdd">the layer to add</param>
    ''' <param name="bRefresh">flag specifying whether to update the TOC display or not</param>
    Public Overridable Sub AddToSelectedItems(ByVal ObjectToAdd As Object, ByVal bRefresh As Boolean)
        ' A failure is logged rather than thrown, and the refresh below still runs when bRefresh
        ' is set.
        Try
            Me.mipContentsView.AddToSelectedItems(ObjectToAdd)
        Catch ex As Exception
            LogException("Exception adding object '" & ObjectToAdd.ToString & "' from TOC:", ex)
        End Try
        If bRefresh Then
            Me.mipContentsView.Refresh(ObjectToAdd)
        End If
    End Sub
    ''' <summary>
    ''' 12.3.7 Change TOC selection
    ''' </summary>
    ''' <param name="ObjectsToSelect">the list of layers to make selected</param>
    ''' <param name="bRefresh">flag indicating whether to refresh the changed legend nodes of the TOC display or not</param>
    Public Overridable Sub SetSelection(ByVal ObjectsToSelect As System.Collections.IList, ByVal bRefresh As Boolean)
        ' The old selection is cleared without a refresh. Whatever is refreshed afterwards comes
        ' only from the add step.
        Me.ClearSelection(False)
        Me.AddToSelectedItems(ObjectsToSelect, bRefresh)
    End Sub
    Public Overridable Sub SetSelection(ByVal ObjectToSelect As Object, ByVal bRefresh As Boolean)
        ' Unlike the list overload, this one refreshes the view when it clears the old selection.
        Me.ClearSelection(True)
        Me.AddToSelectedItems(ObjectToSelect, bRefresh)
    End Sub

    ''' <summary>
    ''' An advanced 11.2.9 Execute a menu command by command id utility
    ''' Sets the ipMxd.CurrentContextItem to match mipContentsView.SelectedItem
    ''' Used by menu clients like ZoomToLayer command to know what to zoom to, since the
    ''' contentsview select has not yet been updated to reflect the item the user has
    ''' right clicked on
    ''' </summary>
    ''' <remarks>should be called by any menu client that overrides the OnContextMenuButton event prior to calling OnClick</remarks>
    Public Overridable Sub SetContextItemToSelectedItem(ByVal ipMxd As IMxDocument)
        ' Both Nothing and DBNull mean no selection. In that case ContextItem is reset to Nothing,
        ' so a menu command does not act on an earlier item.
        Dim bIsSelectedItem As Boolean = True
        If mipContentsView.SelectedItem Is Nothing Then
            bIsSelectedItem = False
        End If
        If mipContentsView.SelectedItem Is System.DBNull.Value Then
            bIsSelectedItem = False
        End If
        If bIsSelectedItem Then
            ipMxd.ContextItem = mipContentsView.SelectedItem
        Else
            ipMxd.ContextItem = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Overridable so a derived class can route messages to a more specialized logging framework.
    ''' </summary>
    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub
    ''' <summary>
    ''' Logs the message along with the exception object
    ''' can be overridden by a derived class if a more
    ''' specialized logging framework is being used
    ''' </summary>
    ''' <param name="sMsg">The message to log</param>
    ''' <param name="ex">the exception object</param>
    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub
End Class
