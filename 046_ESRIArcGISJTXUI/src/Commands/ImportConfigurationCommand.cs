/*
 * Toolbar command that hands the configuration application to a shared import routine, which does
 * all the file choosing and importing. Attach stores the application, and the button is enabled
 * only while a current database is open.
 */
using System.Windows.Forms;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Properties;
using Infragistics.Win.UltraWinTree;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	class ImportConfigurationCommand : IJTXToolbarButton
	{
		IJTXConfigManagerApplication m_configApp;
		#region IJTXToolbarItem Members

		public void Attach(object initData)
		{
			this.m_configApp = initData as IJTXConfigManagerApplication;
		}

		public string Name
		{
			get { return "ImportConfigurationCommand"; }
		}

		public string Caption
		{
			get { return Properties.Resources.ImportConfigCaption; }
		}

		public string ToolTip
		{
			get { return Properties.Resources.ImportConfigTooltip; }
		}

		public bool Enabled
		{
			get
			{
				return IsValidImportConfiguration();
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
				return Properties.Resources.Import16;
			}
		}

		#endregion

		#region IJTXToolbarButton Members

		public void OnClick()
		{
			// The dialog, import and refresh all happen inside Globals.ImportConfigurationFile,
			// and this command adds no error handling around it.
			Globals.ImportConfigurationFile(this.m_configApp);
		}

		#endregion

		private bool IsValidImportConfiguration()
		{
			if (null == this.m_configApp.GetCurrentDatabase())
				return false;

			return true;
		}
	}
}
