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
    /// keeps the map, its layers and extent (the active view's), and draws nothing; its mouse events go to the
    /// current tool, which its buddy toolbar sets, with its window as the active view's display.
    /// </summary>
    public class AxMapControl : System.Windows.Forms.Control, System.ComponentModel.ISupportInitialize, IMapControl3, IMapControl4
    {
        public AxMapControl() { BackColor = System.Drawing.Color.White; }
        public void BeginInit() { }
        public void EndInit() { }
        private Carto.IMap m_map = new Carto.MapClass();
        public System.Windows.Forms.AxHost.State OcxState { get; set; }
        public object CustomProperty { get; set; }
        public Carto.IMap Map { get { return m_map; } set { m_map = value; OnMapReplaced?.Invoke(this, new IMapControlEvents2_OnMapReplacedEvent()); } }
        public Carto.IActiveView ActiveView => (Carto.IActiveView)m_map;
        public Geometry.ISpatialReference SpatialReference { get { return m_map.SpatialReference; } set { m_map.SpatialReference = value; } }
        public Geometry.IEnvelope Extent { get { return ActiveView.Extent; } set { ActiveView.Extent = value; } }
        public Geometry.IEnvelope FullExtent { get; set; }
        public esriSystem.ITool CurrentTool { get; set; }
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

        protected override void OnMouseDown(System.Windows.Forms.MouseEventArgs e) { base.OnMouseDown(e); ShowActiveView(); CurrentTool?.OnMouseDown(Button(e), Shift, e.X, e.Y); }
        protected override void OnMouseMove(System.Windows.Forms.MouseEventArgs e) { base.OnMouseMove(e); ShowActiveView(); CurrentTool?.OnMouseMove(Button(e), Shift, e.X, e.Y); }
        protected override void OnMouseUp(System.Windows.Forms.MouseEventArgs e) { base.OnMouseUp(e); ShowActiveView(); CurrentTool?.OnMouseUp(Button(e), Shift, e.X, e.Y); }
        /// <summary>The host's codes: buttons left 1, right 2, middle 4; keys Shift 1, Ctrl 2, Alt 4.</summary>
        private static int Button(System.Windows.Forms.MouseEventArgs e)
        {
            return (e.Button.HasFlag(System.Windows.Forms.MouseButtons.Left) ? 1 : 0) | (e.Button.HasFlag(System.Windows.Forms.MouseButtons.Right) ? 2 : 0) | (e.Button.HasFlag(System.Windows.Forms.MouseButtons.Middle) ? 4 : 0);
        }
        private static int Shift => (ModifierKeys.HasFlag(System.Windows.Forms.Keys.Shift) ? 1 : 0) | (ModifierKeys.HasFlag(System.Windows.Forms.Keys.Control) ? 2 : 0) | (ModifierKeys.HasFlag(System.Windows.Forms.Keys.Alt) ? 4 : 0);
        private void ShowActiveView()
        {
            Display.IScreenDisplay display = ActiveView.ScreenDisplay;
            display.hWnd = Handle.ToInt32();
            display.DisplayTransformation.DeviceFrame = new esriSystem.tagRECT { right = ClientSize.Width, bottom = ClientSize.Height };
        }
    }

    /// <summary>
    /// The toolbar control is an ActiveX control that cannot be hosted here: a plain control that keeps its commands and
    /// shows each as a button; a click runs a command, or makes a tool the current tool of the toolbar and of its buddy map.
    /// </summary>
    public class AxToolbarControl : System.Windows.Forms.Control, System.ComponentModel.ISupportInitialize, IToolbarControl
    {
        public void BeginInit() { }
        public void EndInit() { }
        private readonly System.Collections.Generic.List<object> m_items = new System.Collections.Generic.List<object>();
        private readonly System.Windows.Forms.ToolStrip m_strip = new System.Windows.Forms.ToolStrip { Dock = System.Windows.Forms.DockStyle.Fill, GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden };
        public AxToolbarControl() { Controls.Add(m_strip); }
        public esriSystem.ITool CurrentTool { get; private set; }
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
            if (item is esriSystem.ICommand command)
            {
                command.OnCreate(this);
                if (beginGroup && m_strip.Items.Count > 0) m_strip.Items.Add(new System.Windows.Forms.ToolStripSeparator());
                System.Windows.Forms.ToolStripButton button = new System.Windows.Forms.ToolStripButton(command.Caption) { ToolTipText = command.Tooltip };
                button.Click += (s, e) => ClickItem(command, button);
                m_strip.Items.Add(button);
            }
            m_items.Add(item);
        }
        private void ClickItem(esriSystem.ICommand command, System.Windows.Forms.ToolStripButton button)
        {
            if (!(command is esriSystem.ITool tool)) { command.OnClick(); return; }
            CurrentTool?.Deactivate();
            CurrentTool = tool;
            foreach (System.Windows.Forms.ToolStripItem item in m_strip.Items) if (item is System.Windows.Forms.ToolStripButton b) b.Checked = b == button;
            if (Buddy is AxMapControl map) map.CurrentTool = tool;
        }
        public void AddToolbarDef(object toolbarDef, int index, bool beginGroup, int groupSpacing, esriSystem.esriCommandStyles style) { m_items.Add(toolbarDef); }
        public void RemoveAll() { m_items.Clear(); m_strip.Items.Clear(); }
    }
    public class IMapControlEvents2_OnAfterDrawEvent : System.EventArgs { public int viewDrawPhase; }
    public class IMapControlEvents2_OnMapReplacedEvent : System.EventArgs { }
    public delegate void IMapControlEvents2_Ax_OnAfterDrawEventHandler(object sender, IMapControlEvents2_OnAfterDrawEvent e);
    public delegate void IMapControlEvents2_Ax_OnMapReplacedEventHandler(object sender, IMapControlEvents2_OnMapReplacedEvent e);
}
