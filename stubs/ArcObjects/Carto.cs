// Stand-in for the host's Carto library: the names that the host declarations and their callers use.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;

namespace ESRI.ArcGIS.Carto
{
    public interface IActiveView
    {
        void ContentsChanged();
        IScreenDisplay ScreenDisplay { get; }
        IMap FocusMap { get; }
        IEnvelope Extent { get; set; }
        void PartialRefresh(esriViewDrawPhase phase, object Data, IEnvelope envelope);
        void Refresh();
    }
    public interface IBasicMap { }
    public interface IEditResults { }
    public interface IItemInfo { }
    public interface IMap { int LayerCount { get; } ILayer get_Layer(int Index); Carto.IEnumLayer get_Layers(esriSystem.UID pUID, bool p1); string Name { get; set; } ISpatialReference SpatialReference { get; set; } void AddLayer(ILayer Layer); ILayer Layer(int Index); IEnumLayer Layers(UID uid, bool recursive); void DeleteLayer(ILayer Layer); void MoveLayer(ILayer Layer, int toIndex); IAnnotateMap AnnotationEngine { get; } }
    public interface ILayer { string Name { get; set; } bool Visible { get; set; } void Draw(esriDrawPhase DrawPhase, IDisplay Display, ITrackCancel TrackCancel); }
    /// <summary>A layer is valid when its data is there: a feature layer needs its feature class.</summary>
    public static class LayerValidity { public static bool Valid(this ILayer layer) { return !(layer is IFeatureLayer f) || f.FeatureClass != null; } }
    // Renderers, and the other kinds of layers that a map may hold.
    public interface IFeatureRenderer { }
    public interface ISimpleRenderer { }
    public interface IUniqueValueRenderer { int ValueCount { get; } string Value(int index); string Label(string value); }
    public interface IRepresentationRenderer { Geodatabase.IRepresentationClass RepresentationClass { get; } }
    public interface IFeatureLayer2 { Geometry.esriGeometryType ShapeType { get; } }
    public interface IDimensionLayer { }
    public interface IDimensionClassExtension { IDimensionStyles DimensionStyles { get; } }
    public interface IDimensionStyles { IEnumDimensionStyle GetStyles(); }
    public interface IDimensionStyle { string Name { get; } }
    public interface IEnumDimensionStyle { IDimensionStyle Next(); }
    public interface IAnnoClass { ISymbolCollection SymbolCollection { get; } }
    public interface ISymbolCollection { void Reset(); object Next(); }
    public interface ISymbolIdentifier2 { string Name { get; } }
    public interface IFDOGraphicsLayer { }
    public interface ICadDrawingLayers { }
    public interface IBasemapLayer { }
    public interface ICadastralFabricLayer { }
    public interface ICadastralFabricSubLayer { }
    public interface ICoverageAnnotationLayer { }
    public interface ITopologyLayer { }
    public interface ICadLayer { }
    public interface IRasterLayer { }
    public interface INetworkLayer { }
    public interface ITinLayer { }
    public interface IWMSLayer { }
    public interface IIMSMapLayer { }
    public interface IMapServerLayer { }
    public interface IDataLayer2 { esriSystem.IName DataSourceName { get; set; } }
    public interface IMapDocument { string DocumentFilename { get; } IPageLayout PageLayout { get; } }
    public interface IPageLayout { }
    public interface IMapFrame { IMap Map { get; set; } }
    public interface IRasterCatalogLayer { void Create(DataSourcesRaster.IRasterCatalogTable catalogTable); }
    public interface IThumbnailInfo { }
    public interface ITileCacheInfo { }
    public enum esriSelectionResultEnum { esriSelectionResultNew }
    public interface IFeatureLayer : ILayer { bool Selectable { get; set; } Geodatabase.IFeatureClass FeatureClass { get; set; } bool Visible { get; } string Name { get; set; } Geodatabase.IFeatureCursor Search(Geodatabase.IQueryFilter pQI, bool p1);  }
    public interface IAnnotateLayerPropertiesCollection { void QueryItem(int index, out IAnnotateLayerProperties properties, out IElementCollection placedElements, out IElementCollection unplacedElements); int Count { get; } void Add(IAnnotateLayerProperties Item); }
    public interface IGeoFeatureLayer { IFeatureRenderer Renderer { get; set; } IAnnotateLayerPropertiesCollection AnnotationProperties { get; } bool DisplayAnnotation { set; } Geodatabase.IFeatureCursor SearchDisplayFeatures(Geodatabase.IQueryFilter pQI, bool p1); }
    public interface IFeatureLayerDefinition { string DefinitionExpression { get; set; } }
    public interface IFeatureSelection { void Clear(); void SelectFeatures(Geodatabase.IQueryFilter ipQueryFilter, Carto.esriSelectionResultEnum esriSelectionResultNew, bool p2); Geodatabase.ISelectionSet SelectionSet { get; } }
    public interface IAnnotateLayerProperties { string Class { get; set; } string WhereClause { get; set; } double AnnotationMinimumScale { get; set; } double AnnotationMaximumScale { get; set; } IFeatureLayer FeatureLayer { get; set; } bool DisplayAnnotation { get; set; } esriLabelWhichFeatures LabelWhichFeatures { get; set; } }
    public interface IElementCollection { int Count { get; } void Add(IElement Element, int data); void QueryItem(int Index, out IElement Element, out int data); }
    public interface ILabelEngineLayerProperties { string Expression { set; } IAnnotationExpressionEngine ExpressionParser { get; set; } bool IsExpressionSimple { get; set; } double Offset { get; set; } ITextSymbol Symbol { get; set; } }
    public interface ILayerEffects { int Transparency { set; } }
    public interface ICompositeLayer { int Count { get; } Carto.ILayer get_Layer(int i); ILayer Layer(int Index); }
    public interface IGroupLayer : ILayer { void Add(ILayer Layer); }
    public interface IEnumLayer { Carto.ILayer Next(); void Reset(); }
    public interface IDisplayRelationshipClass { object RelationshipClass { get; } }
    public enum esriViewDrawPhase { esriViewNone = 0, esriViewBackground = 1, esriViewGeography = 2, esriViewGeoSelection = 4, esriViewGraphics = 8, esriViewGraphicSelection = 16, esriViewForeground = 32 }
    public interface IAnnotationLayer { }
    public interface ICompositeGraphicsLayer { }
    public interface IActiveViewEvents_Event { event IActiveViewEvents_AfterDrawEventHandler AfterDraw; event IActiveViewEvents_ItemAddedEventHandler ItemAdded; event IActiveViewEvents_ItemDeletedEventHandler ItemDeleted; event IActiveViewEvents_FocusMapChangedEventHandler FocusMapChanged; event IActiveViewEvents_ContentsClearedEventHandler ContentsCleared; event IActiveViewEvents_ContentsChangedEventHandler ContentsChanged; event IActiveViewEvents_SelectionChangedEventHandler SelectionChanged; }
    public delegate void IActiveViewEvents_AfterDrawEventHandler(IDisplay Display, esriViewDrawPhase phase);
    public interface IGraphicsContainer
    {
        void Reset();
        IElement Next();
        void AddElement(IElement Element, int zorder);
        void DeleteAllElements();
        IEnumElement LocateElements(IPoint Point, double Tolerance);
    }
    public interface IElement { IGeometry Geometry { get; set; } void Draw(IDisplay Display, ITrackCancel TrackCancel); }
    public interface IElementProperties { object CustomProperty { get; set; } string Name { get; set; } }
    public interface IMarkerElement { IMarkerSymbol Symbol { get; set; } }
    public interface ILineElement { ILineSymbol Symbol { get; set; } }
    public interface IFillShapeElement { IFillSymbol Symbol { get; set; } }
    public interface IEnumElement { void Reset(); IElement Next(); }

