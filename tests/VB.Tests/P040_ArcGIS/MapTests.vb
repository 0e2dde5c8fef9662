Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports Esri.Dorvito.ArcGIS

Public Class MapTests
    ' The stand-in host: an application whose document has one map, the focus map, drawn at 2 pixels a map unit.
    Private ReadOnly mApp As New MxApplicationClass
    Private ReadOnly mDoc As IMxDocument = CType(mApp.Document, IMxDocument)

    Public Sub New()
        With CType(mDoc.FocusMap, IActiveView).ScreenDisplay.DisplayTransformation
            .DeviceFrame = New tagRECT With {.right = 100, .bottom = 100}
            .VisibleBounds = New EnvelopeClass With {.XMax = 50, .YMax = 50}
        End With
    End Sub

    <Fact>
    Public Sub TheSearchToleranceIsSetInWholePixelsAndGivenBackInMapUnits()
        Dim pMap As New BaseMap(mApp, "layers")
        Assert.Equal(2.0, pMap.SetSearchTolerance(mApp, 2.2))
        Assert.Equal(4, mApp.SelectionEnvironment.SearchTolerance)
        ' A tolerance of 0 keeps the one in effect.
        Assert.Equal(2.0, pMap.SetSearchTolerance(mApp, 0))
        Assert.Equal(4, mApp.SelectionEnvironment.SearchTolerance)
        Dim ex As ArgumentException = Assert.Throws(Of ArgumentException)(Function() New BaseMap(mApp, "Parcels"))
        Assert.Equal("The map 'Parcels' is not in the document.", ex.Message)
    End Sub

    <Fact>
    Public Sub FindingLayersStopsAtTheComClassesInBaseLayer()
        mDoc.FocusMap.AddLayer(New FeatureLayerClass With {.Name = "Roads"})
        Dim ex As TypeInitializationException = Assert.Throws(Of TypeInitializationException)(Function() New FindLayersInMap(mDoc.FocusMap, False).FindLayer("Roads"))
        Assert.Equal(GetType(BaseLayer).FullName, ex.TypeName)
        Assert.Throws(Of TypeInitializationException)(Function() New ManageLayersInMap(mDoc.FocusMap).FindFeatureLayer("Roads"))
        Assert.Throws(Of TypeInitializationException)(Sub() Call New LayerFileWriter().SaveLayersToTheme(New ArrayList From {"Roads"}, Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")), mDoc.FocusMap))
    End Sub

    <Fact>
    Public Sub LayerFilesAreWrittenAndAFolderOfThemIsAddedToTheMapInOrder()
        Dim sDir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim sData As String = Path.Combine(sDir, "data.xml")
        Call <Data>
                 <Roads shapeType="Polyline"><Row OBJECTID="1" SHAPE="POLYLINE ((0 0, 1 1))"/></Roads>
                 <Wells shapeType="Point"><Row OBJECTID="1" SHAPE="POINT (1 1)"/></Wells>
             </Data>.Save(sData)
        Dim ipWorkspace As IFeatureWorkspace = New ESRI.ArcGIS.DataSourcesGDB.FileGDBWorkspaceFactoryClass().OpenFromFile(sData, 0)
        For Each sName As String In {"Roads", "Wells"}
            Dim pLayerFile As New LayerFile
            pLayerFile.MakeNew(New FeatureLayerClass With {.Name = sName, .FeatureClass = ipWorkspace.OpenFeatureClass(sName), .Selectable = False}, Path.Combine(sDir, sName & ".lyr"))
        Next

        Dim ipMap As IMap = New MapClass
        Call New LayerFileReader().AddLayerFilesToMap(sDir, ipMap, False, True, True)
        ' Points sort before lines; appended layers go to the bottom.
        Assert.Equal({"Wells", "Roads"}, Enumerable.Range(0, ipMap.LayerCount).Select(Function(i) ipMap.Layer(i).Name))
        Dim ipWells As IFeatureLayer = CType(ipMap.Layer(0), IFeatureLayer)
        Assert.True(ipWells.Selectable)
        Assert.Equal(esriGeometryType.esriGeometryPoint, ipWells.FeatureClass.ShapeType)

        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Sub() Call New LayerFileReader().AddLayerFilesToMap(Path.Combine(sDir, "none"), ipMap, True))
        Assert.Equal($"The layer file folder '{Path.Combine(sDir, "none")}' does not exist.", ex.Message)
        ex = Assert.Throws(Of ApplicationException)(Function() New LayerFile(sData & ".lyr", True))
        Assert.Equal($"The layer file '{sData}.lyr' holds no layer.", ex.InnerException.Message)
    End Sub

    <Fact>
    Public Sub AnXYEventLayerIsBuiltFromATextFile()
        Dim sFile As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "wells.csv")
        File.WriteAllLines(sFile, {"ID,NAME,X,Y", "1,North,10.5,20", "2,South,30,40.25"})
        Dim pSource As New FileLayerSource(BaseLayerSource.SourceDataType.TXT) With {.XField = "X", .YField = "Y", .ConnectionString = sFile}
        pSource.WhereClause = "ID = 2"
        Dim ipLayer As IFeatureLayer = pSource.XYFeatureLayer
        Assert.Equal("wells", ipLayer.Name)
        Assert.Equal("ID = 2", CType(ipLayer, IFeatureLayerDefinition).DefinitionExpression)
        Assert.Equal(esriGeometryType.esriGeometryPoint, ipLayer.FeatureClass.ShapeType)
        Dim ipPoint As IPoint = CType(ipLayer.FeatureClass.Search(New QueryFilterClass With {.WhereClause = "ID = 2"}, False).NextFeature().Shape, IPoint)
        Assert.Equal({30.0, 40.25}, {ipPoint.X, ipPoint.Y})

        pSource.XYFeatureLayer = Nothing
        pSource.XField = "NAME"
        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Sub() pSource.WhereClause = "")
        Assert.Equal("XField is not numeric", ex.Message)
        pSource.XField = "EASTING"
        ex = Assert.Throws(Of ApplicationException)(Sub() pSource.WhereClause = "")
        Assert.Equal("The field 'EASTING' is not in the table.", ex.Message)
    End Sub

    <Fact>
    Public Sub TheTableOfContentsSelectsALayerForTheContextMenu()
        Dim ipLayer As New FeatureLayerClass With {.Name = "Roads"}
        Dim pToc As New TableOfContents(mDoc)
        pToc.AddToSelectedItems(New FeatureLayerClass(), False)
        pToc.AddToSelectedItems(mDoc.FocusMap, False)
        pToc.SetSelection(CObj(ipLayer), True)
        Assert.Same(ipLayer, pToc.ContentsView.SelectedItem)
        pToc.SetContextItemToSelectedItem(mDoc)
        Assert.Same(ipLayer, mDoc.ContextItem)
        pToc.ClearSelection(True)
        pToc.SetContextItemToSelectedItem(mDoc)
        Assert.Null(mDoc.ContextItem)
        ' Lists of items are gathered in a set of the host, a COM class.
        Assert.Throws(Of DllNotFoundException)(Sub() pToc.SetSelection(New ArrayList From {ipLayer}, True))
        Dim ex As ArgumentException = Assert.Throws(Of ArgumentException)(Function() New DorvitoContentsView(mDoc, "Nowhere"))
        Assert.Equal("The table of contents has no view named 'Nowhere'.", ex.Message)
    End Sub
End Class
