// Stand-in for the Infragistics WinForms controls: dock panes, handed to WinForms panels, splitters and tabs.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabs
{
    public enum TabSizing { SizeToFit }
}

namespace Infragistics.Win.UltraWinDock
{
    public enum DockedLocation { Floating, DockedLeft, DockedRight, DockedTop, DockedBottom }
    public enum ChildPaneStyle { TabGroup, HorizontalSplit, VerticalSplit, SlidingGroup }
    public enum WindowStyle { VisualStudio2005 }
    public enum AnimationSpeed { Fast }
    public enum DockAreaLayoutStyle { Default, FillContainer }
    public enum DragWindowStyle { LayeredWindowWithIndicators }
    public enum PaneButton { Close }

    public delegate void ControlPaneEventHandler(object sender, ControlPaneEventArgs e);
    public delegate void PaneButtonEventHandler(object sender, PaneButtonEventArgs e);

    public class ControlPaneEventArgs : EventArgs
    {
        public ControlPaneEventArgs(DockableControlPane pane) { Pane = pane; }
        public DockableControlPane Pane { get; private set; }
    }

    public class PaneButtonEventArgs : EventArgs
    {
        public PaneButtonEventArgs(DockablePaneBase pane, PaneButton button) { Pane = pane; Button = button; }
        public DockablePaneBase Pane { get; private set; }
        public PaneButton Button { get; private set; }
    }

    public class PaneSettings
    {
        internal PaneSettings() { TabAppearance = new Appearance(); }
        public Appearance TabAppearance { get; private set; }
    }

    public class GroupSettings
    {
        public UltraWinTabs.TabSizing TabSizing { get; set; }
    }

    public abstract class DockablePaneBase
    {
        internal DockableGroupPane Parent;
        private string m_text;

        public object Tag { get; set; }
        public virtual Size Size { get; set; }
        public string Text { get { return m_text; } set { m_text = value; Relayout(); } }
        public int Index { get { return Parent == null ? -1 : Parent.Panes.IndexOf(this); } }

        public DockAreaPane DockAreaPane
        {
            get { return this as DockAreaPane ?? (Parent == null ? null : Parent.DockAreaPane); }
        }

        internal UltraDockManager Manager { get { return DockAreaPane == null ? null : DockAreaPane.Owner; } }

        public bool IsSelectedTab
        {
            get { return Parent != null && Parent.SelectedPane == this; }
            set { if (value && Parent != null) { Parent.SelectedPane = this; Relayout(); } }
        }

        /// <summary>Shows the pane's tab and makes it the active pane.</summary>
        public void Activate()
        {
            for (DockablePaneBase pane = this; pane.Parent != null; pane = pane.Parent)
                pane.Parent.SelectedPane = pane;
            Relayout();
            if (Manager != null && this is DockableControlPane)
                Manager.SetActivePane((DockableControlPane)this);
        }

        public abstract void Close(bool raiseEvents);

        internal void Relayout()
        {
            if (Manager != null)
                Manager.Relayout();
        }

        internal abstract Control View();
    }

    /// <summary>A pane holding one control; shown as a tab page or a part of its group.</summary>
    public class DockableControlPane : DockablePaneBase
    {
        private Control m_control;
        private bool m_closed;
        private string m_textTab;

        public DockableControlPane() { Settings = new PaneSettings(); }

        public PaneSettings Settings { get; private set; }
        /// <summary>
        /// Kept only. An unpinned pane stays laid out with the others here, and FlyoutSize is never
        /// applied. Infragistics instead hides an unpinned pane behind a tab at the edge of its
        /// area and slides it out when that tab is used.
        /// </summary>
        public bool Pinned { get; set; }
        public Size FlyoutSize { get; set; }
        internal TabPage Tab;
        /// <summary>A new caption shows on the pane's tab; the panes stay as they are.</summary>
        public string TextTab { get { return m_textTab; } set { m_textTab = value; if (Tab != null) Tab.Text = value; } }
        public bool Closed { get { return m_closed; } set { m_closed = value; Relayout(); } }

        public Control Control
        {
            get { return m_control; }
            set
            {
                m_control = value;
                if (value != null)
                    value.Enter += delegate { if (Manager != null) Manager.SetActivePane(this); };
                Relayout();
            }
        }

        public override void Close(bool raiseEvents) { Closed = true; }

