// Stand-in for the Infragistics WinForms controls: explorer bar, status bar and scroll bar look.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinExplorerBar
{
    public enum UltraExplorerBarStyle { VisualStudio2005Toolbox }
    public enum UltraExplorerBarViewStyle { SlimList }
    public enum GroupStyle { ControlContainer }

    public delegate void GroupClickEventHandler(object sender, GroupEventArgs e);

    public class GroupEventArgs : EventArgs
    {
        public GroupEventArgs(UltraExplorerBarGroup group) { Group = group; }
        public UltraExplorerBarGroup Group { get; private set; }
    }

    public class GroupAppearances
    {
        internal GroupAppearances() { HeaderAppearance = new Appearance(); }
        public Appearance HeaderAppearance { get; private set; }
    }

    public class UltraExplorerBarGroupSettings
    {
        internal UltraExplorerBarGroupSettings()
        {
            AppearancesLarge = new GroupAppearances();
            AppearancesSmall = new GroupAppearances();
        }

        public GroupStyle Style { get; set; }
        public GroupAppearances AppearancesLarge { get; private set; }
        public GroupAppearances AppearancesSmall { get; private set; }
    }

    public class UltraExplorerBarContainerControl : Panel { }

    /// <summary>A group: a header button and the container shown while the group is selected.</summary>
    public class UltraExplorerBarGroup
    {
        internal readonly ToolStripButton Header = new ToolStripButton { ImageAlign = ContentAlignment.MiddleLeft, TextAlign = ContentAlignment.MiddleLeft };

        internal UltraExplorerBarGroup()
        {
            Settings = new UltraExplorerBarGroupSettings();
            Container = new UltraExplorerBarContainerControl { Dock = DockStyle.Fill };
        }

        public string Text { get { return Header.Text; } set { Header.Text = value; } }
        public object Tag { get; set; }
        public UltraExplorerBarGroupSettings Settings { get; private set; }
        public UltraExplorerBarContainerControl Container { get; private set; }
    }

    public class GroupsCollection : IEnumerable<UltraExplorerBarGroup>
    {
        private readonly List<UltraExplorerBarGroup> m_groups = new List<UltraExplorerBarGroup>();
        private readonly UltraExplorerBar m_owner;
        internal GroupsCollection(UltraExplorerBar owner) { m_owner = owner; }

        public UltraExplorerBarGroup Add()
        {
            UltraExplorerBarGroup group = new UltraExplorerBarGroup();
            m_groups.Add(group);
            m_owner.AddGroup(group);
            return group;
        }

        public void Clear()
        {
            m_groups.Clear();
            m_owner.ClearGroups();
        }

        public IEnumerator<UltraExplorerBarGroup> GetEnumerator() { return m_groups.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>The navigation bar: group header buttons at the bottom, the selected group's container above them.</summary>
    public class UltraExplorerBar : Panel, ISupportInitialize
    {
        private readonly ToolStrip m_headers = new ToolStrip { Dock = DockStyle.Bottom, LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow, GripStyle = ToolStripGripStyle.Hidden };
        private readonly Panel m_content = new Panel { Dock = DockStyle.Fill };

        public event GroupClickEventHandler GroupClick;

        public UltraExplorerBar()
        {
            Groups = new GroupsCollection(this);
            Controls.Add(m_content);
            Controls.Add(m_headers);
        }

        public GroupsCollection Groups { get; private set; }
        public DefaultableBoolean UseLargeGroupHeaderImages { get; set; }
        /// <summary>
        /// These five properties are only stored: none of them changes how this bar looks or
        /// behaves, whereas the Infragistics bar applies its creation filter, border style, default
        /// context menu and styles.
        /// </summary>
        public IUIElementCreationFilter CreationFilter { get; set; }
        public new UIElementBorderStyle BorderStyle { get; set; }
        public bool ShowDefaultContextMenu { get; set; }
        public UltraExplorerBarStyle Style { get; set; }
        public UltraExplorerBarViewStyle ViewStyle { get; set; }

        internal void AddGroup(UltraExplorerBarGroup group)
        {
            m_headers.Items.Add(group.Header);
            group.Header.Click += delegate
            {
                Select(group);
                if (GroupClick != null)
                    GroupClick(this, new GroupEventArgs(group));
            };
            if (m_content.Controls.Count == 0)
                Select(group);
        }

        internal void ClearGroups()
        {
            m_headers.Items.Clear();
            m_content.Controls.Clear();
        }

        private void Select(UltraExplorerBarGroup group)
        {
            m_content.Controls.Clear();
            m_content.Controls.Add(group.Container);
            foreach (UltraExplorerBarGroup g in Groups)
                g.Header.Checked = g == group;
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            foreach (UltraExplorerBarGroup group in Groups)
                group.Header.Image = Appearance.ImageOf(UseLargeGroupHeaderImages == DefaultableBoolean.True ? group.Settings.AppearancesLarge.HeaderAppearance : group.Settings.AppearancesSmall.HeaderAppearance);
            base.OnLayout(levent);
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace Infragistics.Win.UltraWinExplorerBar.Resources
{
    public static class Customizer
    {
        /// <summary>The bar's own strings (its customize menu) are not shown here, so nothing keeps them.</summary>
        public static void SetCustomizedString(string name, string value) { }
    }
}

namespace Infragistics.Win.UltraWinStatusBar
{
    public enum PanelSizingMode { Automatic, Spring }
    public enum PanelStyle { Default, ProgressBar }

    public class UltraStatusPanel
    {
        private ToolStripItem m_item;
        private string m_text;

        public PanelSizingMode SizingMode { get; set; }
        public PanelStyle Style { get; set; }
        public string Text { get { return m_text; } set { m_text = value; if (m_item is ToolStripStatusLabel) m_item.Text = value; } }

        internal ToolStripItem Item()
        {
            // Style and SizingMode are read only here, when the panel is first added to a bar, so
            // changing them later has no effect, unlike the Infragistics status bar, which follows
            // later changes to a panel.
            if (m_item == null)
                m_item = Style == PanelStyle.ProgressBar ? (ToolStripItem)new ToolStripProgressBar()
                    : new ToolStripStatusLabel(m_text) { Spring = SizingMode == PanelSizingMode.Spring, TextAlign = ContentAlignment.MiddleLeft };
            return m_item;
        }
    }

    public class StatusPanelsCollection
    {
        private readonly List<UltraStatusPanel> m_panels = new List<UltraStatusPanel>();
        private readonly UltraStatusBar m_owner;
        internal StatusPanelsCollection(UltraStatusBar owner) { m_owner = owner; }

        public UltraStatusPanel this[int index] { get { return m_panels[index]; } }

        public void AddRange(UltraStatusPanel[] panels)
        {
            foreach (UltraStatusPanel panel in panels)
            {
                m_panels.Add(panel);
                m_owner.Items.Add(panel.Item());
            }
        }
    }

    /// <summary>The status bar: a StatusStrip with one label (or progress bar) per panel.</summary>
    public class UltraStatusBar : StatusStrip
    {
        public UltraStatusBar() { Panels = new StatusPanelsCollection(this); }
        public StatusPanelsCollection Panels { get; private set; }
    }
}

namespace Infragistics.Win.UltraWinScrollBar
{
    public class ScrollBarLook
    {
        public Appearance Appearance { get; set; }
        public Appearance AppearanceHorizontal { get; set; }
        public Appearance AppearanceVertical { get; set; }
        public Appearance TrackAppearanceHorizontal { get; set; }
        public Appearance TrackAppearanceVertical { get; set; }
    }
}
