/*
 * Converts dock locations and pane styles between the JTX sub-view enums and the Infragistics
 * docking enums, in both directions, and to the lowercase strings used in configuration. It also
 * builds dockable panes. AddContainer and AddControlPane create an Infragistics pane, add it to
 * the given pane collection and return a JTX wrapper around it, so callers such as JTXSubViewArea
 * only deal with the JTX interfaces. The helpers hold no state, and every converter returns a
 * fallback value for an unmatched input instead of throwing.
 */
using System;
using Infragistics.Win.UltraWinDock;
using System.Windows.Forms;
using System.Drawing;

namespace ESRI.ArcGIS.JTXUI
{
	static internal class Globals
	{
		// Convert DockLocation enumerators
		static internal IJTXSubViewManagerDockLocation ConvertDockLocation( DockedLocation eDockLocation )
		{
			// Any DockedLocation without its own case maps to eBottom.
			switch (eDockLocation)
			{
				case DockedLocation.Floating: return IJTXSubViewManagerDockLocation.eFloating;
				case DockedLocation.DockedBottom: return IJTXSubViewManagerDockLocation.eBottom;
				case DockedLocation.DockedLeft: return IJTXSubViewManagerDockLocation.eLeft;
				case DockedLocation.DockedRight: return IJTXSubViewManagerDockLocation.eRight;
				case DockedLocation.DockedTop: return IJTXSubViewManagerDockLocation.eTop;
				default: return IJTXSubViewManagerDockLocation.eBottom;
			}
		}
		/// <summary>
		/// Inverse of the mapping above; a listed value round-trips to itself, and an unlisted one
		/// becomes DockedBottom.
		/// </summary>
		static internal DockedLocation ConvertDockLocation( IJTXSubViewManagerDockLocation eDockLocation )
		{
			switch (eDockLocation)
			{
				case IJTXSubViewManagerDockLocation.eBottom: return DockedLocation.DockedBottom;
				case IJTXSubViewManagerDockLocation.eLeft: return DockedLocation.DockedLeft;
				case IJTXSubViewManagerDockLocation.eRight: return DockedLocation.DockedRight;
				case IJTXSubViewManagerDockLocation.eTop: return DockedLocation.DockedTop;
				case IJTXSubViewManagerDockLocation.eFloating: return DockedLocation.Floating;
				default: return DockedLocation.DockedBottom;
			}
		}
		/// <summary>
		/// eHorizontalNoTabs maps to SlidingGroup, not to a split style; any unlisted value becomes
		/// VerticalSplit.
		/// </summary>
		static internal ChildPaneStyle ConvertPaneStyle( IJTXSubViewManagerGroupPaneStyle ePaneStyle )
		{
			switch (ePaneStyle)
			{
				case IJTXSubViewManagerGroupPaneStyle.eHorizontal: return ChildPaneStyle.HorizontalSplit;
				case IJTXSubViewManagerGroupPaneStyle.eHorizontalNoTabs: return ChildPaneStyle.SlidingGroup;
				case IJTXSubViewManagerGroupPaneStyle.eTabs: return ChildPaneStyle.TabGroup;
				case IJTXSubViewManagerGroupPaneStyle.eVertical: return ChildPaneStyle.VerticalSplit;
				default: return ChildPaneStyle.VerticalSplit;
			}
		}
		/// <summary>
		/// Inverse of the previous method; an unlisted ChildPaneStyle becomes eVertical.
		/// </summary>
		static internal IJTXSubViewManagerGroupPaneStyle ConvertPaneStyle( ChildPaneStyle ePaneStyle )
		{
			switch (ePaneStyle)
			{
				case ChildPaneStyle.HorizontalSplit: return IJTXSubViewManagerGroupPaneStyle.eHorizontal;
				case ChildPaneStyle.SlidingGroup: return IJTXSubViewManagerGroupPaneStyle.eHorizontalNoTabs;
				case ChildPaneStyle.TabGroup: return IJTXSubViewManagerGroupPaneStyle.eTabs;
				case ChildPaneStyle.VerticalSplit: return IJTXSubViewManagerGroupPaneStyle.eVertical;
				default: return IJTXSubViewManagerGroupPaneStyle.eVertical;
			}
		}
		/// <summary>
		/// The group pane is added to the collection before being wrapped, so the returned wrapper
		/// always refers to an attached pane.
		/// </summary>
		// The names that the UI configuration XML uses for dock locations and pane styles (panelView reads them back).
		static internal string ConvertDockLocationToString( IJTXSubViewManagerDockLocation eDockLocation )
		{
			switch (eDockLocation)
			{
				case IJTXSubViewManagerDockLocation.eLeft: return "left";
				case IJTXSubViewManagerDockLocation.eRight: return "right";
				case IJTXSubViewManagerDockLocation.eTop: return "top";
				case IJTXSubViewManagerDockLocation.eFloating: return "floating";
				// eBottom has no case of its own, so it and any unlisted value both produce
				// "bottom".
				default: return "bottom";
			}
		}
		static internal string ConvertChildPaneStyle( IJTXSubViewManagerGroupPaneStyle ePaneStyle )
		{
			switch (ePaneStyle)
			{
				case IJTXSubViewManagerGroupPaneStyle.eHorizontalNoTabs: return "sliding";
				case IJTXSubViewManagerGroupPaneStyle.eTabs: return "tab";
				case IJTXSubViewManagerGroupPaneStyle.eVertical: return "vertical";
				// eHorizontal has no case and reaches this default, as does any unlisted value.
				default: return "horizontal";
			}
		}
		static internal IJTXSubViewGroup AddContainer( DockablePanesCollection panes )
		{
			DockableGroupPane groupPane = new DockableGroupPane();
			panes.Add(groupPane);
			return new JTXSubViewGroup(groupPane);
		}
		static internal IJTXSubViewControlPane AddControlPane( DockablePanesCollection panes, Control controlToDock, string titleText, string tabText )
		{
			DockableControlPane controlPane = new DockableControlPane();
			string strText = "", strTabText = "";
			System.Drawing.Image icon = null;
			// Every control pane starts at 500 by 250, the same size AddArea gives a new area.
			controlPane.Size = new System.Drawing.Size(500, 250);

			// A null control or a job results panel takes the caller's title and tab text. A job
			// panel supplies its own Title, Caption and Icon and ignores the arguments. Any other
			// control matches neither branch and gets empty texts and no icon.
			if (controlToDock == null || controlToDock is IJTXJobResultsPanel)
			{
				strText = titleText;
				strTabText = tabText;
				icon = null;
			}
			else if (controlToDock is IJTXJobPanel)
			{
				strText = (controlToDock as IJTXJobPanel).Title;
				strTabText = (controlToDock as IJTXJobPanel).Caption;
				icon = (controlToDock as IJTXJobPanel).Icon;
			}

			controlPane.Control = controlToDock;
			controlPane.Text = strText;
			controlPane.TextTab = strTabText;
			// A pane with no control is created closed, so nothing empty is shown.
			if (controlToDock == null)
				controlPane.Closed = true;
			if (icon != null)
				controlPane.Settings.TabAppearance.Image = icon;
			// The pane is added only after all of its properties are set.
			panes.Add(controlPane);
			return new JTXSubViewControlPane(controlPane);
		}
	}
}