        internal override Control View()
        {
            if (m_control != null)
            {
                m_control.Dock = DockStyle.Fill;
                m_control.Visible = true;
            }
            return m_control;
        }
    }

    /// <summary>A pane holding other panes as tabs or side by side.</summary>
    public class DockableGroupPane : DockablePaneBase
    {
        private ChildPaneStyle m_childPaneStyle;
        internal DockablePaneBase SelectedPane;

        public DockableGroupPane()
        {
            Panes = new DockablePanesCollection(this);
            GroupSettings = new GroupSettings();
        }

        public DockablePanesCollection Panes { get; private set; }
        public GroupSettings GroupSettings { get; private set; }
        public ChildPaneStyle ChildPaneStyle { get { return m_childPaneStyle; } set { m_childPaneStyle = value; Relayout(); } }

        public override void Close(bool raiseEvents)
        {
            foreach (DockablePaneBase pane in Panes)
                pane.Close(raiseEvents);
        }

        internal bool IsShown
        {
            get
            {
                foreach (DockablePaneBase pane in Panes)
                    if (pane is DockableGroupPane ? ((DockableGroupPane)pane).IsShown : !((DockableControlPane)pane).Closed && ((DockableControlPane)pane).Control != null)
                        return true;
                return false;
            }
        }

        internal override Control View()
        {
            List<DockablePaneBase> shown = new List<DockablePaneBase>();
            foreach (DockablePaneBase pane in Panes)
                if (pane is DockableGroupPane ? ((DockableGroupPane)pane).IsShown : !((DockableControlPane)pane).Closed && ((DockableControlPane)pane).Control != null)
                    shown.Add(pane);
            // A sliding group is drawn as tabs here, the same as a tab group, whereas Infragistics
            // shows sliding groups in a style of their own.
            if (ChildPaneStyle == ChildPaneStyle.TabGroup || ChildPaneStyle == ChildPaneStyle.SlidingGroup)
                return TabView(shown);
            Panel panel = new Panel { Dock = DockStyle.Fill };
            bool vertical = ChildPaneStyle == ChildPaneStyle.VerticalSplit;
            for (int i = 0; i < shown.Count; i++)
            {
                Control view = shown[i].View();
                if (i < shown.Count - 1)
                {
                    view.Dock = vertical ? DockStyle.Left : DockStyle.Top;
                    view.Size = shown[i].Size;
                    panel.Controls.Add(view);
                    panel.Controls.Add(new Splitter { Dock = view.Dock });
                }
                else
                    panel.Controls.Add(view);
                view.BringToFront();
            }
            return panel;
        }

        private Control TabView(List<DockablePaneBase> shown)
        {
            TabControl tabs = new TabControl { Dock = DockStyle.Fill, ImageList = new ImageList { ColorDepth = ColorDepth.Depth32Bit } };
            foreach (DockablePaneBase pane in shown)
            {
                DockableControlPane controlPane = pane as DockableControlPane;
                TabPage page = new TabPage(controlPane != null ? controlPane.TextTab ?? controlPane.Text : pane.Text) { Tag = pane };
                if (controlPane != null)
                    controlPane.Tab = page;
                Image image = controlPane != null ? Appearance.ImageOf(controlPane.Settings.TabAppearance) : null;
                if (image != null)
                {
                    tabs.ImageList.Images.Add(image);
                    page.ImageIndex = tabs.ImageList.Images.Count - 1;
                }
                page.Controls.Add(pane.View());
                tabs.TabPages.Add(page);
                if (pane == SelectedPane)
                    tabs.SelectedTab = page;
            }
            tabs.SelectedIndexChanged += delegate
            {
                if (tabs.SelectedTab == null)
                    return;
                SelectedPane = (DockablePaneBase)tabs.SelectedTab.Tag;
                if (SelectedPane is DockableControlPane && Manager != null)
                    Manager.SetActivePane((DockableControlPane)SelectedPane);
            };
            // Here ShowCloseButton only adds a right-click Close item to each tab group. That item
            // raises AfterPaneButtonClick and leaves the pane open, so a handler must close it.
            // Infragistics instead shows a close button on the pane, and that button closes it.
            if (Manager != null && Manager.ShowCloseButton)
            {
                // The menu is the tabs' own: a right click in a pane's control is that control's.
                ContextMenuStrip menu = new ContextMenuStrip();
                menu.Items.Add("Close", null, delegate
                {
                    if (tabs.SelectedTab != null)
                        Manager.RaisePaneButtonClick((DockablePaneBase)tabs.SelectedTab.Tag, PaneButton.Close);
                });
                tabs.MouseUp += (sender, e) => { if (e.Button == MouseButtons.Right) menu.Show(tabs, e.Location); };
            }
            return tabs;
        }
    }