    internal class ListEnum<T> where T : class
    {
        private readonly List<T> m_items;
        private int m_next;
        public ListEnum(IEnumerable<T> items) { m_items = items.ToList(); }
        public void Reset() { m_next = 0; }
        public T Next() { return m_next < m_items.Count ? m_items[m_next++] : null; }
    }
    internal class EnumLayer : ListEnum<ILayer>, IEnumLayer { public EnumLayer(IEnumerable<ILayer> l) : base(l) { } }
    internal class EnumElement : ListEnum<IElement>, IEnumElement { public EnumElement(IEnumerable<IElement> e) : base(e) { } }

    /// <summary>
    /// The map and data view of the host window: its layers, a basic graphics layer, and the screen display
    /// that the window hands its hWnd to. The window calls Draw when it paints: the layers bottom up, the
    /// graphics, then the AfterDraw event of the foreground phase; PartialRefresh and Refresh repaint the window.
    /// </summary>
    public class MapClass : Map, IMapOverposter, IMap, IActiveView, IActiveViewEvents_Event, IGraphicsContainer
    {
        /// <summary>What the view shows: the visible bounds of its display.</summary>
        public IEnvelope Extent { get { return ScreenDisplay.DisplayTransformation.VisibleBounds; } set { ScreenDisplay.DisplayTransformation.VisibleBounds = value; } }
        private readonly List<ILayer> m_layers = new List<ILayer>();
        private readonly CompositeGraphicsLayerClass m_graphics = new CompositeGraphicsLayerClass();
        public string Name { get; set; } = "Layers";
        public ISpatialReference SpatialReference { get; set; }
        public int LayerCount => m_layers.Count;
        public ILayer get_Layer(int Index) { return m_layers[Index]; }

