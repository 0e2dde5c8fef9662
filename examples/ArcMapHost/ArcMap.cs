// The ArcMap stand-in of this example: the main window around the host stand-in's application (MxApplicationClass)
// and its document and map, with ArcMap's own ArcToolbox extension; it hosts the add-ins' commands, tools, dockable
// windows and layer property pages as ArcMap does.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Editor;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.GeoprocessingUI;
using ESRI.ArcGIS.SystemUI;
using ICommand = ESRI.ArcGIS.esriSystem.ICommand;
using ITool = ESRI.ArcGIS.esriSystem.ITool;

namespace ArcMapHost
{
    /// <summary>The objects a property sheet hands its pages: the layer and the active view.</summary>
    public class ObjectSet : List<object>, ISet
    {
        private int m_next;
        public void Add(object unk) { base.Add(unk); }
        public void Remove(object unk) { base.Remove(unk); }
        public void RemoveAll() { Clear(); }
        public bool Find(object unk) { return Contains(unk); }
        public object Next() { return m_next < Count ? this[m_next++] : null; }
        public void Reset() { m_next = 0; }
    }

    public class ArcMapWindow : Form, IComPropertyPageSite
    {
        public readonly MxApplicationClass App = new MxApplicationClass();
        public MapClass Map => (MapClass)((IMxDocument)App.Document).FocusMap;
        /// <summary>ArcMap's own editor extension, loaded once for every add-in.</summary>
        public readonly EditorClass Editor = new EditorClass();
        /// <summary>The registered layer property pages; the sheet creates each page anew, as it does a COM class.</summary>
        public readonly List<Func<IComPropertyPage>> LayerPropertyPages = new List<Func<IComPropertyPage>>();
        private readonly ToolStrip m_toolbar = new ToolStrip { LayoutStyle = ToolStripLayoutStyle.Flow };
        private readonly Panel m_map = new DoubleBufferedPanel { Dock = DockStyle.Fill, BackColor = Color.White };
        private readonly Panel m_dock = new Panel { Dock = DockStyle.Right, Width = 370 };
        private readonly StatusStrip m_status = new StatusStrip();
        private readonly Dictionary<ToolStripButton, ICommand> m_commands = new Dictionary<ToolStripButton, ICommand>();
        private Button m_apply;
        public ITool CurrentTool { get; private set; }

        public ArcMapWindow()
        {
            Text = "ArcMap";
            ClientSize = new Size(1000, 680);
            Controls.Add(m_map);
            Controls.Add(new Splitter { Dock = DockStyle.Right });
            Controls.Add(m_dock);
            Controls.Add(m_toolbar);
            Controls.Add(m_status);
            m_status.Items.Add("");
            AddExtension(Editor);
            MapClass map = Map;
            map.ScreenDisplay.hWnd = m_map.Handle.ToInt32();
            m_map.Paint += (s, e) => Map.Draw(e.Graphics, m_map.ClientRectangle);
            // Another map shown, or another document opened: the window shows its focus map.
            IDocumentEvents_Event events = (IDocumentEvents_Event)App.Document;
            events.ActiveViewChanged += () => { Map.ScreenDisplay.hWnd = m_map.Handle.ToInt32(); m_map.Invalidate(); };
            events.OpenDocument += () => { Map.ScreenDisplay.hWnd = m_map.Handle.ToInt32(); m_map.Invalidate(); };
            m_map.Resize += (s, e) => map.ScreenDisplay.DisplayTransformation.DeviceFrame = new tagRECT { right = m_map.ClientSize.Width, bottom = m_map.ClientSize.Height };
            m_map.MouseDown += (s, e) => CurrentTool?.OnMouseDown(e.Button == MouseButtons.Right ? 2 : 1, 0, e.X, e.Y);
            Application.Idle += (s, e) => { Text = App.Caption; foreach (var c in m_commands) c.Key.Enabled = c.Value.Enabled; };
            AddExtension(new ArcToolboxExtensionClass());
        }

        /// <summary>Loads an extension as ArcMap does at start: Startup with the application.</summary>
        public void AddExtension(IExtension extension)
        {
            object hook = App;
            extension.Startup(ref hook);
            App.Extensions.Add(extension);
        }

        /// <summary>
        /// Creates a command or tool on the toolbar: OnCreate with the application; a click runs it or makes the tool
        /// current. The document's command bars hold it too.
        /// </summary>
        public ToolStripButton AddCommand(ICommand command)
        {
            command.OnCreate(App);
            ToolStripButton button = new ToolStripButton(command.Caption) { ToolTipText = command.Tooltip };
            button.Click += (s, e) =>
            {
                if (command is ITool tool) SelectTool(tool);
                else command.OnClick();
            };
            m_commands.Add(button, command);
            m_toolbar.Items.Add(button);
            ((CommandBarsClass)App.Document.CommandBars).Items.Add(new CommandItemClass(command));
            if (command is ITool first && CurrentTool == null) SelectTool(first);
            return button;
        }

