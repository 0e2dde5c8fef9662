// Stand-in for the Infragistics WinForms controls: toolbars and menus, handed to WinForms ToolStrips.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinToolbars
{
    /// <summary>
    /// Maps Infragistics toolbar tools onto WinForms ToolStrip items. Each placement of a tool is a
    /// ToolBase whose ToolStripItem is built lazily, and rebuilt when the tool moves between a menu
    /// and a toolbar. Root tools live in the manager's Tools. A tool added elsewhere under a root's
    /// key takes the root's SharedProps, so a caption or state change redraws every placement. Each
    /// non-root ToolsCollection rebuilds the item collection bound by SyncInto whenever it changes.
    /// Toolbars go into dock areas found or created by DockedPosition, and clicks, drop-downs and
    /// typing come back as events that EventManager.AllEventsEnabled can silence.
    /// </summary>
    public enum DockedPosition { Top, Bottom, Left, Right }
    public enum ToolbarStyle { VisualStudio2005 }
    public enum ToolDisplayStyle { Default, ImageAndText }
    public enum DropDownArrowStyle { Default, Segmented }
    public enum StateButtonMenuDisplayStyle { CheckMark, DisplayToolImage }

    public delegate void ToolClickEventHandler(object sender, ToolClickEventArgs e);
    public delegate void ToolEventHandler(object sender, ToolEventArgs e);
    public delegate void ToolKeyEventHandler(object sender, ToolKeyEventArgs e);
    public delegate void BeforeToolDropdownEventHandler(object sender, BeforeToolDropdownEventArgs e);
    public delegate void BeforeToolbarListDropdownEventHandler(object sender, BeforeToolbarListDropdownEventArgs e);

    public class ToolEventArgs : EventArgs
    {
        public ToolEventArgs(ToolBase tool) { Tool = tool; }
        public ToolBase Tool { get; private set; }
    }

    public class ToolClickEventArgs : ToolEventArgs
    {
        public ToolClickEventArgs(ToolBase tool) : base(tool) { }
    }

    public class ToolKeyEventArgs : ToolEventArgs
    {
        public ToolKeyEventArgs(ToolBase tool, Keys keyCode) : base(tool) { KeyCode = keyCode; }
        public Keys KeyCode { get; private set; }
    }

    public class BeforeToolDropdownEventArgs : CancelEventArgs
    {
        public BeforeToolDropdownEventArgs(ToolBase tool) { Tool = tool; }
        public ToolBase Tool { get; private set; }
    }

    public class BeforeToolbarListDropdownEventArgs : CancelEventArgs { }

    public class ToolAppearances
    {
        private readonly SharedProps m_owner;
        private Appearance m_appearance;
        internal ToolAppearances(SharedProps owner) { m_owner = owner; }
        public Appearance Appearance { get { return m_appearance; } set { m_appearance = value; m_owner.Changed(); } }
    }

    /// <summary>What every instance of a tool shares: caption, tooltip, image and state; changes show on all of them.</summary>
    public class SharedProps
    {
        internal readonly List<ToolBase> Tools = new List<ToolBase>();
        private string m_caption, m_toolTipText;
        private bool m_enabled = true, m_visible = true, m_checked;
        private ToolDisplayStyle m_displayStyle;

        internal SharedProps() { AppearancesSmall = new ToolAppearances(this); }

        public ToolAppearances AppearancesSmall { get; private set; }
        public string Caption { get { return m_caption; } set { m_caption = value; Changed(); } }
        public string ToolTipText { get { return m_toolTipText; } set { m_toolTipText = value; Changed(); } }
        public bool Enabled { get { return m_enabled; } set { m_enabled = value; Changed(); } }
        public bool Visible { get { return m_visible; } set { m_visible = value; Changed(); } }
        public ToolDisplayStyle DisplayStyle { get { return m_displayStyle; } set { m_displayStyle = value; Changed(); } }
        internal bool Checked { get { return m_checked; } set { m_checked = value; Changed(); } }

        internal void Changed()
        {
            foreach (ToolBase tool in Tools)
                tool.Show();
        }
    }

    public class InstanceProps
    {
        private readonly ToolBase m_tool;
        private bool m_isFirstInGroup;
        internal InstanceProps(ToolBase tool) { m_tool = tool; }

        public bool IsFirstInGroup
        {
            get { return m_isFirstInGroup; }
            set
            {
                m_isFirstInGroup = value;
                if (m_tool.Owner != null)
                    m_tool.Owner.Sync();
            }
        }
    }

    /// <summary>A tool; each instance placed on a toolbar or menu shows as one ToolStripItem.</summary>
    public abstract class ToolBase
    {
        internal ToolsCollection Owner;
        internal UltraToolbarsManager Manager;
        private ToolStripItem m_item;

        protected ToolBase(string key)
        {
            Key = key;
            SharedProps = new SharedProps();
            SharedProps.Tools.Add(this);
            InstanceProps = new InstanceProps(this);
        }

        public string Key { get; private set; }
        public object Tag { get; set; }
        public SharedProps SharedProps { get; private set; }
        public InstanceProps InstanceProps { get; private set; }

        internal abstract ToolStripItem CreateItem(bool inMenu);

        internal ToolBase CreateInstance()
        {
            ToolBase instance = (ToolBase)MemberwiseClone();
            instance.m_item = null;
            instance.Owner = null;
            instance.InstanceProps = new InstanceProps(instance);
            SharedProps.Tools.Add(instance);
            return instance;
        }

        internal void Share(ToolBase root)
        {
            SharedProps.Tools.Remove(this);
            SharedProps = root.SharedProps;
            SharedProps.Tools.Add(this);
            PopupMenuTool popup = this as PopupMenuTool;
            if (popup != null && root is PopupMenuTool)
                popup.Tools = ((PopupMenuTool)root).Tools;
        }

        internal ToolStripItem Item(bool inMenu)
        {
            if (m_item == null || (m_item is ToolStripMenuItem) != inMenu)
            {
                m_item = CreateItem(inMenu);
                m_item.Click += delegate { OnClick(); };
                Show();
            }
            return m_item;
        }

        internal virtual void OnClick()
        {
            UltraToolbarsManager manager = FindManager();
            if (manager != null)
                manager.RaiseToolClick(this);
        }

        internal UltraToolbarsManager FindManager()
        {
            return Manager ?? (Owner != null ? Owner.Manager : null);
        }

        internal virtual void Show()
        {
            if (m_item == null)
                return;
            Image image = Appearance.ImageOf(SharedProps.AppearancesSmall.Appearance);
            // A text box keeps what the user typed; its caption is no content.
            if (!(m_item is ToolStripTextBox))
                m_item.Text = SharedProps.Caption;
            m_item.ToolTipText = SharedProps.ToolTipText;
            m_item.Enabled = SharedProps.Enabled;
            m_item.Visible = SharedProps.Visible;
            m_item.Image = image;
            if (!(m_item is ToolStripMenuItem))
                m_item.DisplayStyle = image == null || SharedProps.DisplayStyle == ToolDisplayStyle.ImageAndText ? ToolStripItemDisplayStyle.ImageAndText : ToolStripItemDisplayStyle.Image;
            ToolStripMenuItem menuItem = m_item as ToolStripMenuItem;
            if (menuItem != null)
                menuItem.Checked = SharedProps.Checked;
            ToolStripButton button = m_item as ToolStripButton;
            if (button != null)
                button.Checked = SharedProps.Checked;
        }
    }

    public class ButtonTool : ToolBase
    {
        public ButtonTool(string key) : base(key) { }

        internal override ToolStripItem CreateItem(bool inMenu)
        {
            return inMenu ? (ToolStripItem)new ToolStripMenuItem() : new ToolStripButton();
        }
    }

    public class StateButtonTool : ButtonTool
    {
        public StateButtonTool(string key) : base(key) { }

        /// <summary>
        /// MenuDisplayStyle is only stored: a checked state button in a menu always shows a check
        /// mark here, while Infragistics shows the tool image as pressed for DisplayToolImage.
        /// </summary>
        public StateButtonMenuDisplayStyle MenuDisplayStyle { get; set; }

        /// <summary>Setting a new state raises ToolClick, as a click does.</summary>
        public bool Checked
        {
            get { return SharedProps.Checked; }
            set
            {
                if (SharedProps.Checked == value)
                    return;
                SharedProps.Checked = value;
                base.OnClick();
            }
        }

        internal override void OnClick()
        {
            Checked = !Checked;
        }
    }

    public class PopupMenuTool : ToolBase
    {
        public PopupMenuTool(string key) : base(key)
        {
            Tools = new ToolsCollection(() => FindManager(), true);
        }

        public ToolsCollection Tools { get; internal set; }
        public DropDownArrowStyle DropDownArrowStyle { get; set; }

        internal override ToolStripItem CreateItem(bool inMenu)
        {
            ToolStripDropDownItem item = inMenu ? new ToolStripMenuItem() : DropDownArrowStyle == DropDownArrowStyle.Segmented ? new ToolStripSplitButton() : (ToolStripDropDownItem)new ToolStripDropDownButton();
            Tools.SyncInto(item.DropDownItems);
            item.DropDownOpening += delegate
            {
                UltraToolbarsManager manager = FindManager();
                if (manager != null)
                    manager.RaiseBeforeToolDropdown(this);
                Tools.SyncInto(item.DropDownItems);
            };
            return item;
        }

        internal override void OnClick()
        {
        }
    }

    public class TextBoxTool : ToolBase
    {
        public TextBoxTool(string key) : base(key) { }

        public event ToolEventHandler ToolValueChanged;
        public event ToolKeyEventHandler ToolKeyDown;

        public int MaxLength { get; set; }
        /// <summary>
        /// Text is only written from what the user types: setting it never reaches the box, and it
        /// is not copied into a newly created box, unlike Infragistics, where setting Text changes
        /// the shown edit text.
        /// </summary>
        public string Text { get; set; }

        internal override ToolStripItem CreateItem(bool inMenu)
        {
            ToolStripTextBox box = new ToolStripTextBox();
            box.MaxLength = MaxLength > 0 ? MaxLength : 32767;
            // On a toolbar, Mono measures the text box 0 px wide; it keeps its default width.
            box.Control.MinimumSize = new Size(box.Width, 0);
            box.TextChanged += delegate
            {
                Text = box.Text;
                UltraToolbarsManager manager = FindManager();
                if (ToolValueChanged != null && (manager == null || manager.EventManager.AllEventsEnabled))
                    ToolValueChanged(this, new ToolEventArgs(this));
            };
            box.KeyDown += (sender, e) =>
            {
                UltraToolbarsManager manager = FindManager();
                if (ToolKeyDown != null && (manager == null || manager.EventManager.AllEventsEnabled))
                    ToolKeyDown(this, new ToolKeyEventArgs(this, e.KeyCode));
            };
            return box;
        }

        internal override void OnClick()
        {
        }
    }

    /// <summary>The tools of the manager (the root tools), of a toolbar or of a popup menu.</summary>
    public class ToolsCollection : IEnumerable<ToolBase>
    {
        private readonly List<ToolBase> m_tools = new List<ToolBase>();
        private readonly Func<UltraToolbarsManager> m_manager;
        private readonly bool m_inMenu;
        private ToolStripItemCollection m_target;

        internal ToolsCollection(Func<UltraToolbarsManager> manager, bool inMenu)
        {
            m_manager = manager;
            m_inMenu = inMenu;
        }

        internal UltraToolbarsManager Manager { get { return m_manager(); } }
        private bool IsRoot { get { return Manager != null && Manager.Tools == this; } }

        public int Count { get { return m_tools.Count; } }
        public ToolBase this[int index] { get { return m_tools[index]; } }
        public ToolBase this[string key] { get { return m_tools.Find(t => t.Key == key); } }

        public void Add(ToolBase tool) { AddRange(new[] { tool }); }

        public void AddRange(ToolBase[] tools)
        {
            foreach (ToolBase tool in tools)
            {
                if (IsRoot)
                    tool.Manager = Manager;
                else if (Manager != null && Manager.Tools[tool.Key] != null)
                    tool.Share(Manager.Tools[tool.Key]);
                tool.Owner = this;
                m_tools.Add(tool);
            }
            Sync();
        }

        /// <summary>Places an instance of the manager's root tool with this key here.</summary>
        public ToolBase AddTool(string key)
        {
            ToolBase instance = Manager.Tools[key].CreateInstance();
            instance.Owner = this;
            m_tools.Add(instance);
            Sync();
            return instance;
        }

        /// <summary>Removing a root tool removes every instance of it.</summary>
        public void Remove(ToolBase tool)
        {
            if (IsRoot)
            {
                foreach (ToolBase instance in tool.SharedProps.Tools.ToArray())
                    if (instance.Owner != null && instance.Owner != this)
                        instance.Owner.RemoveInstance(instance);
                m_tools.RemoveAll(t => t.Key == tool.Key);
            }
            else
                RemoveInstance(tool);
        }

        private void RemoveInstance(ToolBase tool)
        {
            m_tools.Remove(tool);
            tool.SharedProps.Tools.Remove(tool);
            tool.Owner = null;
            Sync();
        }

        public void Clear()
        {
            foreach (ToolBase tool in m_tools)
                tool.Owner = null;
            m_tools.Clear();
            Sync();
        }

        public IEnumerator<ToolBase> GetEnumerator() { return m_tools.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }

        internal void SyncInto(ToolStripItemCollection target)
        {
            m_target = target;
            Sync();
        }

        internal void Sync()
        {
            if (m_target == null || IsRoot)
                return;
            m_target.Clear();
            foreach (ToolBase tool in m_tools)
            {
                if (tool.InstanceProps.IsFirstInGroup && m_target.Count > 0)
                    m_target.Add(new ToolStripSeparator());
                m_target.Add(tool.Item(m_inMenu));
            }
        }
    }

    public class UltraToolbarSettings
    {
        public DefaultableBoolean AllowCustomize { get; set; }
        public int ToolSpacing { get; set; }
    }

    /// <summary>A toolbar, shown as a ToolStrip (a MenuStrip for the main menu bar) in its dock area.</summary>
    public class UltraToolbar
    {
        private ToolStrip m_strip = new ToolStrip();
        private DockedPosition m_dockedPosition;
        private bool m_isMainMenuBar;
        private bool m_visible = true;
        internal UltraToolbarsManager Manager;

        public UltraToolbar(string key)
        {
            Key = key;
            Settings = new UltraToolbarSettings();
            Tools = new ToolsCollection(() => Manager, false);
            Tools.SyncInto(m_strip.Items);
        }

        internal string Key { get; private set; }
        public object Tag { get; set; }
        public UltraToolbarSettings Settings { get; private set; }
        public ToolsCollection Tools { get; private set; }
        /// <summary>
        /// DockedColumn is stored but unused: every toolbar takes its own full-width row in its
        /// dock area here, while Infragistics puts toolbars of the same DockedRow side by side in
        /// column order.
        /// </summary>
        public int DockedColumn { get; set; }
        public int DockedRow { get; set; }
        public string Text { get { return m_strip.Text; } set { m_strip.Text = value; } }
        public bool Visible { get { return m_visible; } set { m_visible = value; m_strip.Visible = value; } }
        internal ToolStrip Strip { get { return m_strip; } }

        public DockedPosition DockedPosition
        {
            get { return m_dockedPosition; }
            set { m_dockedPosition = value; if (Manager != null) Manager.ShowToolbar(this); }
        }

        public bool IsMainMenuBar
        {
            get { return m_isMainMenuBar; }
            set
            {
                if (m_isMainMenuBar == value)
                    return;
                m_isMainMenuBar = value;
                ToolStrip strip = value ? new MenuStrip() : new ToolStrip();
                strip.Text = m_strip.Text;
                strip.Visible = m_visible;
                if (m_strip.Parent != null)
                    m_strip.Parent.Controls.Remove(m_strip);
                m_strip = strip;
                Tools = new ToolsCollection(() => Manager, value);
                Tools.SyncInto(m_strip.Items);
                if (Manager != null)
                    Manager.ShowToolbar(this);
            }
        }
    }

    public class UltraToolbarsCollection : IEnumerable<UltraToolbar>
    {
        private readonly List<UltraToolbar> m_toolbars = new List<UltraToolbar>();
        private readonly UltraToolbarsManager m_manager;
        internal UltraToolbarsCollection(UltraToolbarsManager manager) { m_manager = manager; }

        public int Count { get { return m_toolbars.Count; } }
        public UltraToolbar this[int index] { get { return m_toolbars[index]; } }
        public UltraToolbar this[string key] { get { return m_toolbars.Find(t => t.Key == key); } }

        public UltraToolbar AddToolbar(string key)
        {
            UltraToolbar toolbar = new UltraToolbar(key);
            AddRange(new[] { toolbar });
            return toolbar;
        }

        public void AddRange(UltraToolbar[] toolbars)
        {
            foreach (UltraToolbar toolbar in toolbars)
            {
                toolbar.Manager = m_manager;
                m_toolbars.Add(toolbar);
                m_manager.ShowToolbar(toolbar);
            }
        }

        public void Clear()
        {
            foreach (UltraToolbar toolbar in m_toolbars)
                if (toolbar.Strip.Parent != null)
                    toolbar.Strip.Parent.Controls.Remove(toolbar.Strip);
            m_toolbars.Clear();
        }

        public IEnumerator<UltraToolbar> GetEnumerator() { return m_toolbars.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class ToolbarsManagerSettings
    {
        public DefaultableBoolean AllowCustomize { get; set; }
    }

    public class ToolbarsEventManager
    {
        private bool m_allEventsEnabled = true;
        public bool AllEventsEnabled { get { return m_allEventsEnabled; } set { m_allEventsEnabled = value; } }
    }

    /// <summary>Holds the tools and toolbars of a form, places the toolbars in its dock areas and raises the tool events.</summary>
    public class UltraToolbarsManager : Component, ISupportInitialize
    {
        private readonly List<UltraToolbarsDockArea> m_dockAreas = new List<UltraToolbarsDockArea>();

        public event ToolClickEventHandler ToolClick;
        public event BeforeToolDropdownEventHandler BeforeToolDropdown;
        /// <summary>No list of toolbars is offered here, so it never drops down.</summary>
        public event BeforeToolbarListDropdownEventHandler BeforeToolbarListDropdown { add { } remove { } }

        public UltraToolbarsManager(IContainer container)
        {
            container.Add(this);
            Tools = new ToolsCollection(() => this, false);
            Toolbars = new UltraToolbarsCollection(this);
            ToolbarSettings = new ToolbarsManagerSettings();
            EventManager = new ToolbarsEventManager();
        }

        public ToolsCollection Tools { get; private set; }
        public UltraToolbarsCollection Toolbars { get; private set; }
        public ToolbarsManagerSettings ToolbarSettings { get; private set; }
        public ToolbarsEventManager EventManager { get; private set; }
        public ContainerControl DockWithinContainer { get; set; }
        /// <summary>
        /// Style is only stored; strips keep the default ToolStrip rendering instead of the chosen
        /// Infragistics look.
        /// </summary>
        public ToolbarStyle Style { get; set; }
        public int ShowFullMenusDelay { get; set; }
        public int DesignerFlags { get; set; }

        /// <summary>Shows the popup menu tool with this key when the control is right-clicked.</summary>
        public void SetContextMenuUltra(Control control, string key)
        {
            ContextMenuStrip menu = new ContextMenuStrip();
            menu.Opening += (sender, e) =>
            {
                PopupMenuTool popup = Tools[key] as PopupMenuTool;
                if (popup == null || RaiseBeforeToolDropdown(popup))
                {
                    e.Cancel = true;
                    return;
                }
                popup.Tools.SyncInto(menu.Items);
                e.Cancel = menu.Items.Count == 0;
            };
            control.ContextMenuStrip = menu;
        }

        internal void AddDockArea(UltraToolbarsDockArea area)
        {
            m_dockAreas.Add(area);
            foreach (UltraToolbar toolbar in Toolbars)
                ShowToolbar(toolbar);
        }

        internal void ShowToolbar(UltraToolbar toolbar)
        {
            UltraToolbarsDockArea area = m_dockAreas.Find(a => a.DockedPosition == toolbar.DockedPosition);
            if (area == null && DockWithinContainer != null)
            {
                area = new UltraToolbarsDockArea { DockedPosition = toolbar.DockedPosition };
                DockWithinContainer.Controls.Add(area);
                area.ToolbarsManager = this;
                return;
            }
            if (area != null && toolbar.Strip.Parent != area)
            {
                if (toolbar.Strip.Parent != null)
                    toolbar.Strip.Parent.Controls.Remove(toolbar.Strip);
                area.Add(toolbar);
            }
        }

        internal void RaiseToolClick(ToolBase tool)
        {
            if (ToolClick != null && EventManager.AllEventsEnabled)
                ToolClick(this, new ToolClickEventArgs(tool));
        }

        /// <summary>Returns true when a handler cancels the drop-down.</summary>
        internal bool RaiseBeforeToolDropdown(ToolBase tool)
        {
            BeforeToolDropdownEventArgs e = new BeforeToolDropdownEventArgs(tool);
            if (BeforeToolDropdown != null && EventManager.AllEventsEnabled)
                BeforeToolDropdown(this, e);
            return e.Cancel;
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>An edge of the form where the manager's toolbars are docked, in the order of their rows.</summary>
    public class UltraToolbarsDockArea : Panel
    {
        private DockedPosition m_dockedPosition;
        private UltraToolbarsManager m_manager;

        public UltraToolbarsDockArea()
        {
            Dock = DockStyle.Top;
            Height = 0;
        }

        public DockedPosition DockedPosition
        {
            get { return m_dockedPosition; }
            set
            {
                m_dockedPosition = value;
                Dock = value == DockedPosition.Bottom ? DockStyle.Bottom : value == DockedPosition.Left ? DockStyle.Left : value == DockedPosition.Right ? DockStyle.Right : DockStyle.Top;
            }
        }

        public UltraToolbarsManager ToolbarsManager
        {
            get { return m_manager; }
            set { m_manager = value; if (value != null) value.AddDockArea(this); }
        }

        private bool Vertical { get { return Dock == DockStyle.Left || Dock == DockStyle.Right; } }

        internal void Add(UltraToolbar toolbar)
        {
            ToolStrip strip = toolbar.Strip;
            strip.Tag = toolbar;
            strip.Dock = Vertical ? DockStyle.Left : DockStyle.Top;
            if (Vertical)
                strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow;
            Controls.Add(strip);
            strip.SizeChanged += delegate { Arrange(); };
            strip.VisibleChanged += delegate { Arrange(); };
            Arrange();
        }

        /// <summary>Lower rows are docked first, so they sit nearer the edge.</summary>
        private void Arrange()
        {
            List<ToolStrip> strips = new List<ToolStrip>();
            foreach (Control control in Controls)
                strips.Add((ToolStrip)control);
            strips.Sort((x, y) => ((UltraToolbar)x.Tag).DockedRow.CompareTo(((UltraToolbar)y.Tag).DockedRow));
            int size = 0;
            for (int i = 0; i < strips.Count; i++)
            {
                Controls.SetChildIndex(strips[i], strips.Count - 1 - i);
                if (((UltraToolbar)strips[i].Tag).Visible)
                    size += Vertical ? strips[i].Width : strips[i].Height;
            }
            if (Vertical)
                Width = size;
            else
                Height = size;
        }
    }
}