        /// <summary>The first layer with data gives the map its spatial reference and its extent.</summary>
        public void AddLayer(ILayer Layer)
        {
            m_layers.Insert(0, Layer);
            if (SpatialReference == null && (Layer as IFeatureLayer)?.FeatureClass is IGeoDataset data)
            {
                SpatialReference = data.SpatialReference;
                IEnvelope extent = data.Extent;
                extent.XMin -= extent.Width / 10; extent.XMax += extent.Width / 10;
                extent.YMin -= extent.Height / 10; extent.YMax += extent.Height / 10;
                ScreenDisplay.DisplayTransformation.VisibleBounds = extent;
            }
            ItemAdded?.Invoke(Layer);
            ContentsChanged();
        }

        /// <summary>All layers (uid null), top down; recursive also lists the layers inside composite layers.</summary>
        public IEnumLayer get_Layers(UID uid, bool recursive)
        {
            Func<ILayer, IEnumerable<ILayer>> all = null;
            all = l => new[] { l }.Concat(recursive && l is ICompositeLayer c ? Enumerable.Range(0, c.Count).SelectMany(i => all(c.get_Layer(i))) : new ILayer[0]);
            return new EnumLayer(m_layers.SelectMany(all));
        }

        public IScreenDisplay ScreenDisplay { get; } = new ScreenDisplayClass();
        public IMap FocusMap => this;
        public void ContentsChanged() { m_contentsChanged?.Invoke(); Refresh(); }
        public void Refresh() { Control.FromHandle((IntPtr)ScreenDisplay.hWnd)?.Invalidate(); }
        /// <summary>
        /// Unlike ArcObjects, where PartialRefresh redraws only the given draw phase inside the
        /// given envelope, this stub ignores the phase, the data and the envelope and invalidates
        /// the whole window, so every layer and graphic is drawn again.
        /// </summary>
        public void PartialRefresh(esriViewDrawPhase phase, object Data, IEnvelope envelope) { Refresh(); }
        public event IActiveViewEvents_AfterDrawEventHandler AfterDraw;

        public void Draw(Graphics graphics, Rectangle bounds)
        {
            ScreenDisplayClass display = (ScreenDisplayClass)ScreenDisplay;
            display.DisplayTransformation.DeviceFrame = new tagRECT { left = bounds.Left, top = bounds.Top, right = bounds.Right, bottom = bounds.Bottom };
            display.Graphics = graphics;
            try
            {
                for (int i = m_layers.Count - 1; i >= 0; i--)
                    m_layers[i].Draw(esriDrawPhase.esriDPGeography, display, null);
                m_graphics.Draw(esriDrawPhase.esriDPGeography, display, null);
                // AfterDraw is raised once per paint, and only with the foreground phase; the
                // ArcObjects view raises it after each draw phase it draws.
                AfterDraw?.Invoke(display, esriViewDrawPhase.esriViewForeground);
            }
            finally { display.Graphics = null; }
        }

