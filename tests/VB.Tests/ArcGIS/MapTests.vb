Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports Esri.Dorvito.ArcGIS

''' <summary>
''' Each test gets a fresh instance under xUnit, so mApp, mDoc and the display scale set in the
''' constructor are never shared between tests; the WinForms collection keeps these tests from
''' running in parallel with the other tests in that collection.
''' </summary>
<Collection("WinForms")>
Public Class MapTests
    ' The stand-in host: an application whose document has one map, the focus map, drawn at 2 pixels a map unit.
    Private ReadOnly mApp As New MxApplicationClass
    ''' <summary>
    ''' The tests reach the map through this document's FocusMap, both for the display scale and for
    ''' the layers that WithLayers adds.
    ''' </summary>
    Private ReadOnly mDoc As IMxDocument = CType(mApp.Document, IMxDocument)

    ''' <summary>
    ''' The map with the layers of a new data file, top down: Roads (its class Streets has subtypes), Wells (hidden),
    ''' and the group layer Land holding Parcels.
    ''' </summary>
    Friend Shared Function WithLayers(ByVal ipMap As IMap) As IMap
        ' A new folder named by a fresh GUID gives each call its own data file, so tests that
        ' change layers never see each other's data.
        Dim sData As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "data.xml")
        ' Each class holds one row; the Streets alias and the subtypes 1 and 2 on Roads are what
        ' the finder and subtype tests match against.
        Call <Data>
                 <Roads shapeType="Polyline" aliasName="Streets" subtypes="1=Highway|2=Local"><Row OBJECTID="1" SHAPE="POLYLINE ((0 0, 1 1))"/></Roads>
                 <Wells shapeType="Point"><Row OBJECTID="1" SHAPE="POINT (1 1)"/></Wells>
                 <Parcels shapeType="Polygon"><Row OBJECTID="1" SHAPE="POLYGON ((0 0, 0 1, 1 1, 0 0))"/></Parcels>
             </Data>.Save(sData)
        ' The saved XML file is opened as a feature workspace, and each layer below opens its
        ' feature class from it by name.
        Dim ipWorkspace As IFeatureWorkspace = New ESRI.ArcGIS.DataSourcesGDB.FileGDBWorkspaceFactoryClass().OpenFromFile(sData, 0)
        ' Parcels sits inside the group Land, so a finder has to look into group layers to reach
        ' it.
        Dim ipLand As New GroupLayerClass With {.Name = "Land"}
        ipLand.Add(New FeatureLayerClass With {.Name = "Parcels", .FeatureClass = ipWorkspace.OpenFeatureClass("Parcels")})
        ' Layers are added bottom first: the last one added, Roads, ends up at index 0, Wells at 1
        ' and Land at 2, which is how the tests index them.
        ipMap.AddLayer(ipLand)
        ' Wells is hidden, so a finder built with True finds nothing for it, while
        ' ManageLayersInMap still returns it.
        ipMap.AddLayer(New FeatureLayerClass With {.Name = "Wells", .FeatureClass = ipWorkspace.OpenFeatureClass("Wells"), .Visible = False})
        ipMap.AddLayer(New FeatureLayerClass With {.Name = "Roads", .FeatureClass = ipWorkspace.OpenFeatureClass("Roads")})
        Return ipMap
    End Function

    ''' <summary>
    ''' Lists only the top level, top down, so a group's children are not listed but the group
    ''' itself is.
    ''' </summary>
    Private Shared Function Names(ByVal ipMap As IMap) As IEnumerable(Of String)
        Return Enumerable.Range(0, ipMap.LayerCount).Select(Function(i) ipMap.Layer(i).Name)
    End Function

    ''' <summary>
    ''' The device frame is 100 by 100 pixels over visible bounds of 50 by 50 map units, which is
    ''' the scale the search tolerance test depends on.
    ''' </summary>
    Public Sub New()
        With CType(mDoc.FocusMap, IActiveView).ScreenDisplay.DisplayTransformation
            .DeviceFrame = New tagRECT With {.right = 100, .bottom = 100}
            .VisibleBounds = New EnvelopeClass With {.XMax = 50, .YMax = 50}
        End With
    End Sub

    <Fact>
    Public Sub TheSearchToleranceIsSetInWholePixelsAndGivenBackInMapUnits()
        Dim pMap As New BaseMap(mApp, "layers")
        ' 2.2 map units times 2 pixels a unit is 4.4 pixels, which is cut to 4 whole pixels in the
        ' selection environment; those 4 pixels come back as 4 / 2 = 2.0 map units.
        Assert.Equal(2.0, pMap.SetSearchTolerance(mApp, 2.2))
        Assert.Equal(4, mApp.SelectionEnvironment.SearchTolerance)
        ' A tolerance of 0 keeps the one in effect.
        Assert.Equal(2.0, pMap.SetSearchTolerance(mApp, 0))
        Assert.Equal(4, mApp.SelectionEnvironment.SearchTolerance)
        ' A map is chosen by name: "layers" finds the document's map, but no map is named
        ' "Parcels", so the constructor throws instead of returning a helper with no map.
        Dim ex As ArgumentException = Assert.Throws(Of ArgumentException)(Function() New BaseMap(mApp, "Parcels"))
        Assert.Equal("The map 'Parcels' is not in the document.", ex.Message)
    End Sub

    <Fact>
    Public Sub TheFindersFindTheMapsLayersByLayerOrFeatureClassName()
        Dim ipMap As IMap = WithLayers(mDoc.FocusMap)
        Dim ipRoads As ILayer = ipMap.Layer(0), ipWells As ILayer = ipMap.Layer(1), ipLand As ILayer = ipMap.Layer(2)
        Dim ipParcels As ILayer = CType(ipLand, ICompositeLayer).Layer(0)
        ' Names match without case and after the last dot; group layers are searched.
        Assert.Same(ipLand, New FindLayersInMap(ipMap, False).FindLayer("LAND"))
        ' "gis.Parcels" is cut to "Parcels", which exists only inside the group Land, so the
        ' search has to reach that group's child.
        Assert.Same(ipParcels, New FindLayersInMap(ipMap, False).FindLayer("gis.Parcels"))
        Assert.Empty(New FindLayersInMap(ipMap, True).FindLayers("Wells"))
        Dim pFinder As New FindFeatureLayersInMap(ipMap)
        ' No layer is named "streets"; with True the search also matches the feature class alias
        ' Streets and finds Roads, and it ignores case.
        Assert.Same(ipRoads, pFinder.FindFeatureLayer("streets", True))
        ' Without the flag only layer names are compared, so the alias finds nothing.
        Assert.Null(pFinder.FindFeatureLayer("Streets"))
        ' Parcels is returned even though it is nested inside Land.
        Assert.Equal({ipParcels}, pFinder.FindFeatureLayers("Parcels", False).Cast(Of ILayer)())
        Dim pLayers As New ManageLayersInMap(ipMap)
        Assert.Same(ipRoads, pLayers.FindFeatureLayer("Streets"))
        Assert.Same(ipWells, pLayers.FindFeatureLayer("Wells"))
        Assert.Null(pLayers.FindLayer("Rivers"))
        ' Only feature layers are listed, top down and including those inside groups; the group
        ' layer Land is not listed.
        Assert.Equal({"Roads", "Wells", "Parcels"}, pLayers.GetListOfFeatureLayerNames().Cast(Of String)())
    End Sub

    <Fact>
    Public Sub AFeatureLayersSubtypesAreFoundByNameAndByCode()
        Dim ipMap As IMap = WithLayers(mDoc.FocusMap)
        Dim pRoads As New FeatureLayerHelper(ipMap.Layer(0))
        Assert.Equal(2, pRoads.FindSubTypeNumber("Local"))
        Assert.Equal("Highway", pRoads.FindSubTypeName(1))
        Assert.Equal(1, pRoads.FindDefaultSubTypeNumber())
        ' A class without subtypes has none, and its default is 0.
        Dim pWells As New FeatureLayerHelper(ipMap.Layer(1))
        Assert.Empty(pWells.LayerSubtypes)
        Assert.Equal(0, pWells.FindDefaultSubTypeNumber())
    End Sub

    <Fact>
    Public Sub RemovingLayersByNameDropsTheGroupLayersTheyLeaveEmpty()
        Dim ipMap As IMap = WithLayers(mDoc.FocusMap)
        ' "parcels" removes Parcels from inside Land regardless of case, which leaves Land empty
        ' and so drops it as well; "Rivers" matches nothing and is skipped without an error.
        Call New BaseMap(ipMap).RemoveLayers(New ArrayList From {"parcels", "Wells", "Rivers"})
        Assert.Equal({"Roads"}, Names(ipMap))
    End Sub

    <Fact>
    Public Sub TheNamedLayersAreSavedAsTheLayerFilesOfATheme()
        Dim ipMap As IMap = WithLayers(mDoc.FocusMap)
        ' Nothing exists at this path yet; the writer puts the layer files there and the reader
        ' then reads them back.
        Dim sTheme As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim seen As New List(Of String)
        ' A timer closes the "Save Layers" message box as soon as it is shown and records its text
        ' in seen; disposing it after the save stops the watch.
        Using ArcMapTaskAssistant.CloseWhenShown("Save Layers", seen)
            Call New LayerFileWriter().SaveLayersToTheme(New ArrayList From {"Roads", "Parcels"}, sTheme, ipMap)
        End Using
        ' The message box is shown exactly once, and its count matches the two names given.
        Assert.StartsWith("2 layer file(s) saved.", seen.Single())
        Dim ipRead As IMap = New MapClass
        Call New LayerFileReader().AddLayerFilesToMap(sTheme, ipRead, False, True, True)
        ' Only the named layers are written, and Roads reads back above Parcels.
        Assert.Equal({"Roads", "Parcels"}, Names(ipRead))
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
            ' Each layer is saved with Selectable False so the test can check what the reader does
            ' with that flag.
            pLayerFile.MakeNew(New FeatureLayerClass With {.Name = sName, .FeatureClass = ipWorkspace.OpenFeatureClass(sName), .Selectable = False}, Path.Combine(sDir, sName & ".lyr"))
        Next

        Dim ipMap As IMap = New MapClass
        Call New LayerFileReader().AddLayerFilesToMap(sDir, ipMap, False, True, True)
        ' Points sort before lines; appended layers go to the bottom.
        Assert.Equal({"Wells", "Roads"}, Enumerable.Range(0, ipMap.LayerCount).Select(Function(i) ipMap.Layer(i).Name))
        Dim ipWells As IFeatureLayer = CType(ipMap.Layer(0), IFeatureLayer)
        ' Although the file was saved with Selectable False, the reader, with these flags, returns
        ' the layer as selectable.
        Assert.True(ipWells.Selectable)
        Assert.Equal(esriGeometryType.esriGeometryPoint, ipWells.FeatureClass.ShapeType)

        ' A missing folder is reported by path, not treated as an empty theme.
        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Sub() Call New LayerFileReader().AddLayerFilesToMap(Path.Combine(sDir, "none"), ipMap, True))
        Assert.Equal($"The layer file folder '{Path.Combine(sDir, "none")}' does not exist.", ex.Message)
        ' No file was ever written at this path; the ApplicationException wraps the actual reason
        ' in its InnerException.
        ex = Assert.Throws(Of ApplicationException)(Function() New LayerFile(sData & ".lyr", True))
        Assert.Equal($"The layer file '{sData}.lyr' holds no layer.", ex.InnerException.Message)
    End Sub

    <Fact>
    Public Sub AStandaloneLayerFileIsAddedBesideAGroupWhoseLayerNameEndsInItsName()
        Dim sDir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Dim sData As String = Path.Combine(sDir, "data.xml")
        ' Empty classes are enough here, because only the layer names are checked.
        Call <Data><Roads shapeType="Polyline"/><MainRoads shapeType="Polyline"/></Data>.Save(sData)
        Dim ipWorkspace As IFeatureWorkspace = New ESRI.ArcGIS.DataSourcesGDB.FileGDBWorkspaceFactoryClass().OpenFromFile(sData, 0)
        Dim ipLand As New GroupLayerClass With {.Name = "Land"}
        ' The group's layer name "Main Roads" ends in "Roads", the name of the standalone file,
        ' but the reader must not count Roads as already present.
        ipLand.Add(New FeatureLayerClass With {.Name = "Main Roads", .FeatureClass = ipWorkspace.OpenFeatureClass("MainRoads")})
        Call New LayerFile().MakeNew(ipLand, Path.Combine(sDir, "Land.lyr"))
        Call New LayerFile().MakeNew(New FeatureLayerClass With {.Name = "Roads", .FeatureClass = ipWorkspace.OpenFeatureClass("Roads")}, Path.Combine(sDir, "Roads.lyr"))
        Dim ipMap As IMap = New MapClass
        Call New LayerFileReader().AddLayerFilesToMap(sDir, ipMap, False, True, True)
        ' Both layers are placed at the top level; sorting the names means only their presence is
        ' checked, not their order.
        Assert.Equal({"Land", "Roads"}, Names(ipMap).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub AnXYEventLayerIsBuiltFromATextFile()
        Dim sFile As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "wells.csv")
        File.WriteAllLines(sFile, {"ID,NAME,X,Y", "1,North,10.5,20", "2,South,30,40.25"})
        ' The source reads the CSV named by ConnectionString and takes point coordinates from the
        ' X and Y columns.
        Dim pSource As New FileLayerSource(BaseLayerSource.SourceDataType.TXT) With {.XField = "X", .YField = "Y", .ConnectionString = sFile}
        ' Setting the where clause while no layer exists yet builds the layer and sets its
        ' definition expression.
        pSource.WhereClause = "ID = 2"
        Dim ipLayer As IFeatureLayer = pSource.XYFeatureLayer
        ' The layer name is the file name without its extension.
        Assert.Equal("wells", ipLayer.Name)
        Assert.Equal("ID = 2", CType(ipLayer, IFeatureLayerDefinition).DefinitionExpression)
        Assert.Equal(esriGeometryType.esriGeometryPoint, ipLayer.FeatureClass.ShapeType)
        ' Row ID 2 is "2,South,30,40.25", so its point is X = 30 and Y = 40.25.
        Dim ipPoint As IPoint = CType(ipLayer.FeatureClass.Search(New QueryFilterClass With {.WhereClause = "ID = 2"}, False).NextFeature().Shape, IPoint)
        Assert.Equal({30.0, 40.25}, {ipPoint.X, ipPoint.Y})
        ' A new where clause replaces the one before.
        pSource.WhereClause = "ID = 1"
        ' The same layer object is updated in place, not rebuilt.
        Assert.Equal("ID = 1", CType(ipLayer, IFeatureLayerDefinition).DefinitionExpression)

        ' Once the layer is cleared, the next where clause builds it again, and the X field is
        ' checked at that point.
        pSource.XYFeatureLayer = Nothing
        pSource.XField = "NAME"
        ' NAME holds text such as "North", so building fails before any point is made.
        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Sub() pSource.WhereClause = "")
        Assert.Equal("XField is not numeric", ex.Message)
        ' A column that is missing is reported by name, ahead of the numeric check.
        pSource.XField = "EASTING"
        ex = Assert.Throws(Of ApplicationException)(Sub() pSource.WhereClause = "")
        Assert.Equal("The field 'EASTING' is not in the table.", ex.Message)
    End Sub

    <Fact>
    Public Sub AnXYEventLayerIsBuiltFromTheFirstTableOfADatabase()
        Dim sDir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        File.WriteAllLines(Path.Combine(sDir, "wells.csv"), {"ID,X,Y", "1,10.5,20"})
        Dim pSource As New DbLayerSource With {.XField = "X", .YField = "Y"}
        ' With the Jet text provider the folder is the database and each CSV in it is a table, so
        ' setting the string chooses wells.csv as the source.
        pSource.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDir & ";Extended Properties=text"
        Assert.Equal("wells.csv", pSource.SourceName)
        ' With no filter, the first row's 10.5 and 20 become the point.
        Dim ipPoint As IPoint = CType(pSource.XYFeatureLayer.FeatureClass.Search(Nothing, False).NextFeature().Shape, IPoint)
        Assert.Equal({10.5, 20.0}, {ipPoint.X, ipPoint.Y})
        ' A table that does not open is tried again in square brackets.
        pSource.SourceName = "Roads"
        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Sub() pSource.ConnectionString = pSource.ConnectionString)
        Assert.StartsWith("Unable to open the table '[Roads]'", ex.Message)
    End Sub

    <Fact>
    Public Sub TheTableOfContentsSelectsALayerForTheContextMenu()
        Dim ipLayer As New FeatureLayerClass With {.Name = "Roads"}
        Dim pToc As New TableOfContents(mDoc)
        ' These two items are put in the selection first, so that SetSelection below has something
        ' to replace.
        pToc.AddToSelectedItems(New FeatureLayerClass(), False)
        pToc.AddToSelectedItems(mDoc.FocusMap, False)
        pToc.SetSelection(CObj(ipLayer), True)
        ' Only ipLayer remains selected, so SelectedItem is the layer itself rather than a set.
        Assert.Same(ipLayer, pToc.ContentsView.SelectedItem)
        pToc.SetContextItemToSelectedItem(mDoc)
        Assert.Same(ipLayer, mDoc.ContextItem)
        ' With nothing selected, the context item becomes Nothing rather than keeping the previous
        ' layer.
        pToc.ClearSelection(True)
        pToc.SetContextItemToSelectedItem(mDoc)
        Assert.Null(mDoc.ContextItem)
        ' Lists of items are selected and dropped together.
        Dim ipWells As New FeatureLayerClass With {.Name = "Wells"}
        pToc.SetSelection(New ArrayList From {ipLayer, ipWells}, True)
        ' With more than one item, SelectedItem is a set of the items.
        Assert.Equal(2, CType(pToc.ContentsView.SelectedItem, ISet).Count)
        pToc.RemoveFromSelectedItems(New ArrayList From {ipLayer}, True)
        ' When a single item is left, SelectedItem goes back to being that item, not a set with
        ' one member.
        Assert.Same(ipWells, pToc.ContentsView.SelectedItem)
        ' Contents views are looked up by name, and an unknown name throws.
        Dim ex As ArgumentException = Assert.Throws(Of ArgumentException)(Function() New DorvitoContentsView(mDoc, "Nowhere"))
        Assert.Equal("The table of contents has no view named 'Nowhere'.", ex.Message)
    End Sub
End Class
