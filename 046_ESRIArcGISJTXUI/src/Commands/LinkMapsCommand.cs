/*
 * Toolbar command that opens the map-linking dialog for the current database as a modal window. It
 * is always visible and enabled, so the database check happens at click time, where a null
 * database makes the click do nothing.
 */
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	class LinkMapsCommand : IJTXToolbarButton
	{
		#region Members

		private IJTXConfigManagerApplication m_configApp;

		#endregion

		#region IJTXToolbarItem Members

		public void Attach(object initData)
		{
			this.m_configApp = initData as IJTXConfigManagerApplication;
		}

		public string Name
		{
			get { return "LinkMapsCommand"; }
		}

		public string Caption
		{
			get { return Properties.Resources.LinkMapsCaption; }
		}

		public string ToolTip
		{
			get { return Properties.Resources.LinkMapsTooltip; }
		}

		public bool Enabled
		{
			get
			{
				return true;
			}
		}

		public bool Visible
		{
			get { return true; }
		}

		public System.Drawing.Image Icon
		{
			get
            {
                Bitmap bitmap = Resources.LinkMaps16;
                // MakeTransparent with no argument makes the colour of the bitmap's lower-left
                // pixel transparent, and it runs on every read of Icon.
                bitmap.MakeTransparent();
                return bitmap;
            }
		}

		#endregion

		#region IJTXToolbarButton Members

		public void OnClick()
		{
			IJTXDatabase db = this.m_configApp.GetCurrentDatabase();
			if (null == db)
				return;

            frmLinkMaps form = new frmLinkMaps(db);
			form.ShowDialog();
		}

		#endregion
	}
}