        public void Reset() { m_graphics.Reset(); }
        public IElement Next() { return m_graphics.Next(); }
        public void AddElement(IElement Element, int zorder) { m_graphics.AddElement(Element, zorder); }
        public void DeleteAllElements() { m_graphics.DeleteAllElements(); }
        public IEnumElement LocateElements(IPoint Point, double Tolerance) { return m_graphics.LocateElements(Point, Tolerance); }
        public ILayer Layer(int Index) { return get_Layer(Index); }
        public IEnumLayer Layers(UID uid, bool recursive) { return get_Layers(uid, recursive); }
        /// <summary>Removes the layer, at the top or in a group layer.</summary>
        public void DeleteLayer(ILayer Layer)
        {
            if (!m_layers.Remove(Layer) && !m_layers.OfType<GroupLayerClass>().Any(g => g.Delete(Layer))) return;
            ItemDeleted?.Invoke(Layer);
            ContentsChanged();
        }
        public void MoveLayer(ILayer Layer, int toIndex)
        {
            m_layers.Remove(Layer);
            m_layers.Insert(Math.Min(toIndex, m_layers.Count), Layer);
            ContentsChanged();
        }
        public IAnnotateMap AnnotationEngine { get; } = new AnnotateMapClass();
        public IOverposterProperties OverposterProperties { get; set; }
        public event IActiveViewEvents_ItemAddedEventHandler ItemAdded;
        public event IActiveViewEvents_ItemDeletedEventHandler ItemDeleted;
        /// <summary>
        /// Of the view events, the stub raises only ItemAdded, ItemDeleted, AfterDraw and
        /// ContentsChanged; FocusMapChanged, ContentsCleared and SelectionChanged are declared but
        /// never raised, unlike the ArcObjects view.
        /// </summary>
        public event IActiveViewEvents_FocusMapChangedEventHandler FocusMapChanged;
        public event IActiveViewEvents_ContentsClearedEventHandler ContentsCleared;
        public event IActiveViewEvents_SelectionChangedEventHandler SelectionChanged;
        private IActiveViewEvents_ContentsChangedEventHandler m_contentsChanged;
        event IActiveViewEvents_ContentsChangedEventHandler IActiveViewEvents_Event.ContentsChanged { add { m_contentsChanged += value; } remove { m_contentsChanged -= value; } }
    }

    /// <summary>Draws its features with a plain grey symbol.</summary>
    public class FeatureLayerClass : FeatureLayer, IGeoFeatureLayer, IFeatureLayerDefinition, ILayerExtensions, IFeatureLayer, ILayerEffects, IFeatureSelection, ISelectionSet
    {
        public int Transparency { get; set; }
        // The selection: the features that the last SelectFeatures filter finds; the layer is its own selection set.
        private IQueryFilter m_selection;
        public void Clear() { m_selection = null; }
        /// <summary>
        /// Unlike ArcObjects, this stub ignores the selection method and justOne: each call
        /// replaces the selection, where ArcObjects can add to, subtract from or intersect it. Only
        /// the filter is kept, not the features it matched when it was called.
        /// </summary>
        public void SelectFeatures(IQueryFilter filter, esriSelectionResultEnum method, bool justOne) { m_selection = filter; }
        public ISelectionSet SelectionSet => this;
        /// <summary>
        /// Count runs the stored filter again each time it is read, so features that are added or
        /// edited after SelectFeatures change it. The ArcObjects selection keeps the object IDs it
        /// found when the selection was made.
        /// </summary>
        public int Count { get { int n = 0; if (m_selection != null) for (IFeatureCursor c = Search(m_selection, false); c.NextFeature() != null;) n++; return n; } }
        /// <summary>
        /// The filter argument is ignored: the cursor returns the whole selection, or nothing when
        /// no selection is set. The ArcObjects selection set applies the filter to the selected
        /// features.
        /// </summary>
        public void Search(IQueryFilter filter, bool recycling, out ICursor cursor) { cursor = ((ITable)FeatureClass).Search(m_selection ?? new QueryFilterClass { WhereClause = "1 = 0" }, recycling); }
        public string Name { get; set; }
        public bool Visible { get; set; } = true;
        public IFeatureClass FeatureClass { get; set; }
        public IFeatureRenderer Renderer { get; set; }
        public bool Selectable { get; set; } = true;
        public IFeatureCursor Search(IQueryFilter pQI, bool p1) { return FeatureClass.Search(pQI, p1); }
        /// <summary>
        /// Unlike the ArcObjects feature layer, this stub ignores the draw phase, the Renderer and
        /// the DefinitionExpression. Every feature is drawn with one grey fill symbol, and selected
        /// features are not highlighted.
        /// </summary>
        public void Draw(esriDrawPhase DrawPhase, IDisplay Display, ITrackCancel TrackCancel)
        {
            if (!Visible || FeatureClass == null) return;
            Display.SetSymbol(new SimpleFillSymbolClass { Color = new RgbColorClass { Red = 200, Green = 200, Blue = 200 } });
            IFeatureCursor cursor = FeatureClass.Search(null, false);
            for (IFeature f = cursor.NextFeature(); f != null; f = cursor.NextFeature())
                ElementStandIn.DrawShape(Display, f.Shape);
        }
        /// <summary>A new layer has one label class, Default.</summary>
        public IAnnotateLayerPropertiesCollection AnnotationProperties { get; } = new AnnotateLayerPropertiesCollectionClass { Items = { new LabelEngineLayerPropertiesClass { Class = "Default" } } };
        public bool DisplayAnnotation { get; set; }
        public IFeatureCursor SearchDisplayFeatures(IQueryFilter pQI, bool p1) { return Search(pQI, p1); }
        public string DefinitionExpression { get; set; } = "";
        private readonly List<object> m_extensions = new List<object>();
        public int ExtensionCount => m_extensions.Count;
        public object Extension(int Index) { return m_extensions[Index]; }
        public void AddExtension(object ext) { m_extensions.Add(ext); }
    }

