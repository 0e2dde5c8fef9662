/*
 * Toolbar button that makes the database with one alias the active one and rolls back to the
 * previous database if anything fails. OnClick sets the alias active, then refuses the database if
 * the jobs table or the AOI or POI feature class is registered as versioned. Next it rebuilds
 * ConfigurationCache, logs in to the portal and checks that the current user is registered. Every
 * failure after the switch restores the previous active database, and failures after the cache
 * rebuild also rebuild the cache for it. Only when all checks pass is the application given the
 * new database.
 */
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    class ChangeDatabaseCommand : BaseCommand, IJTXToolbarStateButton
    {
		private string m_strAlias;

		public ChangeDatabaseCommand(string strAlias)
		{
			m_strAlias = strAlias;
			m_strName = "ESRI.ArcGIS.JTXUI.Commands.ChangeDatabaseCommand";
			m_strCaption = m_strAlias;
			m_strToolTip = string.Format(Properties.Resources.ChangeDatabaseTo, m_strAlias);
			m_strAlias = strAlias;
		}


        public override void OnClick()
		{
			IJTXDatabaseConnectionManager ipJTXDatabaseConnectionManager = new JTXDatabaseConnectionManagerClass();
			// Saved before switching so that each failure path can restore it.
			string strActiveDatabaseName = ipJTXDatabaseConnectionManager.ActiveDatabaseName;
			
			try
			{
				// A failure here shows a message and returns; there is nothing to restore.
				ipJTXDatabaseConnectionManager.SetActiveDatabase(m_strAlias);
			}
			catch (System.Exception)
			{
				System.Windows.Forms.MessageBox.Show(Properties.Resources.CannotFindDBAlias, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
				return;
			}

			IJTXDatabaseManager ipJTXDatabaseManager = new JTXDatabaseManagerClass();
			IJTXDatabase ipDatabase = null;
			try
			{
			// Now returns the database selected by m_strAlias just above.
			ipDatabase = ipJTXDatabaseManager.GetActiveDatabase(true);
			IFeatureWorkspace ipFeatureWorkspace = ipDatabase.JTXWorkspace as IFeatureWorkspace;
			IFeatureWorkspaceManage2 ipFeatureWorkspaceManage = ipDatabase.JTXWorkspace as IFeatureWorkspaceManage2;

			// Dataset names are qualified by the database before being opened.
			string sDatasetName = ipDatabase.QualifyDatasetName(Constants.JTX_JOBS_TABLE);
			ITable ipJTXJobsTable = ipFeatureWorkspace.OpenTable(sDatasetName) as ITable;
			IName ipJTXJobsTableName = (ipJTXJobsTable as IDataset).FullName;

			sDatasetName = ipDatabase.QualifyDatasetName(Constants.FEATCLASS_AOI);
			IFeatureClass ipAOIFC = ipFeatureWorkspace.OpenFeatureClass(sDatasetName) as IFeatureClass;
			IName ipAOIFCName = (ipAOIFC as IDataset).FullName;

			sDatasetName = ipDatabase.QualifyDatasetName(Constants.FEATCLASS_POI);
			IFeatureClass ipPOIFC = ipFeatureWorkspace.OpenFeatureClass(sDatasetName) as IFeatureClass;
			IName ipPOIFCName = (ipPOIFC as IDataset).FullName;

			// Any one of the three being versioned is enough to reject the database.
			if (ipFeatureWorkspaceManage.IsRegisteredAsVersioned(ipJTXJobsTableName) || ipFeatureWorkspaceManage.IsRegisteredAsVersioned(ipAOIFCName) ||
				ipFeatureWorkspaceManage.IsRegisteredAsVersioned(ipPOIFCName))
			{
				System.Windows.Forms.MessageBox.Show(Properties.Resources.SystemTablesVersioned,
					Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
				ipJTXDatabaseConnectionManager.SetActiveDatabase(strActiveDatabaseName);
				return;
			}
			}
			catch
			{
				ipJTXDatabaseConnectionManager.SetActiveDatabase(strActiveDatabaseName);
				// Exceptions from opening the datasets restore the previous alias and are
				// rethrown; the cache has not been touched yet.
				throw;
			}

			string strCurrentUser = "";
			try
			{
                // Cleared and rebuilt so that cached configuration and privileges come from the
                // new database.
                ConfigurationCache.InvalidateCache();
				ConfigurationCache.InitializeCache(ipDatabase);

                // The owner is cast to IWin32Window to get a window handle for the login; if this
                // throws, the catch below handles it the same way as an unregistered user.
                int hWnd = ((System.Windows.Forms.IWin32Window)m_pApplication.Owner).Handle.ToInt32();
                DatabaseUtilities.PortalLogin(ipDatabase, hWnd, false);

                strCurrentUser = ConfigurationCache.GetCurrentSystemUser(true);
				if (ipDatabase.ConfigurationManager.GetUser(strCurrentUser) == null)
				{
					System.Windows.Forms.MessageBox.Show(string.Format(Properties.Resources.UserNotRegistered2, m_strAlias),
						Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
					// The cache already holds the new database's data, so it is rebuilt for the
					// restored one as well.
					ipJTXDatabaseConnectionManager.SetActiveDatabase(strActiveDatabaseName);
					ipDatabase = ipJTXDatabaseManager.GetActiveDatabase(true);
					ConfigurationCache.InvalidateCache();
					ConfigurationCache.InitializeCache(ipDatabase);
					return;

				}
			}
			catch
			{
				System.Windows.Forms.MessageBox.Show(string.Format(Properties.Resources.UserNotRegistered2, m_strAlias), Properties.Resources.Error,
					MessageBoxButtons.OK, MessageBoxIcon.Error);
				ipJTXDatabaseConnectionManager.SetActiveDatabase(strActiveDatabaseName);
				ipDatabase = ipJTXDatabaseManager.GetActiveDatabase(true);
				ConfigurationCache.InvalidateCache();
				ConfigurationCache.InitializeCache(ipDatabase);
				return;
			}

			// Reached only when the versioning, login and user checks all pass.
			m_pApplication.SetCurrentDatabase(ipDatabase);
		}

		public override bool Enabled
		{
			get
			{
				return true;
			}
		}

		#region IJTXToolbarStateButton Members

		public bool Checked
		{
			get
			{
				// Alias comparison ignores case, so "Prod" matches "PROD".
				return m_pApplication.CurrentDatabase.Alias.Equals(m_strAlias, System.StringComparison.OrdinalIgnoreCase);
			}
		}

		#endregion

	}
}
