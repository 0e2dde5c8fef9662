/*
 * Toolbar command that asks the configuration application to refresh the selected configuration
 * object. Enabled requires exactly one selection. When that selection is a database node, it must
 * also be connected; any other node type can always be refreshed.
 */
using ESRI.ArcGIS.JTXUI.ConfigObjects;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	class RefreshCommand : IJTXToolbarButton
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
			get { return "RefreshCommand"; }
		}

		public string Caption
		{
			get { return Properties.Resources.RefreshCaption; }
		}

		public string ToolTip
		{
			get { return Properties.Resources.RefreshTooltip; }
		}

		public bool Enabled
		{
			get
			{
				System.Collections.Generic.List<IJTXConfigObject> selObjects = this.m_configApp.SelectedObjects;
				if (selObjects.Count != 1)
					return false;

				if (selObjects[0] is DatabaseObject)
					return ((DatabaseObject)selObjects[0]).IsConnected;
				else
					return true;
			}
		}

		public bool Visible
		{
			get { return true; }
		}

		public System.Drawing.Image Icon
		{
			get { return Properties.Resources.GenericRefresh16; }
		}

		#endregion

		#region IJTXToolbarButton Members

		public void OnClick()
		{
			System.Collections.Generic.List<IJTXConfigObject> selObjects = this.m_configApp.SelectedObjects;
			// OnClick checks only for an empty selection, so with several objects selected only
			// the first is refreshed.
			if (selObjects.Count == 0)
				return;
			
			this.m_configApp.RefreshObject(selObjects[0]);
		}

		#endregion
	}
}