    /// <summary>A top-level area: docked at one side of the host control, or floating in its own window.</summary>
    public class DockAreaPane : DockableGroupPane
    {
        internal UltraDockManager Owner;
        internal Control Host;
        private Size m_size;

        public DockAreaPane(DockedLocation location)
        {
            DockedLocation = location;
            Host = location == DockedLocation.Floating
                ? (Control)new Form { FormBorderStyle = FormBorderStyle.SizableToolWindow, ShowInTaskbar = false, StartPosition = FormStartPosition.Manual }
                : new Panel();
        }

        public DockedLocation DockedLocation { get; private set; }
        public Point FloatingLocation { get { return Host.Location; } set { Host.Location = value; } }

        public override Size Size
        {
            get { return m_size; }
            set { m_size = value; Host.Size = value; }
        }
    }

    public class DockablePanesCollection : IEnumerable<DockablePaneBase>
    {
        private readonly List<DockablePaneBase> m_panes = new List<DockablePaneBase>();
        private readonly DockableGroupPane m_owner;
        internal DockablePanesCollection(DockableGroupPane owner) { m_owner = owner; }

        public int Count { get { return m_panes.Count; } }
        public DockablePaneBase this[int index] { get { return m_panes[index]; } }
        internal int IndexOf(DockablePaneBase pane) { return m_panes.IndexOf(pane); }

        public int Add(DockablePaneBase pane)
        {
            pane.Parent = m_owner;
            m_panes.Add(pane);
            m_owner.Relayout();
            return m_panes.Count - 1;
        }