    public class GroupLayerClass : GroupLayer, IGroupLayer, ICompositeLayer
    {
        private readonly List<ILayer> m_layers = new List<ILayer>();
        public string Name { get; set; }
        public bool Visible { get; set; } = true;
        public int Count => m_layers.Count;
        public ILayer get_Layer(int Index) { return m_layers[Index]; }
        public void Add(ILayer Layer) { m_layers.Add(Layer); }
        internal bool Delete(ILayer Layer) { return m_layers.Remove(Layer) || m_layers.OfType<GroupLayerClass>().Any(g => g.Delete(Layer)); }
        public void Draw(esriDrawPhase DrawPhase, IDisplay Display, ITrackCancel TrackCancel)
        {
            if (Visible)
                for (int i = m_layers.Count - 1; i >= 0; i--) m_layers[i].Draw(DrawPhase, Display, TrackCancel);
        }
        public ILayer Layer(int Index) { return m_layers[Index]; }
    }

    /// <summary>Graphic elements in a layer; LocateElements finds those within the tolerance of a point.</summary>
    public class CompositeGraphicsLayerClass : ICompositeGraphicsLayer, IGraphicsContainer, ILayer
    {
        private readonly List<IElement> m_elements = new List<IElement>();
        private int m_next;
        public string Name { get; set; }
        public bool Visible { get; set; } = true;
        public void Reset() { m_next = 0; }
        public IElement Next() { return m_next < m_elements.Count ? m_elements[m_next++] : null; }
        public void AddElement(IElement Element, int zorder) { m_elements.Add(Element); }
        public void DeleteAllElements() { m_elements.Clear(); }
        public IEnumElement LocateElements(IPoint Point, double Tolerance)
        {
            List<IElement> found = m_elements.Where(e => ((GeometryStandIn)e.Geometry).Distance(Point.X, Point.Y) <= Tolerance).ToList();
            return found.Count == 0 ? null : new EnumElement(found);
        }
        public void Draw(esriDrawPhase DrawPhase, IDisplay Display, ITrackCancel TrackCancel)
        {
            if (Visible)
                foreach (IElement e in m_elements) e.Draw(Display, TrackCancel);
        }
    }

