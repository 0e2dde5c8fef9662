/*
 * Declares the docking layout of a view: a manager holds areas, each area holds panes, and groups
 * are both panes and containers, so panes can nest. Controls enter through DockControl or
 * AddControlPane. Control panes carry their configuration XML and their pin, visibility and lock
 * state.
 */
using System.Drawing;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Where a docked area sits. The values run from zero without gaps (JTXSubViewManager sizes its area map by them).
	/// </summary>
	public enum IJTXSubViewManagerDockLocation { eTop, eBottom, eLeft, eRight, eFloating }

	public enum IJTXSubViewManagerGroupPaneStyle { eHorizontal, eHorizontalNoTabs, eTabs, eVertical }

	public interface IJTXSubViewManager
	{
		IJTXSubViewArea[] Areas { get; }
		IJTXSubViewArea AddArea(IJTXSubViewManagerDockLocation eDockLocation);
		/// <summary>
		/// The second overload adds bSelectFirst; otherwise both take the same control, texts, dock
		/// location and level, icon, default size and tag XML.
		/// </summary>
		void DockControl(Control controlToDock, string strSubViewText, string strTabText, IJTXSubViewManagerDockLocation eDockLocation,
			int dockLevel, Image icon, int defaultWidth, int defaultHeight, string tagXML);
		void DockControl(Control controlToDock, string strSubViewText, string strTabText, IJTXSubViewManagerDockLocation eDockLocation,
			int dockLevel, Image icon, int defaultWidth, int defaultHeight, bool bSelectFirst, string tagXML);
		Control ActiveControl { get; }
		string ActivePaneCaption { get; set; }
		void RotateTabLeft();
		void RotateTabRight();
		void RefreshPaneCaptions();
	}

	public interface IJTXSubViewPane
	{
		string Text { get; }
	}

	public interface IJTXSubViewPaneContainer
	{
		IJTXSubViewPane[] Panes { get; }
		IJTXSubViewManagerGroupPaneStyle PaneStyle { get; set; }
		IJTXSubViewControlPane AddControlPane(Control control, string titleText, string tabText);
		IJTXSubViewGroup AddContainer();
	}

	public interface IJTXSubViewArea : IJTXSubViewPaneContainer
	{
		Size Size { get; set; }
		Point Location { get; set; }
		IJTXSubViewManagerDockLocation DockLocation { get; }
	}

	/// <summary>
	/// Being both a pane and a container, a group can sit inside an area or another group and hold
	/// panes of its own.
	/// </summary>
	public interface IJTXSubViewGroup : IJTXSubViewPane, IJTXSubViewPaneContainer
	{
		Size Size { get; set; }
	}

	public interface IJTXSubViewControlPane : IJTXSubViewPane
	{
		string ConfigXML { get; set; }
		bool Pinned { get; set; }
		bool Visible { get; set; }
		bool Locked { get; set; }
		Size Size { get; set; }
		Control Panel { get; set; }
	}

	/// <summary>
	/// Adds the pane's initialization state, its class name and a reload of its text and icon.
	/// </summary>
	public interface IJTXSubViewControlPane2 : IJTXSubViewControlPane
	{
		bool Initialized { get; }
		string ClassName { get; }
		void ReloadTextAndIcon();
	}
}
