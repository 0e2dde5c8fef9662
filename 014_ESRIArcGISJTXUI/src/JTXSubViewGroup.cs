/*
 * Wraps a dockable group pane so callers can size it, set how its children are arranged, list its
 * children as sub-view wrappers and add new control panes or nested groups. Pane style conversion
 * and the creation of child panes are delegated to Globals.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using Infragistics.Win.UltraWinDock;
using System.Drawing;

namespace ESRI.ArcGIS.JTXUI
{
    class JTXSubViewGroup : JTXSubViewPane, IJTXSubViewPaneContainer, IJTXSubViewGroup
    {
        internal JTXSubViewGroup(DockableGroupPane groupPane)
            : base(groupPane)
        {
        }

        #region IJTXSubViewGroup Members

        public Size Size
        {
            get
            {
                return m_pane.Size;
            }
            set
            {
                m_pane.Size = value;
            }
        }

        public IJTXSubViewManagerGroupPaneStyle PaneStyle
        {
            get
            {
                return Globals.ConvertPaneStyle(((DockableGroupPane)m_pane).ChildPaneStyle);
            }
            set
            {
                ((DockableGroupPane)m_pane).ChildPaneStyle = Globals.ConvertPaneStyle(value);
            }
        }

        public IJTXSubViewPane[] Panes
        {
            get
            {
                List<IJTXSubViewPane> panes = new List<IJTXSubViewPane>();
                // Each call builds fresh wrappers, so a control pane wrapper reads its lock state
                // from Tag anew; any child that is not a control pane is cast to a group pane.
                foreach (DockablePaneBase dpb in ((DockableGroupPane)m_pane).Panes)
                {
                    if (dpb is DockableControlPane)
                    {
                        IJTXSubViewControlPane xViewPane = new JTXSubViewControlPane((DockableControlPane)dpb);
                        panes.Add(xViewPane);
                    }
                    else
                        panes.Add(new JTXSubViewGroup((DockableGroupPane)dpb));
                }

                return panes.ToArray();
            }
        }

        /// <summary>
        /// The new pane is appended to this group's own pane collection.
        /// </summary>
        public IJTXSubViewControlPane AddControlPane(Control control, string titleText, string tabText)
        {
            return Globals.AddControlPane(((DockableGroupPane)m_pane).Panes, control, titleText, tabText);
        }

        public IJTXSubViewGroup AddContainer()
        {
            return Globals.AddContainer(((DockableGroupPane)m_pane).Panes);
        }

        #endregion
    }
}