        public IEnumerator<DockablePaneBase> GetEnumerator() { return m_panes.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class DockAreasCollection : IEnumerable<DockAreaPane>
    {
        private readonly List<DockAreaPane> m_areas = new List<DockAreaPane>();
        private readonly UltraDockManager m_owner;
        internal DockAreasCollection(UltraDockManager owner) { m_owner = owner; }

        public int Count { get { return m_areas.Count; } }
        public DockAreaPane this[int index] { get { return m_areas[index]; } }
        public int IndexOf(DockAreaPane area) { return m_areas.IndexOf(area); }

        public void Add(DockAreaPane area)
        {
            area.Owner = m_owner;
            m_areas.Add(area);
            m_owner.Relayout();
        }

        public IEnumerator<DockAreaPane> GetEnumerator() { return m_areas.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>Docks panes of controls on the sides of a host control; the last area docked at the top or bottom fills the rest, beside those docked left or right.</summary>
    public class UltraDockManager : Component, ISupportInitialize
    {
        private ContainerControl m_host;
        private int m_initializing;
        private readonly List<Splitter> m_splitters = new List<Splitter>();
        private bool m_relayoutPending;

        public event ControlPaneEventHandler PaneActivate;
        public event PaneButtonEventHandler AfterPaneButtonClick;

        public UltraDockManager() { DockAreas = new DockAreasCollection(this); }

        public DockAreasCollection DockAreas { get; private set; }
        public DockableControlPane ActivePane { get; private set; }
        /// <summary>
        /// These settings are kept and never read here. The stub shows no pin or menu buttons, no
        /// built-in context menus and no animation, and it does not let panes be dragged to another
        /// dock. Infragistics provides all of these.
        /// </summary>
        public WindowStyle WindowStyle { get; set; }
        public bool CompressUnpinnedTabs { get; set; }
        public bool ShowCloseButton { get; set; }
        public bool ShowPinButton { get; set; }
        public bool UseDefaultContextMenus { get; set; }
        public DefaultableBoolean ShowMenuButton { get; set; }
        public AnimationSpeed AnimationSpeed { get; set; }
        public int AutoHideDelay { get; set; }
        public DockAreaLayoutStyle LayoutStyle { get; set; }
        public DragWindowStyle DragWindowStyle { get; set; }

        public ContainerControl HostControl
        {
            get { return m_host; }
            set { m_host = value; Relayout(); }
        }

        public IEnumerable<DockableControlPane> ControlPanes
        {
            get
            {
                List<DockableControlPane> panes = new List<DockableControlPane>();
                foreach (DockAreaPane area in DockAreas)
                    AddControlPanes(area, panes);
                return panes;
            }
        }

        private static void AddControlPanes(DockableGroupPane group, List<DockableControlPane> panes)
        {
            foreach (DockablePaneBase pane in group.Panes)
                if (pane is DockableControlPane)
                    panes.Add((DockableControlPane)pane);
                else
                    AddControlPanes((DockableGroupPane)pane, panes);
        }

        internal void SetActivePane(DockableControlPane pane)
        {
            if (ActivePane == pane)
                return;
            ActivePane = pane;
            if (PaneActivate != null)
                PaneActivate(this, new ControlPaneEventArgs(pane));
        }

        internal void RaisePaneButtonClick(DockablePaneBase pane, PaneButton button)
        {
            if (AfterPaneButtonClick != null)
                AfterPaneButtonClick(this, new PaneButtonEventArgs(pane, button));
        }

        /// <summary>Rebuilds the shown panels from the panes, once the current event is handled when the host is on screen.</summary>
        internal void Relayout()
        {
            if (m_host == null || m_initializing > 0 || m_relayoutPending)
                return;
            if (m_host.IsHandleCreated)
            {
                m_relayoutPending = true;
                m_host.BeginInvoke(new MethodInvoker(delegate { m_relayoutPending = false; Build(); }));
            }
            else
                Build();
        }

        private void Build()
        {
            m_host.SuspendLayout();
            DockAreaPane fill = null;
            foreach (DockAreaPane area in DockAreas)
                if ((area.DockedLocation == DockedLocation.DockedTop || area.DockedLocation == DockedLocation.DockedBottom) && area.IsShown)
                    fill = area;
            foreach (Splitter splitter in m_splitters)
                splitter.Dispose();
            m_splitters.Clear();
            foreach (DockAreaPane area in DockAreas)
            {
                List<DockableControlPane> panes = new List<DockableControlPane>();
                AddControlPanes(area, panes);
                foreach (DockableControlPane pane in panes)
                    if (pane.Control != null && pane.Control.Parent != null)
                        pane.Control.Parent.Controls.Remove(pane.Control);
                Control[] old = new Control[area.Host.Controls.Count];
                area.Host.Controls.CopyTo(old, 0);
                area.Host.Controls.Clear();
                if (area.IsShown)
                    area.Host.Controls.Add(area.View());
                foreach (Control view in old)
                    view.Dispose();
                if (area.DockedLocation == DockedLocation.Floating)
                {
                    Form form = (Form)area.Host;
                    form.Text = area.Text;
                    form.Owner = m_host.FindForm();
                    if (area.IsShown && m_host.Visible && !form.Visible)
                        form.Show();
                    continue;
                }
                area.Host.Visible = area.IsShown;
                area.Host.Dock = area == fill && LayoutStyle == DockAreaLayoutStyle.FillContainer ? DockStyle.Fill
                    : area.DockedLocation == DockedLocation.DockedLeft ? DockStyle.Left
                    : area.DockedLocation == DockedLocation.DockedRight ? DockStyle.Right
                    : area.DockedLocation == DockedLocation.DockedTop ? DockStyle.Top : DockStyle.Bottom;
                if (area.Host.Parent != m_host)
                    m_host.Controls.Add(area.Host);
                area.Host.BringToFront();
            }
            foreach (DockAreaPane area in DockAreas)
                if (area.Host.Parent == m_host && area.Host.Dock != DockStyle.Fill && area.Host.Visible)
                {
                    Splitter splitter = new Splitter { Dock = area.Host.Dock };
                    m_splitters.Add(splitter);
                    m_host.Controls.Add(splitter);
                    m_host.Controls.SetChildIndex(splitter, m_host.Controls.GetChildIndex(area.Host));
                }
            if (fill != null && fill.Host.Parent == m_host)
                fill.Host.BringToFront();
            m_host.ResumeLayout();
        }

        public void BeginInit() { m_initializing++; }
        public void EndInit() { m_initializing--; Relayout(); }
    }
}
