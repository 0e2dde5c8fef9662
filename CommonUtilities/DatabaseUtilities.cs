using System;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.SystemUI;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>Sign-in and data-workspace questions about a workflow database.</summary>
    public static class DatabaseUtilities
    {
        // The database setting that tells where its users come from, and the value for portal users.
        private const string USER_STORE_PROPERTY = "USER_STORE";
        private const string PORTAL_USER_STORE = "PORTAL";

        /// <summary>True when the database's users are the users of a portal.</summary>
        public static bool IsPortalUserStore(IJTXConfigurationProperties pConfigProps)
        {
            return pConfigProps.PropertyExists(USER_STORE_PROPERTY) &&
                   PORTAL_USER_STORE.Equals(pConfigProps.GetProperty(USER_STORE_PROPERTY), StringComparison.OrdinalIgnoreCase);
        }

        /// <summary>
        /// For a database with portal users, signs in to the portal (the current sign-in, else a sign-in dialog owned
        /// by hParentWnd; bForceLogin asks again after a failure) and makes the portal user the current user.
        /// Throws when no one could sign in. Nothing is done for other databases.
        /// </summary>
        public static void PortalLogin(IJTXDatabase pDatabase, int hParentWnd, bool bForceLogin)
        {
            if (!IsPortalUserStore((IJTXConfigurationProperties)pDatabase.ConfigurationManager))
                return;
            if (!string.IsNullOrEmpty(ConfigurationCache.PortalUser) && !bForceLogin)
                return;
            IArcGISSingleSignon sso = new ArcGISSingleSignonClass();
            string token = "", referer = "", user = "";
            int expiration = 0;
            sso.GetCurrentToken(ref token, ref referer, ref expiration, ref user);
            if (string.IsNullOrEmpty(token) || string.IsNullOrEmpty(user))
            {
                try
                {
                    sso.GetToken(hParentWnd, ref token, ref referer, ref expiration, ref user);
                }
                catch (Exception ex)
                {
                    throw new Exception("Unable to sign in to " + ServiceUtilities.GetPortalName() + ": " + ex.Message, ex);
                }
            }
            ConfigurationCache.PortalUser = user;
            ConfigurationCache.InvalidateCache();
            ConfigurationCache.InitializeCache(pDatabase);
        }

        /// <summary>True when the data workspace with that ID is a feature service (its connection is a URL).</summary>
        public static bool IsFeatureServiceDataWorkspace(IJTXDatabase pDatabase, string strDatabaseID)
        {
            if (string.IsNullOrEmpty(strDatabaseID))
                return false;
            IJTXDatabaseConnection connection = new JTXDatabaseConnectionManagerClass().GetConnection(pDatabase.Alias);
            for (int i = 0; i < connection.DataWorkspaceCount; i++)
            {
                IJTXWorkspaceConfiguration2 workspace = connection.get_DataWorkspace(i) as IJTXWorkspaceConfiguration2;
                if (workspace != null && workspace.DatabaseID == strDatabaseID)
                {
                    object url = null;
                    try { url = workspace.BasicConnectionProperties.GetProperty("URL"); } catch (Exception) { }
                    return !string.IsNullOrEmpty(url as string);
                }
            }
            return false;
        }
    }

    public static class ServiceUtilities
    {
        /// <summary>The name of the portal the user signs in to.</summary>
        public static string GetPortalName()
        {
            return ((IArcGISPortal)new ArcGISSingleSignonClass()).Name;
        }
    }
}
