/*
 * Hosts dockable panes in a container control through an Infragistics dock manager that the
 * constructor configures. DockControl places controls by location and dock level. m_dockAreaMap
 * records, for each location, the area created for each level, so a later control at the same
 * location and level joins that area as a tab. Floating areas are never recorded, so each floating
 * control gets an area of its own. RotateTabLeft and RotateTabRight step the active pane through
 * tabs and across areas, and Dispose releases the dock manager.
 */
using System;
using Infragistics.Win.UltraWinDock;
using System.Drawing;
using System.Collections.Generic;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// JTXSubViewManager hosts the dockable sub-view panes of a container control.
	/// The sub-view panes are the containers of the user-interface components.
	/// This class implements IJTXSubViewManager, IDisposable
	/// </summary>
	public sealed class JTXSubViewManager : IJTXSubViewManager, IDisposable
	{
		private UltraDockManager m_dockManager = null;
		/// <summary>
		/// One dictionary per dock-location enum value, indexed by the location cast to int. Each
		/// maps a dock level to the area created for it.
		/// </summary>
		private SortedDictionary<int, DockAreaPane>[] m_dockAreaMap = null;
		public JTXSubViewManager( ContainerControl hostControl,
		                                                 bool bShowCloseButton,
		                                                 bool bShowMenuButton,
		                                                 bool bShowPinButton )
		{
			if (hostControl != null)
			{
				m_dockManager = new UltraDockManager();
				// BeginInit and EndInit bracket the settings so that they are applied together.
				m_dockManager.BeginInit();
				m_dockManager.HostControl = hostControl;
				m_dockManager.WindowStyle = WindowStyle.VisualStudio2005;
				m_dockManager.CompressUnpinnedTabs = false;
				m_dockManager.ShowCloseButton = bShowCloseButton;
				m_dockManager.ShowPinButton = bShowPinButton;
				m_dockManager.UseDefaultContextMenus = false;
				m_dockManager.ShowMenuButton = bShowMenuButton ? Infragistics.Win.DefaultableBoolean.True : Infragistics.Win.DefaultableBoolean.False;
				m_dockManager.AnimationSpeed = AnimationSpeed.Fast;
				m_dockManager.AutoHideDelay = 400;
				m_dockManager.LayoutStyle = DockAreaLayoutStyle.FillContainer;
				m_dockManager.DragWindowStyle = DragWindowStyle.LayeredWindowWithIndicators;
				m_dockManager.EndInit();
				m_dockManager.PaneActivate += new Infragistics.Win.UltraWinDock.ControlPaneEventHandler(m_dockManager_PaneActivate);
				// The close-button handler is attached only when close buttons are shown.
				if (bShowCloseButton)
					m_dockManager.AfterPaneButtonClick += new PaneButtonEventHandler(m_dockManager_AfterPaneButtonClick);
				int nLengthOfDockAreaArray = Enum.GetValues(typeof(IJTXSubViewManagerDockLocation)).Length; 
				m_dockAreaMap = new SortedDictionary<int,DockAreaPane>[nLengthOfDockAreaArray];
				for( int i = 0; i < nLengthOfDockAreaArray; i++ )
				{
					m_dockAreaMap[i] = new SortedDictionary<int,DockAreaPane>();
				}
			}
			else
			{
				// A null host control is rejected with a resource message.
				throw new Exception(Properties.Resources.JTXSubViewManagerNullPointer);
			}
		}

		void m_dockManager_AfterPaneButtonClick(object sender, PaneButtonEventArgs e)
		{
			if (e.Button == PaneButton.Close)
			{
				e.Pane.Close(false);
			}
		}

		/// <summary>
		/// Activates the next tab in the active pane's area. After the last tab it moves to the
		/// first pane of the next area, and the last area wraps to the first. Any failure, such as
		/// having no active pane, is swallowed and nothing changes.
		/// </summary>
		public void RotateTabLeft()
		{
			try
			{
				DockableControlPane activePane = m_dockManager.ActivePane;
				DockAreaPane topLevelDockArea = m_dockManager.ActivePane.DockAreaPane;
				int dockAreaIndex = m_dockManager.DockAreas.IndexOf(topLevelDockArea);
				// Example: with three tabs, an active index of 2 meets 2 >= 3 - 1, so area 0
				// passes to pane 0 of area 1.
				if (activePane.Index >= ((DockableGroupPane)m_dockManager.DockAreas[dockAreaIndex]).Panes.Count - 1)
				{
					((DockableGroupPane)m_dockManager.DockAreas[(dockAreaIndex + 1) % m_dockManager.DockAreas.Count]).Panes[0].Activate();
				}
				else
				{
					((DockableGroupPane)m_dockManager.DockAreas[dockAreaIndex]).Panes[activePane.Index + 1].Activate();
				}
			}
			catch (Exception) { }
		}

		/// <summary>
		/// The mirror of RotateTabLeft: it moves to the previous tab. From index 0 it jumps to the
		/// last pane of the previous area, and area 0 wraps to the last area.
		/// </summary>
		public void RotateTabRight()
		{
			try
			{
				DockableControlPane activePane = m_dockManager.ActivePane;
				DockAreaPane topLevelDockArea = m_dockManager.ActivePane.DockAreaPane;
				int dockAreaIndex = m_dockManager.DockAreas.IndexOf(topLevelDockArea);
				if (activePane.Index <= 0)
				{
					int newDockAreaIndex = dockAreaIndex == 0 ? (m_dockManager.DockAreas.Count - 1) : (dockAreaIndex - 1);
					((DockableGroupPane)m_dockManager.DockAreas[newDockAreaIndex]).Panes[((DockableGroupPane)m_dockManager.DockAreas[newDockAreaIndex]).Panes.Count - 1].Activate();
				}
				else
				{
					((DockableGroupPane)m_dockManager.DockAreas[dockAreaIndex]).Panes[activePane.Index - 1].Activate();
				}
			}
			catch (Exception) { }
		}


		void m_dockManager_PaneActivate(object sender, ControlPaneEventArgs e)
		{
			DockAreaPane areaPane = e.Pane.DockAreaPane;
		}

		/// <summary>
		/// This overload always passes true for bSelectFirst, so the first tab stays selected.
		/// </summary>
		public void DockControl(Control controlToDock,
									 string strSubViewText,
									 string strTabText,
									 IJTXSubViewManagerDockLocation eDockLocation,
									 int dockLevel,
									 Image icon,
									 int defaultWidth,
									 int defaultHeight,
									 string tagXML)
		{
			DockControl(controlToDock, strSubViewText, strTabText, eDockLocation, dockLevel, icon, defaultWidth, defaultHeight, true, tagXML);
		}

		/// <summary>
		/// The new area starts as a size-to-fit tab group of 500 by 250. It is not recorded in
		/// m_dockAreaMap, so DockControl never reuses it.
		/// </summary>
		public IJTXSubViewArea AddArea(IJTXSubViewManagerDockLocation eDockLocation)
		{
			DockAreaPane areaPane = new DockAreaPane(Globals.ConvertDockLocation(eDockLocation));
			areaPane.ChildPaneStyle = ChildPaneStyle.TabGroup;
			areaPane.GroupSettings.TabSizing = Infragistics.Win.UltraWinTabs.TabSizing.SizeToFit;
			areaPane.Size = new Size(500, 250);
			m_dockManager.DockAreas.Add(areaPane);
			areaPane.Tag = true;
			return new JTXSubViewArea(areaPane);
		}

		public void DockControl(Control controlToDock,
									 string strSubViewText,
									 string strTabText,
									 IJTXSubViewManagerDockLocation eDockLocation,
									 int dockLevel,
									 Image icon,
									 int defaultWidth,
									 int defaultHeight,
									 bool bSelectFirst,
									 string tagXML)
		{
			DockableControlPane pane = new DockableControlPane();
			pane.Control = controlToDock;
			IJTXSubViewControlPane jtxPane = new JTXSubViewControlPane(pane);
			// ConfigXML is set through a wrapper that is then dropped.
			jtxPane.ConfigXML = tagXML;
			pane.Text = strSubViewText;
			pane.TextTab = strTabText;
			// The pane starts closed when there is no control or the control is hidden.
			pane.Closed = controlToDock == null || !controlToDock.Visible;
			if (icon != null)
				pane.Settings.TabAppearance.Image = icon;
			// Floating skips the lookup. If an area already exists at this location and level, the
			// pane is appended as a tab. With bSelectFirst the tab at index 0 stays selected;
			// otherwise the new tab is selected.
			if (eDockLocation != IJTXSubViewManagerDockLocation.eFloating &&
				m_dockAreaMap[(int)eDockLocation].ContainsKey(dockLevel))
			{
				int nIndex;
				nIndex = ((DockableGroupPane)m_dockAreaMap[(int)eDockLocation][dockLevel]).Panes.Add(pane);
				if (bSelectFirst)
					((DockableGroupPane)m_dockAreaMap[(int)eDockLocation][dockLevel]).Panes[0].IsSelectedTab = true;
				else
					((DockableGroupPane)m_dockAreaMap[(int)eDockLocation][dockLevel]).Panes[nIndex].IsSelectedTab = true;
			}
			else
			{
				DockAreaPane areaPane = new DockAreaPane(Globals.ConvertDockLocation(eDockLocation));
				areaPane.ChildPaneStyle = ChildPaneStyle.TabGroup;
				areaPane.GroupSettings.TabSizing = Infragistics.Win.UltraWinTabs.TabSizing.SizeToFit;
				// defaultWidth and defaultHeight apply only when a new area is created; they are
				// ignored when a pane is appended.
				areaPane.Size = new Size(defaultWidth, defaultHeight);
				areaPane.Panes.Add(pane);
				m_dockManager.DockAreas.Add(areaPane);
				areaPane.Tag = true;
				if( eDockLocation != IJTXSubViewManagerDockLocation.eFloating )
					m_dockAreaMap[(int)eDockLocation].Add(dockLevel, areaPane);
			}

		} 

		/// <summary>
		/// Null when no pane is active.
		/// </summary>
		public Control ActiveControl
		{
			get
			{
				if (m_dockManager.ActivePane != null)
				{
					return m_dockManager.ActivePane.Control;
				}
				else
				{
					return null;
				}
			}
		}

		public string ActivePaneCaption
		{
			get
			{
				if (m_dockManager.ActivePane != null)
				{
					return m_dockManager.ActivePane.TextTab;
				}
				else
				{
					return "";
				}
			}
			set
			{
				if (m_dockManager.ActivePane != null)
				{
					m_dockManager.ActivePane.TextTab = value;
				}
			}
		}

		/// <summary>
		/// Only panes that host job panels are refreshed from their Caption; other panes keep their
		/// tab text.
		/// </summary>
		public void RefreshPaneCaptions()
		{
			foreach (var pane in m_dockManager.ControlPanes)
			{
				if (pane.Control is IJTXJobPanel)
				{
					var p = pane.Control as IJTXJobPanel;
					pane.TextTab = p.Caption;
				}
			}
		}

		#region IJTXSubViewManager Members

		/// <summary>
		/// Builds new wrappers on every read, covering every dock area, including floating ones and
		/// those made by AddArea.
		/// </summary>
		public IJTXSubViewArea[] Areas
		{
			get
			{
				List<JTXSubViewArea> oList = new List<JTXSubViewArea>();
				foreach(var dockAreaPane in m_dockManager.DockAreas)
				{
					oList.Add(new JTXSubViewArea(dockAreaPane));
				}
				IJTXSubViewArea[] oRetVal = oList.ToArray();
				return oRetVal;
			}
		}
		#endregion

		#region IDisposable Members

		public void Dispose()
		{
			m_dockManager.Dispose();
		}

		#endregion
	}
}
