/*
 * Represents one data workspace of a database connection as a tree node that can be edited and
 * deleted. A workspace counts as a feature service when its basic connection properties hold a
 * URL. That test picks the icon, the dialog that Invoke opens and the value shown in the second
 * column. The dialogs take the workspace by reference, so m_workspace may be replaced, and any
 * change refreshes the parent.
 */
using System.Collections.Generic;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// Configuration-tree node for one data workspace of a database connection. Invoke opens its properties: the
    /// feature-service dialog for a workspace whose connection is a URL, else the workspace dialog.
    /// </summary>
    internal class DataWorkspaceObject : BaseObject
    {
        /// <summary>
        /// The second column carries the database heading, yet for a feature service it shows the
        /// URL.
        /// </summary>
        internal static string[] FIELD_NAMES = new string[] { Resources.NameColumn, Resources.DatabaseColumn };

        private IJTXConfigManagerDatabase m_db;
        private IJTXDatabaseConnection m_connection;
        private IJTXWorkspaceConfiguration m_workspace;

        public DataWorkspaceObject(IJTXConfigManagerDatabase database, IJTXDatabaseConnection connection, IJTXWorkspaceConfiguration workspace)
        {
            m_db = database;
            m_connection = connection;
            m_workspace = workspace;
            m_contextMenu = new BasicToolbar("", new IJTXToolbarItem[] { new EditCommand(), new DeleteCommand() });
            m_canDelete = true;
            m_icon = IsFeatureService ? Resources.FeatureService16 : Resources.dataworkspace_icon;
        }

        private bool IsFeatureService
        {
            // The test runs again on every read, so a URL added or removed in a dialog affects the
            // next Invoke and Attributes, while the icon keeps the value set in the constructor.
            get { return ((IJTXWorkspaceConfiguration2)m_workspace).BasicConnectionProperties.GetProperty("URL") != null; }
        }

        public override string Text
        {
            get { return m_workspace.Name; }
        }

        public override void Invoke()
        {
            bool changed;
            if (IsFeatureService)
            {
                frmFSWorkspaceProperties form = new frmFSWorkspaceProperties();
                changed = form.ViewWorkspace(ref m_workspace);
            }
            else
            {
                Forms.WorkspaceProperties form = new Forms.WorkspaceProperties();
                changed = form.ViewWorkspace(m_connection, ref m_workspace, false, true, m_workspace.Name);
            }
            if (changed)
            {
                m_configApp.RefreshObject(m_parent);
            }
        }

        public override void Delete()
        {
            // Removes the workspace from the connection by its database ID; the tree is not
            // refreshed here.
            m_connection.RemoveDataWorkspace(m_workspace.DatabaseID);
        }

        public override List<IJTXConfigAttribute> Attributes
        {
            get
            {
                object database = ((IJTXWorkspaceConfiguration2)m_workspace).BasicConnectionProperties.GetProperty(IsFeatureService ? "URL" : "DATABASE");
                return new List<IJTXConfigAttribute>(new IJTXConfigAttribute[] {
                    new JTXConfigAttribute(FIELD_NAMES[0], m_workspace.Name),
                    new JTXConfigAttribute(FIELD_NAMES[1], database) });
            }
        }
    }
}
