// Stand-in for the workflow core's database, configuration and connection classes. Connections are files
// <alias>.jtc in the connection folder (HKLM\Software\ESRI\WMX\10.8, value ConnPath); each names its data file:
// <JTXConnection dataFile="SampleDatabase.xml"/>, a relative path being read from the connection file's folder,
// else from the program's folder. The active database is HKCU\Environment, value DEFAULT_JTX_DB. 011's
// IJTXDatabaseNewPS.cs is compiled into this assembly (see ArcObjects.csproj) so that the database can implement it.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Server;
using Microsoft.Win32;
using System.Xml.Linq;

namespace ESRI.ArcGIS.JTX
{
    public partial class JTXDatabaseConnectionManagerClass : IJTXDatabaseConnectionManager
    {
        internal static string ConnectionDirectory
        {
            get
            {
                using (RegistryKey key = Registry.LocalMachine.OpenSubKey(@"Software\ESRI\WMX\10.8"))
                    return Environment.ExpandEnvironmentVariables(key?.GetValue("ConnPath") as string ?? "");
            }
        }

        internal static string ConnectionFile(string alias)
        {
            return Path.Combine(ConnectionDirectory, alias + ".jtc");
        }

        public string[] DatabaseNames
        {
            get
            {
                string dir = ConnectionDirectory;
                if (dir.Length == 0 || !Directory.Exists(dir))
                    return new string[0];
                return Directory.GetFiles(dir, "*.jtc").Select(Path.GetFileNameWithoutExtension).OrderBy(n => n).ToArray();
            }
        }

        public string ActiveDatabaseName
        {
            get
            {
                using (RegistryKey key = Registry.CurrentUser.OpenSubKey("Environment"))
                    return key?.GetValue("DEFAULT_JTX_DB") as string ?? "";
            }
        }

        public void SetActiveDatabase(string alias)
        {
            if (!File.Exists(ConnectionFile(alias)))
                throw new ArgumentException("No connection named " + alias);
            using (RegistryKey key = Registry.CurrentUser.CreateSubKey("Environment"))
                key.SetValue("DEFAULT_JTX_DB", alias);
        }

        public void RemoveConnection(string alias)
        {
            File.Delete(ConnectionFile(alias));
        }

        public IJTXDatabaseConnection GetConnection(string alias)
        {
            return (IJTXDatabaseConnection)new JTXDatabaseManagerClass().GetDatabase(alias);
        }
    }

    public class JTXDatabaseManagerClass : IJTXDatabaseManager
    {
        private static IJTXDatabase s_active;

        public string ActiveDatabaseName => new JTXDatabaseConnectionManagerClass().ActiveDatabaseName;

        public IJTXDatabase GetActiveDatabase(bool bForceNew)
        {
            string alias = ActiveDatabaseName;
            JTXDatabase db = (JTXDatabase)GetDatabase(alias);
            // Another connection folder or a data file changed on disk makes another database of the alias.
            if (bForceNew || s_active == null || s_active.Alias != alias || ((JTXDatabase)s_active).Store != db.Store)
                s_active = db;
            return s_active;
        }

