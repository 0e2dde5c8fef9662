Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase

Imports Esri.Dorvito.Common.Logging

''' <summary>
''' Adds additional methods to the minimal collection class
''' </summary>
Public Class MapFeatureLayerCollection : Inherits MapLayerCollection

#Region "Indexed properties"
    Default Public Shadows Property Item(ByVal index As Integer) As IFeatureLayer
        Get
            ' Entries in this collection are FeatureLayerHelper wrappers, and this indexer returns
            ' the feature layer.
            Return (CType(List(index), FeatureLayerHelper).FeatureLayer)
        End Get
        Set(ByVal Value As IFeatureLayer)
            List(index) = New FeatureLayerHelper(Value)
        End Set
    End Property

#End Region

#Region "Class Methods"
    Public Sub New(ByVal ipMap As IMap)
        ' FeatureLayerUID limits the collection to feature layers, visible or not, found through
        ' the recursive enumeration.
        MyBase.New(ipMap, BaseLayer.FeatureLayerUID, False)
    End Sub

    ''' <summary>
    ''' Every entry is re-filtered through this class's AddLayerToList, so non-feature layers and
    ''' layers with no feature class are dropped from the copy.
    ''' </summary>
    Public Sub New(ByVal colMapLayers As MapLayerCollection)
        For Each layer As BaseLayer In colMapLayers.GetLayers
            Me.AddLayerToList(layer.Layer, False)
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Add a new layer to the collection. No checking is done to determine if the layer
    ''' is already in the collection. That task is left to the protected parents of this
    ''' class found in the map utilities.
    ''' </summary>
    ''' <param name="item">The layer to be added to the collection</param>
    ''' <remarks></remarks>
    Public Overloads Sub Add(ByVal item As IFeatureLayer)
        AddLayerToList(item, False)
    End Sub


    ''' <summary>
    '''     Given a layer object supplied by the caller, append the layer to 
    '''     the parent baselayers collection.
    ''' <para>
    ''' Inspect the feature count to determine if there is data in the feature class.
    ''' For some reason, the featurecount method returns "->" None when there are no
    ''' features, but zero when there is no data. This may be due to the coercion that 
    ''' takes place after the query returns an empty record set, but it makes it difficult
    ''' to interpret the exceptions that might occur as you try to add the layer to the
    ''' collection.
    ''' </para>
    ''' </summary>
    Protected Overrides Sub AddLayerToList(ByVal ipLayer As ILayer, ByVal bVisibleOnly As Boolean)
        Dim pFeatLayer As IFeatureLayer

        Try
            ' The cast throws for layers that are not feature layers, such as group layers. These
            ' are dropped silently, so composites are not expanded here as they are in the base
            ' class.
            pFeatLayer = CType(ipLayer, IFeatureLayer)
            ' A layer without a feature class is logged and skipped.
            If pFeatLayer.FeatureClass Is Nothing Then
                'layer is still coming up
                NewLogger.DefaultLogger.Log("AddLayerToList: Warning: '" & ipLayer.Name & "' has a null feature class.")
                Return
            End If
        Catch ex As Exception
            'the layer is probably all there yet so this might be a premature run.
            Return
        End Try

        Try
            Dim bAddLayer As Boolean = False

            'if the layer is visible ok to use it.
            If bVisibleOnly And ipLayer.Visible Then
                bAddLayer = True
            ElseIf bVisibleOnly = False Then
                bAddLayer = True
            End If

            'Add the valid layers having data to the collection
            If bAddLayer Then
                ' No duplicate check is made before adding.
                Me.InnerList.Add(New FeatureLayerHelper(pFeatLayer))
            End If

        Catch ex As Exception
            ' Failures are logged rather than thrown, so one bad layer does not stop the
            ' enumeration.
            NewLogger.DefaultLogger.LogException("AddLayerToList: Exception: ", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Very useful for determining if a "correct" named featurelayer is actually present.
    ''' </summary>
    ''' <param name="sFeatClassName">String name of the featureclass of is target</param>
    ''' <returns>True if the feature class name exists in the Map Feature Layer collection.</returns>
    ''' <remarks></remarks>
    Public Function ContainsLayerWithFeatureClassName(ByVal sFeatClassName As String) As Boolean

        For Each flh As FeatureLayerHelper In List
            ' Matching uses CompareAliasName on the helper, not the layer name.
            If flh.CompareAliasName(sFeatClassName) = 0 Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Given a layer name, this function returns the first baselayer with agiven feature class name
    ''' </summary>
    ''' <param name="sFeatClassName">Name of the BaseLayer layer</param>
    ''' <returns>Layer object</returns>
    ''' <remarks></remarks>
    Public Function GetFirstLayerByFeatureClassName(ByVal sFeatClassName As String) As IFeatureLayer

        For Each flh As FeatureLayerHelper In List
            If flh.CompareAliasName(sFeatClassName) = 0 Then
                Return flh.FeatureLayer
            End If
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Given a layer name, this function returns the first baselayer with agiven feature class name
    ''' </summary>
    ''' <param name="sLayerName">Name of the BaseLayer layer</param>
    ''' <returns>Layer object</returns>
    ''' <remarks></remarks>
    Public Shadows Function GetFirstLayer(ByVal sLayerName As String) As IFeatureLayer
        ' Returns Nothing when no layer of that name is found.
        Return CType(MyBase.GetFirstLayer(sLayerName), IFeatureLayer)
    End Function

    ''' <summary>
    ''' Given a layer name, this function returns all layers that match the specified name
    ''' </summary>
    ''' <param name="sLayerName">Name of the baseLayer</param>
    ''' <returns>Collection containing zero to n layer objects</returns>
    ''' <remarks></remarks>
    Public Function GetLayersByFeatureClassName(ByVal slayerName As String) As IList
        Dim layers As New ArrayList
        ' With no match an empty list is returned, never Nothing.
        If Not ContainsLayerWithFeatureClassName(slayerName) Then Return layers

        For Each flh As FeatureLayerHelper In List
            If flh.CompareAliasName(slayerName) = 0 Then
                layers.Add(flh.FeatureLayer)
            End If
        Next
        Return layers
    End Function

    Public Overrides Function GetLayers(ByVal slayerName As String) As IList
        Dim layers As New ArrayList
        Dim lys As IList = MyBase.GetLayers(slayerName)

        If Not lys Is Nothing AndAlso lys.Count > 0 Then
            For Each layerref As ILayer In lys
                layers.Add(CType(layerref, IFeatureLayer))
            Next
        End If
        Return layers
    End Function
End Class
