/*
 * Wraps one named workflow database connection for the configuration tool. Connect gets the
 * database by name, turns off token parsing where the richer interface allows it, and refuses the
 * connection if the jobs table or the AOI or POI feature class is registered as versioned. It then
 * rebuilds the shared ConfigurationCache for that database, logs into the portal and keeps the
 * connection only for an administrator. Both refusals clear the database reference before
 * throwing, so Connected reads false afterwards. Disconnect shuts the database down, invalidates
 * the cache and releases the COM object.
 */
using System;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.JTXShared;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.Geodatabase;
using Infragistics.Win;
using Infragistics.Win.UltraWinTree;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using System.Runtime.InteropServices;
using Image = System.Drawing.Image;

namespace ESRI.ArcGIS.JTXUI
{
	#region internal class JTXConfigManagerDatabase : IJTXConfigManagerDatabase

	internal class JTXConfigManagerDatabase : IJTXConfigManagerDatabase
	{
		#region Private Members

        /// <summary>
        /// Passed to the database manager on Connect and compared case-insensitively by IsDefault.
        /// Changing it through Name does not affect a database that is already open.
        /// </summary>
        private string m_dbName;
        /// <summary>
        /// Null until Connect passes both checks, and again after a refusal or Disconnect.
        /// Connected is derived from this field alone.
        /// </summary>
        private IJTXDatabase m_database;
        /// <summary>
        /// Only stored and returned through DatabaseObject; nothing in this class assigns it.
        /// </summary>
        private IJTXConfigObject m_databaseObject;
		#endregion

        public JTXConfigManagerDatabase(string dbName)
        {
            m_dbName = dbName;
        }
        public IJTXDatabase Database
        {
            get
            {
                return m_database;
            }
        }

        public bool Connected
        {
            get
            {
                return m_database == null ? false : true;
            }
        }

        public void Connect()
        {
            IJTXDatabaseManager dbManager = new JTXDatabaseManagerClass();
            m_database = dbManager.GetDatabase(m_dbName);


            // ParseTokens is reachable only through IJTXDatabase4, so databases without that
            // interface keep their default.
            IJTXDatabase4 db4 = m_database as IJTXDatabase4;

            if (db4 != null)
                db4.ParseTokens = false;




            // Let's verify that the jtxJob and featclasses are not versioned...
            IFeatureWorkspace pWorkspace = m_database.JTXWorkspace as IFeatureWorkspace;
            // Same workspace as above, cast to the interface that answers the versioning queries
            // below.
            IFeatureWorkspaceManage2 pWorkspaceManage = m_database.JTXWorkspace as IFeatureWorkspaceManage2;
            var jobTableName = m_database.QualifyDatasetName(Constants.JTX_JOBS_TABLE);
            // The table is opened only for its FullName, the form IsRegisteredAsVersioned takes.
            IName name = ((IDataset)pWorkspace.OpenTable(jobTableName)).FullName;

            var aoiName = m_database.QualifyDatasetName(Constants.FEATCLASS_AOI);
            IName aoiFCName = ((IDataset)pWorkspace.OpenFeatureClass(aoiName)).FullName;
            
            var poiName = m_database.QualifyDatasetName(Constants.FEATCLASS_POI);
            IName poiFCName = ((IDataset)pWorkspace.OpenFeatureClass(poiName)).FullName;
            // One versioned dataset out of the three is enough to refuse the connection.
            if (pWorkspaceManage.IsRegisteredAsVersioned(name) || pWorkspaceManage.IsRegisteredAsVersioned(aoiFCName) || pWorkspaceManage.IsRegisteredAsVersioned(poiFCName))
            {
                // Can't have versioned tables
                m_database = null;
                throw new Exception(Resources.SystemTablesVersioned);
            }


            // Invalidating first keeps entries from a previously connected database out of the
            // rebuilt cache.
            ConfigurationCache.InvalidateCache();
            ConfigurationCache.InitializeCache(m_database);
            
            DatabaseUtilities.PortalLogin(m_database, 0, true);
            
            var user = ConfigurationCache.GetCurrentJTXUser();

            // A null user or a non-administrator falls through to the refusal below.
            if (user != null && ((IJTXUser3)user).IsAdministrator)
                return;

            m_database = null;
            throw new Exception(Resources.UserIsNotAdmin);
        }

        /// <summary>
        /// Needs a connected database, because Shutdown is called on m_database before any null
        /// check.
        /// </summary>
        public void Disconnect()
        {
            ((IJTXDatabaseShutdown)m_database).Shutdown();

			ConfigurationCache.InvalidateCache();
            // Release applies only to a runtime-callable wrapper. The field is cleared in either
            // case.
            if (System.Runtime.InteropServices.Marshal.IsComObject(m_database)) System.Runtime.InteropServices.Marshal.ReleaseComObject(m_database);
            m_database = null;
        }

        public string Name
        {
            get
            {
                return m_dbName;
            }
            set
            {
                m_dbName = value;
            }
        }

        public bool IsDefault
        {
            get
            {
                // A new connection manager is created on every read, so the result follows the
                // current active database.
                IJTXDatabaseConnectionManager dbManager = new JTXDatabaseConnectionManagerClass();
                if (m_dbName.Equals(dbManager.ActiveDatabaseName, StringComparison.OrdinalIgnoreCase))
                    return true;
                else
                    return false;
            }
        }

        public IJTXConfigObject DatabaseObject
        {
            get { return m_databaseObject; }
            set { m_databaseObject = value; }
        }
	}

	#endregion
}
