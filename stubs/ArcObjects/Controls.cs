// Stand-in for the host's Controls library: the names that the program's code uses.
namespace ESRI.ArcGIS.Controls
{
    public interface IMapControl2 { object ActiveView { get; } }
    public interface IMapControl3 { Carto.IMap Map { get; } object CustomProperty { get; } }
    public interface IMapControl4 { Carto.IActiveView ActiveView { get; } object CustomProperty { set; } void Refresh(Carto.esriViewDrawPhase esriViewForeground, object p1, object p2); }
    public interface IToolbarControl { object Buddy { get; } }
}
namespace ESRI.ArcGIS.Controls
{
    /// <summary>
    /// The map control is an ActiveX control that cannot be hosted here: a plain control stands in its place. It
    /// keeps the map, its layers, extent and the shapes drawn on it, and draws nothing.
    /// </summary>
    public class AxMapControl : System.Windows.Forms.Control, System.ComponentModel.ISupportInitialize, IMapControl3, IMapControl4
    {
        public void BeginInit() { }
        public void EndInit() { }
        private Carto.IMap m_map = new Carto.MapClass();
        public System.Windows.Forms.AxHost.State OcxState { get; set; }
        public object CustomProperty { get; set; }
        public Carto.IMap Map { get { return m_map; } set { m_map = value; OnMapReplaced?.Invoke(this, new IMapControlEvents2_OnMapReplacedEvent()); } }
        public Carto.IActiveView ActiveView => (Carto.IActiveView)m_map;
        public Geometry.ISpatialReference SpatialReference { get { return m_map.SpatialReference; } set { m_map.SpatialReference = value; } }
        public Geometry.IEnvelope Extent { get; set; }
        public Geometry.IEnvelope FullExtent { get; set; }
        public int LayerCount => m_map.LayerCount;
        public Carto.ILayer get_Layer(int index) { return m_map.get_Layer(index); }
        public void AddLayer(Carto.ILayer layer, int toIndex = 0) { m_map.AddLayer(layer); }
        public void DeleteLayer(int index) { m_map.DeleteLayer(m_map.get_Layer(index)); }
        public void ClearLayers() { while (m_map.LayerCount > 0) DeleteLayer(0); }
        public void DrawShape(Geometry.IGeometry shape, ref object symbol) { }
        public void Refresh(Carto.esriViewDrawPhase phase, object data, object envelope) { OnAfterDraw?.Invoke(this, new IMapControlEvents2_OnAfterDrawEvent { viewDrawPhase = (int)phase }); }
        public event IMapControlEvents2_Ax_OnMapReplacedEventHandler OnMapReplaced;
        public event IMapControlEvents2_Ax_OnAfterDrawEventHandler OnAfterDraw;
        public event System.EventHandler OnSelectionChanged;
    }

    /// <summary>The toolbar control is an ActiveX control that cannot be hosted here: a plain control that keeps its commands.</summary>
    public class AxToolbarControl : System.Windows.Forms.Control, System.ComponentModel.ISupportInitialize, IToolbarControl
    {
        public void BeginInit() { }
        public void EndInit() { }
        private readonly System.Collections.Generic.List<object> m_items = new System.Collections.Generic.List<object>();
        public System.Windows.Forms.AxHost.State OcxState { get; set; }
        public object Buddy { get; private set; }
        public int Count => m_items.Count;
        /// <summary>
        /// The real control keeps a buddy set at design time in its OcxState, which is not read here: the commands added
        /// before the first buddy are created again with it.
        /// </summary>
        public void SetBuddyControl(object buddy)
        {
            bool first = Buddy == null;
            Buddy = buddy;
            if (first) foreach (esriSystem.ICommand command in System.Linq.Enumerable.OfType<esriSystem.ICommand>(m_items)) command.OnCreate(this);
        }
        public void AddItem(object item, int subType, int index, bool beginGroup, int groupSpacing, esriSystem.esriCommandStyles style)
        {
            if (item is esriSystem.ICommand command) command.OnCreate(this);
            m_items.Add(item);
        }
        public void AddToolbarDef(object toolbarDef, int index, bool beginGroup, int groupSpacing, esriSystem.esriCommandStyles style) { m_items.Add(toolbarDef); }
        public void RemoveAll() { m_items.Clear(); }
    }
    public class IMapControlEvents2_OnAfterDrawEvent : System.EventArgs { public int viewDrawPhase; }
    public class IMapControlEvents2_OnMapReplacedEvent : System.EventArgs { }
    public delegate void IMapControlEvents2_Ax_OnAfterDrawEventHandler(object sender, IMapControlEvents2_OnAfterDrawEvent e);
    public delegate void IMapControlEvents2_Ax_OnMapReplacedEventHandler(object sender, IMapControlEvents2_OnMapReplacedEvent e);
}
