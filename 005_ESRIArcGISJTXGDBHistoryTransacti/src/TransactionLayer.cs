/*
 * Keeps change geometries as graphic elements in a private composite graphics layer and draws them
 * itself in one colour. The constructor builds marker, line and fill symbols from the given
 * colour. AddChange stores each shape in an element whose custom property holds the change. Draw
 * walks the stored elements and picks a symbol by geometry type, with polygons and any other type
 * falling to the fill symbol. Redraw asks the owning view to refresh only its graphics phase for
 * this layer.
 */
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geometry;

namespace ESRI.ArcGIS.JTX.GDBHistoryTransactionTools
{
    /// <summary>
    /// A layer of transaction graphics: one element for each loaded change, whose CustomProperty is the change,
    /// drawn with the layer's marker, line or fill symbol.
    /// </summary>
    public class TransactionLayer : ITransactionLayer, ILayer
    {
        /// <summary>
        /// View used only by Redraw, to limit the refresh to this layer's graphics.
        /// </summary>
        private readonly IActiveView m_activeView;
        private readonly ICompositeGraphicsLayer m_graphicsLayer = new CompositeGraphicsLayerClass();

        public TransactionLayer(string name, IActiveView activeView, IRgbColor color)
        {
            Name = name;
            Visible = true;
            m_activeView = activeView;
            ISimpleMarkerSymbol marker = new SimpleMarkerSymbolClass();
            marker.Color = color;
            MarkerSymbol = marker;
            ISimpleLineSymbol line = new SimpleLineSymbolClass();
            line.Color = color;
            line.Width = 2;
            LineSymbol = line;
            ISimpleFillSymbol fill = new SimpleFillSymbolClass();
            fill.Color = color;
            FillSymbol = fill;
        }

        public string Name { get; set; }
        public bool Visible { get; set; }
        public ICompositeGraphicsLayer GraphicsLayer { get { return m_graphicsLayer; } }
        public IMarkerSymbol MarkerSymbol { get; set; }
        public ILineSymbol LineSymbol { get; set; }
        public IFillSymbol FillSymbol { get; set; }

        public void Redraw()
        {
            m_activeView.PartialRefresh(esriViewDrawPhase.esriViewGraphics, this, null);
        }

        /// <summary>
        /// Adds the shape of a change as an element that carries the change.
        /// </summary>
        public void AddChange(IJTXChange change, IGeometry shape)
        {
            // The element class follows the geometry type, so a point goes into a marker element,
            // a polyline into a line element, and anything else into a polygon element.
            IElement element;
            if (shape.GeometryType == esriGeometryType.esriGeometryPoint)
                element = new MarkerElementClass();
            else if (shape.GeometryType == esriGeometryType.esriGeometryPolyline)
                element = new LineElementClass();
            else
                element = new PolygonElementClass();
            element.Geometry = shape;
            ((IElementProperties)element).CustomProperty = change;
            ((IGraphicsContainer)m_graphicsLayer).AddElement(element, 0);
        }

        public void Draw(esriDrawPhase DrawPhase, IDisplay Display, ITrackCancel TrackCancel)
        {
            // A hidden layer draws nothing, though its elements stay stored.
            if (!Visible)
                return;
            IGraphicsContainer elements = (IGraphicsContainer)m_graphicsLayer;
            // Reset restarts the container's enumeration; without it, Next would continue from
            // where an earlier pass stopped.
            elements.Reset();
            for (IElement element = elements.Next(); element != null; element = elements.Next())
            {
                // Symbols are taken from the layer's properties at draw time, so replacing
                // MarkerSymbol, LineSymbol or FillSymbol changes every element at the next draw.
                switch (element.Geometry.GeometryType)
                {
                    case esriGeometryType.esriGeometryPoint:
                        Display.SetSymbol((ISymbol)MarkerSymbol);
                        Display.DrawPoint(element.Geometry);
                        break;
                    case esriGeometryType.esriGeometryPolyline:
                        Display.SetSymbol((ISymbol)LineSymbol);
                        Display.DrawPolyline(element.Geometry);
                        break;
                    default:
                        Display.SetSymbol((ISymbol)FillSymbol);
                        Display.DrawPolygon(element.Geometry);
                        break;
                }
            }
        }
    }
}
