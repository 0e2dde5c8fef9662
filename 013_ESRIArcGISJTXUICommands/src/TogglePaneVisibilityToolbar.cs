/*
 * Supplies a toolbar group with one show/hide button for each unlocked control pane of a dockable
 * window view. Each read of ItemCount rebuilds the button array from the current view by walking
 * its areas and any nested pane groups. GetItem therefore depends on ItemCount having been read
 * first for the same view. In any other kind of view the group reports no items and is disabled.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	/// <summary>
	/// Used to show and hide panes of a dockable window view.
	/// </summary>
    internal class TogglePaneVisibilityToolbar : IJTXToolbarGroup
    {
		#region Data Members
		private IJTXApplication m_pApplication;
		private IJTXToolbarButton[] m_pToolbarButtons;
        /// <summary>
        /// Set by UpdateToolbar; it is true only when the current view panel is a dockable window
        /// view.
        /// </summary>
        private bool m_bEnabled;
		#endregion

		#region Overloaded Methods
		/// <summary>
		/// updates the toolbar based on current view.
		/// </summary>
		private void UpdateToolbar()
		{
			List<IJTXSubViewControlPane> panes = new List<IJTXSubViewControlPane>();

			// With no application or view, the method returns before touching m_bEnabled or the
			// buttons, so both keep their previous values.
			if(m_pApplication == null || m_pApplication.CurrentView == null)
				return;

			IJTXViewPanel pViewPanel = m_pApplication.CurrentView.ViewPanel;

			if(pViewPanel is IJTXDockableWindowView)
			{
				//iterate areas, getting panes.
                foreach (IJTXSubViewArea area in (pViewPanel as IJTXDockableWindowView).Areas)
				{
					AddPanes (area.Panes, panes);
                }
				m_bEnabled = true;
			}
            else
            {
                m_bEnabled = false;
            }

            // New command objects are created on every rebuild rather than reused.
            m_pToolbarButtons = new IJTXToolbarButton[panes.Count];
            for (int i = 0; i < panes.Count; i++)
			{
					m_pToolbarButtons[i] = new TogglePaneVisibilityCommand(panes[i]);
			}
		}
        /// <summary>
        /// Recursive: control panes are collected unless locked, groups are descended into, and
        /// other pane types are ignored. Example: an area holding pane A, locked pane B and a group
        /// containing pane C yields A then C.
        /// </summary>
        private void AddPanes(IJTXSubViewPane[] pGroup, List<IJTXSubViewControlPane> pPanes)
        {
            foreach (IJTXSubViewPane pPane in pGroup)
            {
                if (pPane is IJTXSubViewControlPane)
                {
                    IJTXSubViewControlPane pControlPane = (IJTXSubViewControlPane)pPane;

                    if (!pControlPane.Locked)
                    {
                        pPanes.Add(pControlPane);
                    }

                }
                else if (pPane is IJTXSubViewGroup)
                {
                    AddPanes(((IJTXSubViewGroup)pPane).Panes, pPanes);
                }
            }
        }
		#endregion

		#region IJTXToolbarGroup members
		public int ItemCount
		{
			get 
			{
				// Rebuilding on each read keeps the count in step with the current view.
				UpdateToolbar(); 
                
                if (m_bEnabled)
                {
                    return m_pToolbarButtons.Length;
                }
                else
                {
                    return 0;
                }
			}
		}

		public void GetItem(int index, ref IJTXToolbarItemDef itemDef)
		{
			if(m_bEnabled)
			{
				// The index is not range-checked; it must be below the count ItemCount last
				// returned.
				itemDef.Item = m_pToolbarButtons[index];
				itemDef.StartGroup = false;
			}
            else
            {
                // When the group is disabled, an empty item is returned instead.
                itemDef.Item = null;
            }
		}
		#endregion

		#region IJTXToolbarItem members
		public void Attach(object initData)
		{
			if(initData is IJTXApplication)
			{
				m_pApplication = (IJTXApplication)initData;
			}
		}

		public string Name
		{
			get {return "ESRI.ArcGIS.JTXUI.Commands.TogglePaneVisibilityToolbar";}
		}

		public string Caption
		{
			get {return Properties.Resources.TogglePaneCaption;}
		}

		public string ToolTip
		{
			get {return Properties.Resources.TogglePaneDesc;}
		}

		public bool Enabled
		{
			get {return m_bEnabled;}
		}

		public bool Visible
		{
			get {return true;}
		}

		public bool Checked
		{
			get {return false;}
		}

		public Image Icon
		{
			get {return null;}
		}
		#endregion
    }
}