    public class ElementCollectionClass : IElementCollection
    {
        private readonly List<KeyValuePair<IElement, int>> m_items = new List<KeyValuePair<IElement, int>>();
        public int Count => m_items.Count;
        public void Add(IElement Element, int data) { m_items.Add(new KeyValuePair<IElement, int>(Element, data)); }
        public void QueryItem(int Index, out IElement Element, out int data) { Element = m_items[Index].Key; data = m_items[Index].Value; }
    }

    /// <summary>An element draws its geometry with its own symbol, or the display's default.</summary>
    public abstract class ElementStandIn : IElement, IElementProperties
    {
        public IGeometry Geometry { get; set; }
        public object CustomProperty { get; set; }
        public string Name { get; set; }
        internal abstract ISymbol DrawSymbol { get; }
        public void Draw(IDisplay Display, ITrackCancel TrackCancel)
        {
            Display.SetSymbol(DrawSymbol);
            DrawShape(Display, Geometry);
        }
        internal static void DrawShape(IDisplay display, IGeometry shape)
        {
            if (shape == null) return;
            switch (shape.GeometryType)
            {
                case esriGeometryType.esriGeometryPoint: display.DrawPoint(shape); break;
                case esriGeometryType.esriGeometryPolyline: display.DrawPolyline(shape); break;
                default: display.DrawPolygon(shape); break;
            }
        }
    }
    public class MarkerElementClass : ElementStandIn, MarkerElement, IMarkerElement
    {
        public IMarkerSymbol Symbol { get; set; }
        internal override ISymbol DrawSymbol => Symbol as ISymbol;
    }
    public class LineElementClass : ElementStandIn, LineElement, ILineElement
    {
        public ILineSymbol Symbol { get; set; }
        internal override ISymbol DrawSymbol => Symbol as ISymbol;
    }
    public class PolygonElementClass : ElementStandIn, PolygonElement, IFillShapeElement
    {
        public IFillSymbol Symbol { get; set; }
        internal override ISymbol DrawSymbol => Symbol as ISymbol;
    }


    [System.Runtime.InteropServices.CoClass(typeof(MapClass))] public interface Map : IMap, IActiveView, IActiveViewEvents_Event { }
    [System.Runtime.InteropServices.CoClass(typeof(FeatureLayerClass))] public interface FeatureLayer : IFeatureLayer { }
    [System.Runtime.InteropServices.CoClass(typeof(GroupLayerClass))] public interface GroupLayer : IGroupLayer { }
    [System.Runtime.InteropServices.CoClass(typeof(MarkerElementClass))] public interface MarkerElement : IMarkerElement, IElement { }
    [System.Runtime.InteropServices.CoClass(typeof(LineElementClass))] public interface LineElement : ILineElement, IElement { }
    [System.Runtime.InteropServices.CoClass(typeof(PolygonElementClass))] public interface PolygonElement : IFillShapeElement, IElement { }
    [System.Runtime.InteropServices.CoClass(typeof(LabelEngineLayerPropertiesClass))] public interface LabelEngineLayerProperties : ILabelEngineLayerProperties, IAnnotateLayerProperties { }
    [System.Runtime.InteropServices.CoClass(typeof(AnnotateMapPropertiesClass))] public interface AnnotateMapProperties : IAnnotateMapProperties { }
    [System.Runtime.InteropServices.CoClass(typeof(AnnotationVBScriptEngineClass))] public interface AnnotationVBScriptEngine : IAnnotationExpressionEngine { }
    public interface IAnnotationExpressionEngine { }
    public interface IAnnotateMap { }
    public interface IAnnotateMap2 { void Label(IOverposterProperties OverposterProperties, IAnnotateMapProperties AnnotateMapProperties, IMap Map, ITrackCancel trackCancel); }
    public interface IAnnotateMapProperties { IAnnotateLayerPropertiesCollection AnnotateLayerPropertiesCollection { get; set; } }
    public interface IMapOverposter { IOverposterProperties OverposterProperties { get; set; } }
    public interface IOverposterProperties { }
    public enum esriLabelWhichFeatures { esriAllFeatures, esriVisibleFeatures, esriSelectedFeatures }
    public interface ILayerExtensions { int ExtensionCount { get; } object Extension(int Index); void AddExtension(object ext); }
    public interface IEditTemplate { string Name { get; } ILayer Layer { get; } string Tags { get; } Guid Tool { get; } }
    public interface IEditTemplateManager { int Count { get; } IEditTemplate EditTemplate(int Index); }
    public interface IMaps { int Count { get; } [System.Runtime.CompilerServices.IndexerName("Item")] IMap this[int Index] { get; } void Add(IMap Map); void Reset(); }
    public interface ISelectionEnvironment { int SearchTolerance { get; set; } }
    public delegate void IActiveViewEvents_ItemAddedEventHandler(object Item);
    public delegate void IActiveViewEvents_ItemDeletedEventHandler(object Item);
    public delegate void IActiveViewEvents_FocusMapChangedEventHandler();
    public delegate void IActiveViewEvents_ContentsClearedEventHandler();
    public delegate void IActiveViewEvents_ContentsChangedEventHandler();
    public delegate void IActiveViewEvents_SelectionChangedEventHandler();

