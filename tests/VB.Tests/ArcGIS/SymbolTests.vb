Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Geometry
Imports Esri.Dorvito.ArcGIS

Public Class SymbolTests
    ''' <summary>
    ''' A 3 by 2 rectangle from (1, 1) to (4, 3); being non-empty, it makes the flash test reach the
    ''' drawing path.
    ''' </summary>
    Private Shared Function Rectangle() As IPolygon
        Dim pPolygon As New PolygonClass
        pPolygon.SetRectangle(New EnvelopeClass With {.XMin = 1, .YMin = 1, .XMax = 4, .YMax = 3})
        Return pPolygon
    End Function

    <Fact>
    Public Sub APolygonElementIsFilledAndCanBeMadeTransparent()
        ' As the assertions show, the first colour and the width go to the outline (red, 3) and
        ' the second colour and the style go to the fill (blue, backward diagonal).
        Dim pElem As New SymbolizePolygonElement(Rectangle(), BasicColors.Red, 3, BasicColors.Blue, esriSimpleFillStyle.esriSFSBackwardDiagonal, False)
        Dim ipSymbol As ISimpleFillSymbol = CType(pElem.ElementSymbol, ISimpleFillSymbol)
        Assert.IsType(Of PolygonElementClass)(pElem.Element)
        Assert.Equal(esriSimpleFillStyle.esriSFSBackwardDiagonal, ipSymbol.Style)
        Assert.Equal({0, 0, 255}, RGB(ipSymbol.Color))
        Assert.Equal({255, 0, 0}, RGB(ipSymbol.Outline.Color))
        Assert.Equal(3.0, ipSymbol.Outline.Width)
        ' Transparency swaps the fill style for esriSFSNull, and clearing it brings back the style
        ' that was given, so that style is kept separately.
        pElem.IsTransparent = True
        Assert.Equal(esriSimpleFillStyle.esriSFSNull, CType(pElem.ElementSymbol, ISimpleFillSymbol).Style)
        pElem.IsTransparent = False
        Assert.Equal(esriSimpleFillStyle.esriSFSBackwardDiagonal, CType(pElem.ElementSymbol, ISimpleFillSymbol).Style)
    End Sub

    ''' <summary>
    ''' The colours under test are RGB colours, so they are cast to IRgbColor to read their three
    ''' components.
    ''' </summary>
    Private Shared Function RGB(ByVal ipColor As IColor) As Integer()
        With CType(ipColor, IRgbColor)
            Return {.Red, .Green, .Blue}
        End With
    End Function

    <Fact>
    Public Sub OtherGeometriesAreSymbolizedAsPointsLinesOrPolygons()
        ' An envelope is not a polygon, but it is symbolized as one, so the element carries a
        ' polygon and a fill symbol.
        Dim pElem As New ElementSymbolizer(New EnvelopeClass With {.XMax = 2, .YMax = 2})
        Assert.Equal(esriGeometryType.esriGeometryPolygon, pElem.ElementGeometry.GeometryType)
        ' When no width is given, the outline takes the shared default line width.
        Assert.Equal(ElementSymbolizer.DefaultLineWidth, CType(pElem.ElementSymbol, IFillSymbol).Outline.Width)
        pElem = New ElementSymbolizer(New PointClass With {.X = 1, .Y = 1})
        ' A point gets a marker symbol at the shared default size.
        Assert.Equal(ElementSymbolizer.DefaultMarkerSize, CType(pElem.ElementSymbol, IMarkerSymbol).Size)
        ' A changed shared default colour is used by the elements built afterwards.
        Dim ipDefault As IColor = ElementSymbolizer.DefaultColor
        ElementSymbolizer.DefaultColor = BasicColors.Red
        Try
            Assert.Equal({255, 0, 0}, RGB(CType(New ElementSymbolizer(New PointClass).ElementSymbol, IMarkerSymbol).Color))
        Finally
            ElementSymbolizer.DefaultColor = ipDefault
        End Try
        ' A ring fits none of the point, line or polygon cases, and the message names its geometry
        ' type.
        Dim ex As ArgumentException = Assert.Throws(Of ArgumentException)(Function() New ElementSymbolizer(New RingClass))
        Assert.Equal("Geometries of type esriGeometryRing cannot be symbolized.", ex.Message)
    End Sub

    <Fact>
    Public Sub AFlashDrawsOnTheDisplayUntilTheWindowsSleepCall()
        ' ActiveCache is set to a known value so the test can check it is unchanged after
        ' flashing.
        Dim ipDisplay As IScreenDisplay = New ScreenDisplayClass With {.ActiveCache = 3}
        ' An empty geometry leaves the display alone.
        Call New FlashGeometry(New PolygonClass).Flash(ipDisplay)
        ' A non-empty geometry goes as far as the Windows sleep call, whose entry point is not
        ' found here, so the exception shows that the drawing was reached.
        Assert.Throws(Of EntryPointNotFoundException)(Sub() Call New FlashGeometry(Rectangle(), 10).Flash(ipDisplay))
        ' The cache is still 3 after both flashes, including the one that threw.
        Assert.Equal(3S, ipDisplay.ActiveCache)
    End Sub

    <Fact>
    Public Sub LabelClassesAreAddedToTheLayerAndTheDefaultOneIsEdited()
        Dim app As New MxApplicationClass
        Dim ipLayer As New FeatureLayerClass With {.Name = "Parcels"}
        Dim pLabeler As New Labeler
        ' The default label class comes out with the class name "Default", as the assertion below
        ' shows.
        pLabeler.AddLabelClass(New LabelClass(app) With {.IsDefault = True, .Expression = "[PIN]"})
        pLabeler.AddLabelClass(New LabelClass(app) With {.Class = "Large", .WhereClause = "AREA > 100", .Expression = "[OWNER]"})
        ' Createlabels turns on the layer's annotation display and puts one properties item per
        ' label class into the collection, in the order the classes were added.
        pLabeler.Createlabels(ipLayer)
        Assert.True(ipLayer.DisplayAnnotation)
        Dim ipProps As IAnnotateLayerPropertiesCollection = ipLayer.AnnotationProperties
        Dim items = Enumerable.Range(0, ipProps.Count).Select(
            Function(i)
                Dim ipItem As IAnnotateLayerProperties = Nothing
                ' QueryItem hands back the properties through its second argument; the other out
                ' arguments are not needed.
                ipProps.QueryItem(i, ipItem, Nothing, Nothing)
                Return CType(ipItem, ILabelEngineLayerProperties)
            End Function).ToList()
        Assert.Equal({"Default|[PIN]", "Large|[OWNER]"}, items.Select(Function(p) CType(p, IAnnotateLayerProperties).Class & "|" & CType(p, LabelEngineLayerPropertiesClass).Expression))
        ' Each properties item is bound to the layer the labels were created on.
        Assert.Same(ipLayer, CType(items(1), IAnnotateLayerProperties).FeatureLayer)
    End Sub

    ''' <summary>The geoprocessor stand-in does no tool's work: each tool succeeds and its messages name it and its values.</summary>
    <Fact>
    Public Sub TheGeoprocessingHelpersRunTheirToolsThroughTheGeoprocessor()
        Using pManagement As New GpManagementHelper()
            pManagement.DissolveFeatures("parcels", "/data", "zones", "ZONE", True)
            ' The output is /data and zones joined with the platform separator; the blank between
            ' ZONE and MULTI_PART is an empty parameter, and True becomes MULTI_PART.
            Assert.Equal("Executing: Dissolve parcels /data" & Path.DirectorySeparatorChar & "zones ZONE  MULTI_PART" & Environment.NewLine & "Succeeded.", pManagement.GpMessages)
            ' Helpers compare by their toolbox's name, without case or surrounding spaces.
            Assert.Equal(0, pManagement.CompareTo(" " & pManagement.ToString().ToUpper() & " "))
        End Using
        Using pAnalysis As New GpAnalysisHelper()
            pAnalysis.Identity("parcels", "zones", "/data/out", "0.5")
            ' The parameters not given appear as ALL and NO_RELATIONSHIPS, placed around the
            ' tolerance 0.5.
            Assert.StartsWith("Executing: Identity parcels zones /data/out ALL 0.5 NO_RELATIONSHIPS", pAnalysis.GpMessages)
        End Using
        ' Toolboxes are read from the folder beside the test binaries; the enumerator gives the
        ' single toolbox there and then Nothing.
        Dim ipToolboxes = New GPToolboxUtils().GetToolboxes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ArcToolbox", "Toolboxes"))
        Assert.Equal("Workflow Manager Tools", ipToolboxes.Next().DisplayName)
        Assert.Null(ipToolboxes.Next())
    End Sub

    ''' <summary>The runtime's install path is a '/' path here; the Workflow Manager's toolboxes are a solution's.</summary>
    <Fact>
    Public Sub TheSolutionToolboxesAreListedFromTheWorkflowManagersInstallFolder()
        Dim sInstall As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        ' GetSolutionToolboxes looks under InstallDir\Geoprocessing\ArcToolbox\Toolboxes, so the
        ' toolbox is copied into that layout under the temporary install folder.
        Dim sToolboxes As String = Directory.CreateDirectory(Path.Combine(sInstall, "Geoprocessing", "ArcToolbox", "Toolboxes")).FullName
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ArcToolbox", "Toolboxes", "Workflow Manager Tools.tbx"), Path.Combine(sToolboxes, "Workflow Manager Tools.tbx"))
        ' CreateSubKey opens the key if it exists and creates it if it does not; the earlier
        ' InstallDir is kept so it can be restored.
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\ESRI\WMX\10.8")
            Dim oOld As Object = key.GetValue("InstallDir")
            key.SetValue("InstallDir", sInstall)
            Try
                Dim ipToolbox As ESRI.ArcGIS.Geoprocessing.IGPToolbox2 = New GPToolboxUtils().GetSolutionToolboxes().Cast(Of ESRI.ArcGIS.Geoprocessing.IGPToolbox2)().Single()
                Assert.Equal("Workflow Manager Tools", ipToolbox.DisplayName)
            Finally
                ' The registry is put back as it was: the value is deleted if there was none,
                ' otherwise the old value is written back.
                If oOld Is Nothing Then key.DeleteValue("InstallDir") Else key.SetValue("InstallDir", oOld)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub NamesAreComparedByTheirLastPart()
        Assert.Equal("Editor", ArcGISCommon.NormalizeName("esriEditor.Editor"))
        ' Both '.' and ';' end a part, so "a.b;c" keeps "c".
        Assert.Equal("c", ArcGISCommon.NormalizeName("a.b;c"))
        ' A leading dot does not split the name, so ".Editor" is returned unchanged.
        Assert.Equal(".Editor", ArcGISCommon.NormalizeName(".Editor"))
        Dim pSubtype As New LayerSubtype("Main", 2)
        ' Compared with a string, a subtype matches its name after trimming and ignoring case.
        Assert.Equal(0, pSubtype.CompareTo(" main "))
        ' Compared with an integer, it compares its code: 2 against 1 gives a positive result.
        Assert.True(pSubtype.CompareTo(1) > 0)
        ' Two subtypes compare by name alone, so codes 2 and 5 still compare equal.
        Assert.Equal(0, pSubtype.CompareTo(New LayerSubtype("MAIN", 5)))
        ' Any other argument type, such as a Double, throws.
        Assert.Throws(Of ArgumentException)(Function() pSubtype.CompareTo(2.0))
    End Sub
End Class
