/*
 * Wraps one Infragistics dock area pane as a JTX sub-view area. Size, floating location, dock
 * location and pane style pass through the Globals converters. Panes builds new wrappers each time
 * it is read. AddControlPane and AddContainer add into the wrapped area's pane collection through
 * the shared Globals helpers.
 */
using System.Collections.Generic;
using Infragistics.Win.UltraWinDock;
using System.Drawing;

namespace ESRI.ArcGIS.JTXUI
{
	internal class JTXSubViewArea : IJTXSubViewArea, IJTXSubViewPaneContainer
	{
		#region Private Members
		private DockAreaPane m_areaPane = null;
		private List<IJTXSubViewPane> m_panes = new List<IJTXSubViewPane>();

		#endregion

		#region Constructor
		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="areaPane">The Infragistics DockAreaPane object wrapped by this JTXSubViewArea object.</param>
		internal JTXSubViewArea( DockAreaPane areaPane )
		{
			m_areaPane = areaPane;
		}
		#endregion

		#region IJTXSubViewArea Members

		public System.Drawing.Size Size
		{
			get
			{
				return m_areaPane.Size;
			}
			set
			{
				m_areaPane.Size = value;
			}
		}

		public Point Location
		{
			get
			{
				// Location reads and writes the floating location, which is the position the area
				// takes while it floats.
				return m_areaPane.FloatingLocation;
			}
			set
			{
				m_areaPane.FloatingLocation = value;
			}
		}

		public IJTXSubViewManagerDockLocation DockLocation
		{
			get
			{
				return Globals.ConvertDockLocation( m_areaPane.DockedLocation );
			}
		}

		public IJTXSubViewManagerGroupPaneStyle PaneStyle
		{
			get
			{
				return Globals.ConvertPaneStyle( m_areaPane.ChildPaneStyle );
			}
			set
			{
				m_areaPane.ChildPaneStyle = Globals.ConvertPaneStyle( value );
			}
		}


		/// <summary>
		/// Wrappers are not cached, so two reads return different objects over the same panes.
		/// </summary>
		public IJTXSubViewPane[] Panes
		{
			get
			{
				List<IJTXSubViewPane> oPanes = new List<IJTXSubViewPane>();
				foreach ( var p in m_areaPane.Panes )
				{
					if( p is DockableControlPane )
					{
						IJTXSubViewControlPane pane = new JTXSubViewControlPane(p as DockableControlPane);
						oPanes.Add(pane);
					}
					else
					{
						// Any child that is not a control pane is cast to a group pane.
						oPanes.Add(new JTXSubViewGroup((DockableGroupPane)p));
					}
				}
				return oPanes.ToArray();
			}
		}

		#endregion

		#region IJTXSubViewPaneContainer Members

		public IJTXSubViewControlPane AddControlPane( System.Windows.Forms.Control control, string titleText, string tabText)
		{
			return Globals.AddControlPane(m_areaPane.Panes, control, titleText, tabText);
		}

		public IJTXSubViewGroup AddContainer()
		{
			return Globals.AddContainer(m_areaPane.Panes);
		}
		#endregion
	}
}