    /// <summary>A label class of a layer: which features it labels, and how.</summary>
    public class LabelEngineLayerPropertiesClass : LabelEngineLayerProperties
    {
        public string Class { get; set; }
        public string WhereClause { get; set; }
        public double AnnotationMinimumScale { get; set; }
        public double AnnotationMaximumScale { get; set; }
        public IFeatureLayer FeatureLayer { get; set; }
        public bool DisplayAnnotation { get; set; }
        public esriLabelWhichFeatures LabelWhichFeatures { get; set; }
        public IAnnotationExpressionEngine ExpressionParser { get; set; }
        public bool IsExpressionSimple { get; set; } = true;
        public string Expression { get; set; }
        public double Offset { get; set; }
        public ITextSymbol Symbol { get; set; }
    }
    /// <summary>The label classes of a layer, in order.</summary>
    public class AnnotateLayerPropertiesCollectionClass : IAnnotateLayerPropertiesCollection
    {
        internal readonly List<IAnnotateLayerProperties> Items = new List<IAnnotateLayerProperties>();
        public int Count => Items.Count;
        public void Add(IAnnotateLayerProperties Item) { Items.Add(Item); }
        public void QueryItem(int index, out IAnnotateLayerProperties properties, out IElementCollection placedElements, out IElementCollection unplacedElements)
        {
            properties = Items[index]; placedElements = null; unplacedElements = null;
        }
    }
    public class AnnotateMapPropertiesClass : AnnotateMapProperties { public IAnnotateLayerPropertiesCollection AnnotateLayerPropertiesCollection { get; set; } }
    public class AnnotationVBScriptEngineClass : AnnotationVBScriptEngine { }
    /// <summary>The label engine of a map; the stand-in's maps draw no label text, so labelling places nothing.</summary>
    internal class AnnotateMapClass : IAnnotateMap, IAnnotateMap2
    {
        /// <summary>
        /// The empty body places and draws no labels, unlike the ArcObjects label engine.
        /// </summary>
        public void Label(IOverposterProperties OverposterProperties, IAnnotateMapProperties AnnotateMapProperties, IMap Map, ITrackCancel trackCancel) { }
    }
    public class MapsClass : IMaps
    {
        private readonly List<IMap> m_maps = new List<IMap>();
        public int Count => m_maps.Count;
        public IMap this[int Index] => m_maps[Index];
        public void Add(IMap Map) { m_maps.Add(Map); }
        public void Reset() { }
        public void Clear() { m_maps.Clear(); }
    }
    /// <summary>The page layout of a document: the elements placed on it.</summary>
    public class PageLayoutClass : CompositeGraphicsLayerClass, IPageLayout { }
    /// <summary>A frame on the page layout that shows a map.</summary>
    public class MapFrameClass : ElementStandIn, IMapFrame
    {
        public IMap Map { get; set; }
        internal override ISymbol DrawSymbol => null;
    }
    /// <summary>A layer of the rasters that a raster catalog table lists.</summary>
    public class RasterCatalogLayerClass : IRasterCatalogLayer
    {
        private DataSourcesRaster.IRasterCatalogTable m_table;
        public void Create(DataSourcesRaster.IRasterCatalogTable catalogTable) { m_table = catalogTable; }
    }
    public class SelectionEnvironmentClass : ISelectionEnvironment { public int SearchTolerance { get; set; } }
}
