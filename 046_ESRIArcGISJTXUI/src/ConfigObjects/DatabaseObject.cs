/*
 * Wraps one configuration-manager database as a tree node whose connection state controls its icon
 * and child folders, and adds a folder node that lists that database's data workspaces. Connect
 * and Disconnect change the connection, swap the icon between the connected and broken server
 * images, and ask m_configApp to refresh the node. Refresh rebuilds the seven child folders only
 * while the database is connected. Paste turns each copyable object into XML and reads that XML
 * into this database, while Delete removes the saved connection by name and reloads the database
 * list. The workspace folder builds one child per data workspace of the named connection and
 * invalidates the workspace names after a child is deleted.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;
using JTXResource = ESRI.ArcGIS.JTXUI.Properties.Resources;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// A class to represent a database object that can be used in the Config Manager.
    /// </summary>
    class DatabaseObject : BaseObject, IDatabaseObject
    {
        /// <summary>
        /// The database object that is wrapped by this class.
        /// </summary>
        private IJTXConfigManagerDatabase m_db = null;

        /// <summary>
        /// Creates an instance of the DatabaseObject
        /// </summary>
        public DatabaseObject(IJTXConfigManagerDatabase database)
        {
            m_db = database;
            // The broken server icon stands for the disconnected state; Connect replaces it with
            // the connected image and Disconnect puts it back.
            m_icon = JTXResource.DatabaseServerBroken16;
            m_canDelete = true;
            // The flag array has eleven entries, one for each of the eleven toolbar items in the
            // same order, so the two lists must be edited together.
            m_contextMenu = new BasicToolbar("",
                        new IJTXToolbarItem[]
                        {
                            new DeleteCommand(),
                            new RefreshCommand(),
                            new SetAsDefaultCommand(),
                            new SystemSettingsCommand(),
                            new ImportExportMenu(),
                            new ConnectCommand(),
                            new DisconnectCommand(),
                            new ManageReplicationCommand(),
                            new UserPropertiesCommand(),
                            new ConnectionPropertiesCommand(),
                            new SimplePublishCommand()
                        },
                        new bool[] { false, false, true, true, true, true, false, false, true, false, true });
        }

        public IJTXConfigManagerDatabase Database
        {
            get { return m_db; }
        }

        /// <summary>
        /// For a database named Prod that is the default, the label is the database prefix, a
        /// space, Prod, then a space and the default suffix in parentheses; otherwise no suffix is
        /// added.
        /// </summary>
        public override String Text
        {
            get
            {
                string isDefault = "";
                {
                    if (m_db.IsDefault)
                    {
                        isDefault = " (" + JTXResource.DefaultSuffix + ")";
                    }
                }

                return JTXResource.DatabasePrefix + " " + m_db.Name + isDefault;
            }
        }

        /// <summary>
        /// Invokes the action on double click.
        /// </summary>
        public override void Invoke()
        {
            // Double-clicking connects; Connect does nothing if the database is already connected.
            Connect();
        }

        /// <summary>
        /// Only appends the seven folders, each given the same database wrapper, so callers clear
        /// the children first.
        /// </summary>
        private void LoadNodes()
        {
            m_children.Add(new SecurityFolder(m_db));
            m_children.Add(new GeoDatabasesFolder(m_db));
            m_children.Add(new MapsFolder(m_db));
            m_children.Add(new JobComponentsFolder(m_db));
            m_children.Add(new NotificationsFolder(m_db));
            m_children.Add(new MainQueriesFolder(m_db));
            m_children.Add(new ReportsFolder(m_db));
        }

        public override void Refresh()
        {
            // Children are always cleared, so a disconnected database shows no folders after a
            // refresh.
            ClearChildren();

            if (m_db.Connected)
                LoadNodes();
        }

        /// <summary>
        /// A paste needs a live connection and at least one object; a null or empty list is
        /// rejected.
        /// </summary>
        public override bool CanPaste(List<IJTXConfigObject> objects)
        {
            if (!m_db.Connected)
                return false;

            return (objects != null) && (objects.Count > 0);
        }

        public override void Paste(List<IJTXConfigObject> objects)
        {
            if (CanPaste(objects))
            {
                // Each object is copied by serializing it to XML and deserializing that XML into
                // this node's database.
                IJTXDatabase jtxDB = m_db.Database;
                foreach (IJTXConfigObject obj in objects)
                {
                    // An object that lacks the serialize interface, or whose Serializable flag is
                    // false, is skipped with a message, and the loop moves on to the rest.
                    if (!(obj is IJTXConfigObjectSerialize))
                    {
                        System.Windows.Forms.MessageBox.Show(string.Format("Unable to copy object {0}", obj.Text));
                        continue;
                    }
                    IJTXConfigObjectSerialize serialObj = obj as IJTXConfigObjectSerialize;
                    if (!serialObj.Serializable)
                    {
                        System.Windows.Forms.MessageBox.Show(string.Format("Unable to copy object {0}",obj.Text));
                        continue;
                    }
                    string xmlString = serialObj.Serialize();
                    Globals.DeserializeObject(jtxDB, xmlString);
                }
                // The node refreshes once, after all objects are pasted.
                m_configApp.RefreshObject(this);
            }
        }

        public override void Delete()
        {
            // Only the saved connection entry is removed, by name, and then the database list is
            // reloaded so the tree shows the removal.
            IJTXDatabaseConnectionManager dbConnectionMgr = new JTXDatabaseConnectionManagerClass();
            dbConnectionMgr.RemoveConnection(m_db.Name);
            m_configApp.RefreshDatabaseList();
        }

        public override string FullName
        {
            get
            {
                return m_db.Name;
            }
        }

        #region IDatabaseObject Members

        /// <summary>
        /// Acts only when the database is not yet connected: it connects, shows the connected icon
        /// and refreshes this node in the app.
        /// </summary>
        public void Connect()
        {
            if (!m_db.Connected)
            {
                m_db.Connect();
                m_icon = JTXResource.DatabaseServer16;
                m_configApp.RefreshObject(this);
            }
        }

        /// <summary>
        /// Acts only while the database is connected: it disconnects, restores the broken icon and
        /// refreshes the node.
        /// </summary>
        public void Disconnect()
        {
            if (m_db.Connected)
            {
                m_db.Disconnect();
                m_icon = JTXResource.DatabaseServerBroken16;
                m_configApp.RefreshObject(this);
            }
        }

        public bool IsConnected
        {
            get { return m_db.Connected; }
        }

        #endregion
    }

    /// <summary>
    /// A container class to hold all the DataWorkspaceObject objects.
    /// </summary>
    class DataWorkspacesFolder : BaseObject
    {
        private IJTXConfigManagerDatabase m_db;

        /// <summary>
        /// Creates an instance of the DataWorkspacesFolder.class
        /// </summary>
        public DataWorkspacesFolder(IJTXConfigManagerDatabase database)
        {
            m_db = database;

            // The children load before the text and icon are set.
            LoadDataWorkspaces();

            m_text = JTXResource.DataWorkspaceFolder;
            m_icon = JTXResource.GeodatabaseConnectionsFolder16;
        }

        /// <summary>
        /// Looks up the saved connection by the database name and adds one DataWorkspaceObject for
        /// each index from 0 to DataWorkspaceCount - 1; with zero workspaces the folder stays
        /// empty.
        /// </summary>
        private void LoadDataWorkspaces()
        {
            ClearChildren();
            IJTXDatabaseConnectionManager dbConnectionMgr = new JTXDatabaseConnectionManagerClass();
            IJTXDatabaseConnection jtxDB = dbConnectionMgr.GetConnection(m_db.Name);
            for (int i = 0; i < jtxDB.DataWorkspaceCount; i++)
            {
                IJTXWorkspaceConfiguration wkspc = jtxDB.get_DataWorkspace(i);
                m_children.Add(new DataWorkspaceObject(m_db, jtxDB, wkspc));
            }
        }

        /// <summary>
        /// Gets the context menu for this object.
        /// </summary>  		
        public override IJTXToolbarGroup ContextMenu
        { 
            get 
            { 
                // A new toolbar is built on every access, and its three flags line up with the
                // three commands.
                return new BasicToolbar("", 
                        new IJTXToolbarItem[]
                        {
                            new AddCommand(),
                            new AddFSDWCommand(),
                            new RefreshCommand()
                        },
                        new bool[] { false, false, true } );
            }
        }

        /// <summary>
        /// Gets the attribute names of the child objects.
        /// </summary>
        public override List<string> ChildAttributeNames
        {
            get
            {
                // Returns a new list copied from the static field names, so callers cannot change
                // the shared array through it.
                return new List<string>(DataWorkspaceObject.FIELD_NAMES);
            }
        }

        public override void Refresh()
        {
            LoadDataWorkspaces();
        }

        public override void AfterChildDelete()
        {
            // Once a workspace is deleted, the database's data workspace names are invalidated
            // before the folder refreshes; this hard cast throws if the database does not
            // implement IJTXDatabase2.
            IJTXDatabase2 jtxDB = (IJTXDatabase2)m_db.Database;
            jtxDB.InvalidateDataWorkspaceNames();

            m_configApp.RefreshObject(this);    
        }
    }
}