        public IJTXDatabase GetDatabase(string alias)
        {
            string jtc = JTXDatabaseConnectionManagerClass.ConnectionFile(alias);
            if (string.IsNullOrEmpty(alias) || !File.Exists(jtc))
                throw new ArgumentException("No database connection named '" + alias + "'");
            string dataFile = (string)XDocument.Load(jtc).Root.Attribute("dataFile");
            string path = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(jtc)), dataFile);
            if (!File.Exists(path))
                path = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, dataFile);
            return new JTXDatabase(alias, Open(Path.GetFullPath(path)));
        }

        /// <summary>The databases opened on one data file share its data, as connections to one database do; a data file changed on disk is read again.</summary>
        private static readonly System.Collections.Generic.Dictionary<string, JTXDataStore> s_stores = new System.Collections.Generic.Dictionary<string, JTXDataStore>();
        private static JTXDataStore Open(string path)
        {
            string key = path + "|" + File.GetLastWriteTimeUtc(path).Ticks;
            lock (s_stores)
            {
                if (!s_stores.TryGetValue(key, out JTXDataStore store))
                    s_stores[key] = store = new JTXDataStore(path);
                return store;
            }
        }
    }

    /// <summary>One open database: its alias and the data read from its data file.</summary>
    public partial class JTXDatabase : IJTXDatabase2, IJTXDatabaseConnection
    {
        private readonly JTXConfiguration m_config;

        public JTXDatabase(string alias, JTXDataStore store)
        {
            Alias = alias;
            Store = store;
            m_config = new JTXConfiguration(store);
        }

        public JTXDataStore Store { get; }
        public string Alias { get; }
        public string Name => Alias;
        public IJTXConfiguration ConfigurationManager => m_config;
        // Jobs and notifications are not held by this stand-in yet.
        public IJTXJobManager JobManager => new JTXJobManager(this);
        public IJTXNotificationManager NotificationManager => new JTXNotificationManager(this);
        // JTXWorkspace, TransactionManager and GetDataWorkspace: JTXChanges.cs.
        public string QualifyDatasetName(string name) { return name; }

        // The data workspaces: table DataWorkspaces, columns id and name, the other columns its connection properties.
        private XElement[] DataWorkspaceRows => Store.Rows("DataWorkspaces").ToArray();
        public int DataWorkspaceCount => DataWorkspaceRows.Length;
        public IJTXWorkspaceConfiguration get_DataWorkspace(int index) { return new JTXWorkspaceConfiguration(Store, DataWorkspaceRows[index]); }

        public void LogMessage(int level, int category, string message)
        {
            System.Diagnostics.Trace.WriteLine(string.Format("{0} [{1}/{2}] {3}", Alias, level, category, message));
        }
    }

    /// <summary>The server clusters a service can be published to: those of the server's services, in their order.</summary>
    public partial class JTXDatabase : JTXUI.IJTXDatabaseNewPS
    {
        public IStringArray GetDiscoveryServerClusters(IServerObjectAdmin pSOAdmin)
        {
            List<string> clusters = new List<string>();
            IEnumServerObjectConfiguration services = pSOAdmin.GetConfigurations();
            services.Reset();
            for (IServerObjectConfiguration service; (service = services.Next()) != null;)
            {
                string cluster = ((IServerObjectConfiguration5)service).TargetCluster;
                if (!string.IsNullOrEmpty(cluster) && !clusters.Contains(cluster))
                    clusters.Add(cluster);
            }
            return new JTXStringArray(clusters);
        }

        void JTXUI.IJTXDatabaseNewPS.MarkForAutoUpdate(ITrackCancel pTrackCancel) { throw new NotSupportedException(); }
        bool JTXUI.IJTXDatabaseNewPS.CheckTrackCancel(ITrackCancel pTrackCancel) { throw new NotSupportedException(); }
    }

    /// <summary>The configuration tables of one database.</summary>
    internal partial class JTXConfiguration : IJTXConfiguration2, IJTXConfigurationEdit, IJTXConfigurationProperties, IJTXNotificationConfiguration
    {
        private readonly JTXDataStore m_store;
        public JTXConfiguration(JTXDataStore store) { m_store = store; }

        public IJTXUserSet Users => new JTXUserSet(m_store.Rows("Users").Select(r => (IJTXUser)new JTXUser(m_store, r)));
        public IJTXUserGroupSet UserGroups => new JTXUserGroupSet(m_store.Rows("Groups").Select(r => (IJTXUserGroup)new JTXUserGroup(m_store, r)));
        public IJTXPrivilegeSet Privileges => new JTXPrivilegeSet(m_store.Rows("Privileges").Select(r => (IJTXPrivilege)new JTXPrivilege(m_store, r)));
        public IJTXActivityTypeSet ActivityTypes => new JTXActivityTypeSet(m_store.Rows("ActivityTypes").Select(r => (IJTXActivityType)new JTXActivityType(m_store, r)));
        public IJTXStatusSet Statuses => new JTXStatusSet(m_store.Rows("Statuses").Select(r => (IJTXStatus)new JTXStatus(m_store, r)));
        public IJTXPrioritySet Priorities => new JTXPrioritySet(m_store.Rows("Priorities").Select(r => (IJTXPriority)new JTXPriority(m_store, r)));
        public IJTXNotificationTypeSet NotificationTypes => new JTXNotificationTypeSet(m_store.Rows("NotificationTypes").Select(r => (IJTXNotificationType)new JTXNotificationType(m_store, r)));

        public IJTXUser GetUser(string userName)
        {
            XElement row = m_store.Find("Users", "name", userName);
            return row == null ? null : new JTXUser(m_store, row);
        }

        public IJTXUserGroup GetUserGroup(string groupName)
        {
            XElement row = m_store.Find("Groups", "name", groupName);
            return row == null ? null : new JTXUserGroup(m_store, row);
        }

        public IJTXActivityType GetActivityType(string name)
        {
            XElement row = m_store.Find("ActivityTypes", "name", name);
            return row == null ? null : new JTXActivityType(m_store, row);
        }

        public IJTXNotificationType GetNotificationType(string type)
        {
            XElement row = m_store.Find("NotificationTypes", "type", type);
            return row == null ? null : new JTXNotificationType(m_store, row);
        }

        public bool PropertyExists(string name) { return m_store.Find("Properties", "name", name) != null; }

        public string GetProperty(string name) { return (string)m_store.Find("Properties", "name", name)?.Attribute("value"); }

        public void SetProperty(string name, string value)
        {
            XElement row = m_store.Find("Properties", "name", name) ?? m_store.AddRow("Properties", new XElement("Property", new XAttribute("name", name)));
            row.SetAttributeValue("value", value);
        }
    }
}

// 011's IJTXDatabaseNewPS.cs names this namespace of the UI core.
namespace ESRI.ArcGIS.JTXUI.Forms { }
