/*
 * Toolbar command that opens the Active Directory import dialog for the current database. When
 * that dialog returns OK, it refreshes the database root of the first selected configuration
 * object. Attach must run first, because every member reads the application it stores. The button
 * is enabled only when a current database exists and its configuration manager reports that users
 * can be updated.
 */
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Forms;
namespace ESRI.ArcGIS.JTXUI.Commands
{
	class ImportADCommand : IJTXToolbarButton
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
			get { return "ImportADCommand"; }
		}

		public string Caption
		{
			get { return Properties.Resources.ImportADCaption; }
		}

		public string ToolTip
		{
			get { return Properties.Resources.ImportADTooltip; }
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
			get { return null; }
		}

		#endregion

		#region IJTXToolbarButton Members

		public void OnClick()
		{
			ActiveDirectoryImportForm frmActiveDirectory = new ActiveDirectoryImportForm();
			IJTXDatabase db = this.m_configApp.GetCurrentDatabase();
			DialogResult result = frmActiveDirectory.ShowDialog(db);

			if (result == DialogResult.OK)
			{
				// Update the selected object
				System.Collections.Generic.List<IJTXConfigObject> selObjects = this.m_configApp.SelectedObjects;
				if (selObjects.Count > 0)
				{
					// The refresh goes to the root object of the database that owns the first
					// selection, so it happens at database level rather than on the selected node;
					// with nothing selected, no refresh happens.
					IJTXConfigManagerDatabase configDatabase = this.m_configApp.GetDatabaseForCurrentObject(selObjects[0]);
					IJTXConfigObject rootObject = this.m_configApp.GetObjectForDatabase(configDatabase);
					this.m_configApp.RefreshObject(rootObject);
				}
			}
		}

		#endregion

		private bool IsValidImportConfiguration()
		{
			IJTXDatabase db = this.m_configApp.GetCurrentDatabase();
			if (null == db)
				return false;

			// The configuration manager is cast to IJTXConfiguration2, and a false CanUpdateUsers
			// keeps the button disabled.
			if (!((IJTXConfiguration2)db.ConfigurationManager).CanUpdateUsers)
				return false;

			return true;
		}
	}
}
