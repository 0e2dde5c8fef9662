/*
 * Toolbar command that makes the selected database the default and reloads the application's
 * database list. It is enabled only for exactly one selected DatabaseObject, which OnClick relies
 * on when it casts the selection without a type check.
 */
using System.Collections.Generic;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.ConfigObjects;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	class SetAsDefaultCommand : IJTXToolbarButton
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
			get { return "SetAsDefaultCommand"; }
		}

		public string Caption
		{
			get { return Properties.Resources.SetAsDefaultCaption; }
		}

		public string ToolTip
		{
			get { return Properties.Resources.SetAsDefaultTooltip; }
		}

		public bool Enabled
		{
			get
			{
				if (this.m_configApp.SelectedObjects.Count != 1)
					return false;

				if (this.m_configApp.SelectedObjects[0] is DatabaseObject)
					return true;

				return false;
			}
		}

		public bool Visible
		{
			get { return true; }
		}

		public System.Drawing.Image Icon
		{
			get { return null; }
		}

		#endregion

		#region IJTXToolbarButton Members

		public void OnClick()
		{
			List<IJTXConfigObject> selectedObjects = this.m_configApp.SelectedObjects;
			if (selectedObjects.Count != 1)
				return;

			DatabaseObject selectedDatabaseObject = (DatabaseObject)selectedObjects[0];
			// default db is not already selected
			if (!selectedDatabaseObject.Database.IsDefault)
			{
				// A fresh connection manager is created for this call, and the database is
				// identified to it only by name.
				IJTXDatabaseConnectionManager dbConnectionMgr = new JTXDatabaseConnectionManager() as IJTXDatabaseConnectionManager;
				dbConnectionMgr.SetActiveDatabase(selectedDatabaseObject.Database.Name);
                // The database list is reloaded after the active database changes, so the tree is
                // rebuilt from the new setting.
                m_configApp.RefreshDatabaseList();
			}
			
		}

		#endregion
	}
}
