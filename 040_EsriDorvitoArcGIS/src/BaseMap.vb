Imports Esri.Dorvito.Common.Logging
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.esriSystem

Public Class BaseMap
    Protected mipMap As IMap

    Public Sub New(ByVal ipMap As IMap)
        Me.mipMap = ipMap
    End Sub
    ''' <summary>
    ''' Uses the first data frame whose name matches sMapName ignoring case, and throws
    ''' ArgumentException when none matches.
    ''' </summary>
    Public Sub New(ByVal ipApp As IApplication, ByVal sMapName As String)
        'try to find the data frame name in the list of maps
        Dim ipMxd As IMxDocument = ipApp.Document
        For i As Integer = 0 To ipMxd.Maps.Count - 1
            If ipMxd.Maps.Item(i).Name.ToLower.CompareTo(sMapName.ToLower) = 0 Then
                mipMap = ipMxd.Maps.Item(i)
                Exit For
            End If
        Next
        If mipMap Is Nothing Then
            Throw New ArgumentException(String.Format(My.Resources.sMapNotFoundException, sMapName))
        End If
    End Sub
    ''' <param name="tol">in pixels</param>
    Public Function ConvertToMapDist(ByVal tol As Double) As Double
        ' A zero tolerance returns at once, without touching the screen display.
        If tol = 0.0 Then
            Return tol
        End If
        Dim rslt As Double = 0.0
        Try
            'figure out what tolerance is in map units for this map
            Dim ipSD As IScreenDisplay = CType(mipMap, IActiveView).ScreenDisplay
            Dim mapPoint As WKSPoint
            Dim ipTransform As IDisplayTransformation = ipSD.DisplayTransformation
            Dim devicePoint As tagPOINT
            ' CInt rounds to the nearest whole pixel, with halves going to the even number, so 2.5
            ' becomes 2 and 3.5 becomes 4. Y is given the same value as X, and only X is read
            ' back.
            devicePoint.x = CInt(tol)
            devicePoint.y = CInt(tol)
            ' The esriTransformSize flag converts a distance rather than a location, so the result
            ' does not depend on where the map is panned.
            ipTransform.TransformCoords(mapPoint, devicePoint, 1, esriTransformDirection.esriTransformSize Or esriTransformDirection.esriTransformReverse)
            rslt = mapPoint.X
        Catch ex As Exception
            LogException("Exception in ConvertToMapDist:", ex)
        End Try
        Return rslt
    End Function
    ''' <summary>
    ''' Reverse of ConvertToMapDist. It returns whole pixels, 0 for a zero input, and 0 when the
    ''' transform fails.
    ''' </summary>
    Public Function ConvertToDeviceUnits(ByVal tolInMapUnits As Double) As Integer
        If tolInMapUnits = 0 Then
            Return 0
        End If
        Dim rslt As Integer = 0
        Try
            Dim ipSD As IScreenDisplay = CType(mipMap, IActiveView).ScreenDisplay
            Dim devicePoint As tagPOINT
            Dim mapPoint As New WKSPoint
            mapPoint.X = tolInMapUnits
            mapPoint.Y = tolInMapUnits
            ipSD.DisplayTransformation.TransformCoords(mapPoint, devicePoint, 1, esriTransformDirection.esriTransformSize Or esriTransformDirection.esriTransformForward)
            rslt = devicePoint.x
        Catch ex As Exception
            LogException("Exception in ConvertToDeviceUnits:", ex)
        End Try
        Return rslt
    End Function
    ''' <summary>
    ''' 12.3.1 Set the search tolerance
    ''' </summary>
    ''' <param name="ipApp">the application object (used to set the search tolerance)</param>
    ''' <param name="dTolInMapUnits">the tolerance (pass the Configuration Utility's SnapTolerance property for this argument) UINT_MAX if cannot be set</param>
    ''' <returns>the clipping tolerance to use in map units</returns>
    Public Function SetSearchTolerance(ByVal ipApp As IApplication, ByVal dTolInMapUnits As Double) As Double
        ' Round trip from map units to pixels, through the setting, and back to map units. The
        ' returned value therefore reflects whole-pixel rounding. If the tolerance becomes 0
        ' pixels, the existing search tolerance is kept and its map distance is returned.
        Return ConvertToMapDist(SetSearchTolerance2(ipApp, ConvertToDeviceUnits(dTolInMapUnits)))
    End Function
    Public Function SetSearchTolerance2(ByVal ipApp As IApplication, ByVal TolInPixels As Integer) As Integer
        'set the selection search tolerance
        Dim ipMxApp As IMxApplication = ipApp
        ' Zero or negative values leave the current tolerance in place. The tolerance actually in
        ' effect is always returned.
        If TolInPixels > 0 Then
            ipMxApp.SelectionEnvironment.SearchTolerance() = TolInPixels
        End If
        Return ipMxApp.SelectionEnvironment.SearchTolerance()
    End Function
    ''' <summary>
    ''' removes all layers with the given name from the active view
    ''' </summary>
    Public Sub RemoveLayers(ByVal ListOfLayerNames As IList)
        ' Matching layers are gathered before any is deleted, so every name lookup runs against
        ' the unchanged map.
        Dim ListOfLayers As New ArrayList
        Dim mc As New MapLayerCollection(mipMap, False)
        'get a list of layers that match any of the layers to be removed
        Dim EnumName As IEnumerator = ListOfLayerNames.GetEnumerator
        While EnumName.MoveNext
            Dim sName As String = EnumName.Current
            If mc.Contains(sName) Then
                Dim EnumLayer As IEnumerator = mc.GetLayers(sName).GetEnumerator
                While EnumLayer.MoveNext
                    ListOfLayers.Add(EnumLayer.Current)
                End While
            End If
        End While
        'remove the layers we have loaded into this VB object
        EnumName = ListOfLayers.GetEnumerator
        While EnumName.MoveNext
            mipMap.DeleteLayer(EnumName.Current)
        End While
        ListOfLayers.Clear()
        'now since we may have just removed the last layer in a group layer
        'potentially leaving an empty group layer, we need to run through
        'any group layers remaining, and remove those that no longer have any
        'sub-layers
        Dim layers As IEnumLayer = mipMap.Layers(Nothing, True)
        Dim lay As ILayer = layers.Next
        While Not lay Is Nothing
            Dim BL As New BaseLayer(lay)
            If BL.IsGroupLayer Then
                If CType(BL.Layer, ICompositeLayer).Count = 0 Then
                    ' Empty groups are collected during the walk and deleted only after the
                    ' enumeration has finished.
                    ListOfLayers.Add(BL.Layer)
                End If
            End If
            lay = layers.Next
        End While
        EnumName = ListOfLayers.GetEnumerator
        While EnumName.MoveNext
            mipMap.DeleteLayer(EnumName.Current)
        End While
    End Sub
    Public ReadOnly Property Map() As IMap
        Get
            Return Me.mipMap
        End Get
    End Property

    ''' <summary>
    ''' Overridable so a derived class can send messages to its own logging framework.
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
