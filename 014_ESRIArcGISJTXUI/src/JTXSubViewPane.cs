/*
 * Abstract base for the JTX pane wrappers; it holds the Infragistics pane its subclasses share and
 * exposes that pane's title as read-only.
 */
using Infragistics.Win.UltraWinDock;
using System.Windows.Forms;
using System.Drawing.Design;

namespace ESRI.ArcGIS.JTXUI
{
	internal abstract class JTXSubViewPane : IJTXSubViewPane
	{
		internal JTXSubViewPane(DockablePaneBase pane )
		{
			m_pane = pane;
		}

		protected DockablePaneBase m_pane;

		#region IJTXSubViewPane Members

		public string Text
		{
			get
			{
				return m_pane.Text;
			}
		}

		#endregion
	}
}