        public ToolStripButton AddButton(string caption, Action click)
        {
            ToolStripButton button = new ToolStripButton(caption, null, (s, e) => click());
            m_toolbar.Items.Add(button);
            return button;
        }

        /// <summary>
        /// Registers an add-in's classes as its setup (regasm) does: each class's COM registration function is called
        /// with its key, HKEY_CLASSES_ROOT\CLSID\{clsid} (or with its type), and records the class's component categories.
        /// </summary>
        public static void Register(Assembly addIn)
        {
            foreach (Type type in addIn.GetTypes())
                foreach (MethodInfo register in type.GetMethods(BindingFlags.Static | BindingFlags.Public | BindingFlags.NonPublic).Where(m => m.IsDefined(typeof(ComRegisterFunctionAttribute), false)))
                    register.Invoke(null, new object[] { register.GetParameters()[0].ParameterType == typeof(Type) ? (object)type : @"HKEY_CLASSES_ROOT\CLSID\" + type.GUID.ToString("B").ToUpperInvariant() });
        }

        private void SelectTool(ITool tool)
        {
            CurrentTool?.Deactivate();
            CurrentTool = tool;
            foreach (var c in m_commands) c.Key.Checked = c.Value == tool;
            m_status.Items[0].Text = ((ICommand)tool).Message;
        }

        /// <summary>
        /// Creates a dockable window: OnCreate with the application, then its window docked at the right, where the
        /// application's window manager finds it (its caption shows while its window does).
        /// </summary>
        public void AddDockableWindow(IDockableWindowDef window)
        {
            window.OnCreate(App);
            Control control = Control.FromHandle((IntPtr)window.ChildHWND);
            // A form's window is made a child window, as ArcMap's SetParent does.
            if (control is Form form) { form.TopLevel = false; form.FormBorderStyle = FormBorderStyle.None; form.Visible = true; }
            control.Dock = DockStyle.Fill;
            m_dock.Controls.Add(control);
            Label caption = new Label { Text = window.Caption, Dock = DockStyle.Top, BackColor = SystemColors.ActiveCaption, ForeColor = SystemColors.ActiveCaptionText };
            control.VisibleChanged += (s, e) => caption.Visible = control.Visible;
            m_dock.Controls.Add(caption);
            App.DockableWindows.Add(new DockableWindowClass(window));
        }

        /// <summary>Clicks the current tool at a map point.</summary>
        public void ClickMap(double x, double y)
        {
            Map.ScreenDisplay.DisplayTransformation.FromMapPoint(new PointClass { X = x, Y = y }, out int px, out int py);
            CurrentTool.OnMouseDown(1, 0, px, py);
        }

        /// <summary>
        /// The layer property sheet: the pages that apply to the first layer they apply to, with OK, Cancel and
        /// Apply.
        /// </summary>
        public void ShowLayerProperties()
        {
            IMap map = Map;
            IEnumLayer layers = map.get_Layers(null, true);
            layers.Reset();
            for (ILayer layer = layers.Next(); layer != null; layer = layers.Next())
            {
                ObjectSet objects = new ObjectSet { layer, map };
                List<IComPropertyPage> pages = LayerPropertyPages.Select(create => create()).Where(p => p.Applies(objects)).ToList();
                if (pages.Count == 0) continue;
                using (Form sheet = new Form { Text = "Layer Properties - " + layer.Name, StartPosition = FormStartPosition.CenterParent, FormBorderStyle = FormBorderStyle.FixedDialog })
                {
                    TabControl tabs = new TabControl { Dock = DockStyle.Fill };
                    foreach (IComPropertyPage page in pages)
                    {
                        page.PageSite = this;
                        page.SetObjects(objects);
                        TabPage tab = new TabPage(page.Title);
                        tab.Controls.Add(Control.FromHandle((IntPtr)page.Activate()));
                        tabs.TabPages.Add(tab);
                        page.Show();
                    }
                    FlowLayoutPanel buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 34, FlowDirection = FlowDirection.RightToLeft };
                    m_apply = new Button { Text = "Apply", Enabled = false };
                    Button ok = new Button { Text = "OK", DialogResult = DialogResult.OK };
                    Button cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel };
                    m_apply.Click += (s, e) => { pages.ForEach(p => p.Apply()); m_apply.Enabled = false; };
                    buttons.Controls.AddRange(new Control[] { m_apply, cancel, ok });
                    sheet.Controls.Add(tabs);
                    sheet.Controls.Add(buttons);
                    sheet.ClientSize = new Size(Math.Max(330, pages.Max(p => p.Width) + 12), pages.Max(p => p.Height) + 70);
                    if (sheet.ShowDialog(this) == DialogResult.OK) pages.ForEach(p => p.Apply());
                    else pages.ForEach(p => p.Cancel());
                    pages.ForEach(p => p.Deactivate());
                }
                return;
            }
            MessageBox.Show(this, "No layer has property pages to show.", Text);
        }

        public void PageChanged() { if (m_apply != null) m_apply.Enabled = true; }

        private class DoubleBufferedPanel : Panel { public DoubleBufferedPanel() { DoubleBuffered = true; } }
    }
}
