using ESRI.ArcGIS.JTX;
using System;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// Object that represents the configuration folder in JTX enabled geodatabase
    /// </summary>
    internal class UsersFolder : BaseFolder
    {
        #region constructor
        public UsersFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = UserObject.EXPORT_TYPE;
            m_childFieldNames = UserObject.FIELD_NAMES;
            // Import into this folder is allowed only when the configuration allows user updates;
            // with no database it stays off.
            IJTXConfiguration3 config = g != null && g.Database != null ? database.Database.ConfigurationManager as IJTXConfiguration3 : null;
            this.m_canImport = config != null ? config.CanUpdateUsers : false;

            LoadUsers();
            m_text = Properties.Resources.UsersFolder;
            m_icon = Properties.Resources.UsersFolder16;
        }

        /// <summary>
        /// Load and add Users from the database
        /// </summary>
        private void LoadUsers()
        {
            // empty any existing children
            ClearChildren();

            // obtain a reference to the configuration component
            IJTXConfiguration config = g.Database.ConfigurationManager;

            // get users
            IJTXUserSet pUserSet = config.Users;
            // Each entry is cast with "as"; an entry that is not an IJTXUser is passed on as null.
            for (int i = 0; i < pUserSet.Count; i++)
            {
                IJTXUser pUser = pUserSet[i] as IJTXUser;
                m_children.Add(new UserObject(g, pUser));
            }
        }
        #endregion

        #region IJTXConfigObject Members

        /// <summary>
        /// Refresh rebuilds the user list, picking up users added or removed outside this node.
        /// </summary>
        public override void Refresh()
        {
            LoadUsers();
        }
        #endregion
    }
}
