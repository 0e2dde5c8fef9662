/*
 * Wraps one user as a node showing full name, user name and administrator flag. Whether the user
 * may be deleted is fixed at construction from the database's CanUpdateUsers setting. Invoke
 * fetches the user again by user name, reads two permission flags from the configuration and
 * passes them to frmUser. After OK, the wrapped reference and m_copyObject are switched to the
 * fetched instance and the node is redrawn.
 */
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI.Commands;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// Class the handles the display and behavior of database configuration object
    /// of type JTXConstants.User
    /// </summary>
    internal class UserObject : BaseObject
    {
        /// <summary>
        /// Column headers read by index in Attributes; order must match.
        /// </summary>
        internal static string[] FIELD_NAMES = { Properties.Resources.FullNameColumn, Properties.Resources.UsernameColumn, Properties.Resources.AdminColumn };
        internal static string EXPORT_TYPE = "JTXUser";
        private IJTXUser m_user;
        private IJTXConfigManagerDatabase m_db;
        /// <summary>
        /// Only set by its initializer in this class, so CanEdit returns true.
        /// </summary>
        private bool m_canEdit = true;

        public UserObject(IJTXConfigManagerDatabase configManDB, IJTXUser user)
        {
            this.m_user = user;
            this.m_copyObject = this.m_user;
            this.m_db = configManDB;
            this.m_contextMenu = new StandardToolbar();
            // If the database wrapper or its Database is null, or the configuration manager lacks
            // IJTXConfiguration3, config is null and deletion stays disabled.
            IJTXConfiguration3 config = m_db != null && m_db.Database != null ? m_db.Database.ConfigurationManager as IJTXConfiguration3 : null;
            this.m_canDelete = config != null ? config.CanUpdateUsers : false;
            this.m_canCopy = true;
            this.m_type = EXPORT_TYPE;
            this.m_icon = Properties.Resources.Users16;
        }

        #region IJTXConfigObject Members
        public override string Text
        {
            get
            { return m_user.FullName; }
        }

        public override void Invoke()
        {

            IJTXConfiguration config = m_db.Database.ConfigurationManager;
            // The lookup uses UserName, while Text shows FullName; a null result means no user
            // with that name exists any more.
            IJTXUser user = config.GetUser(m_user.UserName);

            if (user == null)
            {
                MessageBox.Show(string.Format(Properties.Resources.ItemNotFound, Text), Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            frmUser pEditForm = new frmUser(m_db.Database);
            // query the mdb for canUpdateUsers
            bool canUpdateUsers = ((IJTXConfiguration2)config).CanUpdateUsers;
            // Both permissions are read fresh on each Invoke and handed to the form, which decides
            // what may be changed.
            bool canUserXREF = ((IJTXConfiguration2)config).CanManageUserGroupXREF;
            pEditForm.User = user;
            pEditForm.ViewEditUser(canUpdateUsers, canUserXREF);
            // DialogResult is read right after ViewEditUser returns, so that call must finish the
            // dialog first.
            if (pEditForm.DialogResult == DialogResult.OK)
            {
                m_user = user;
                m_copyObject = m_user;
                m_configApp.RefreshObject(this);
            }
        }

        public override void Delete()
        {
            IJTXConfigurationEdit config = m_db.Database.ConfigurationManager as IJTXConfigurationEdit;
            // Deletion goes by user name.
            config.DeleteUser(m_user.UserName);
        }

        public override bool CanEdit
        {
            get
            {
                return m_canEdit;
            }
        }
        public override List<IJTXConfigAttribute> Attributes
        {
            get
            {
                return new List<IJTXConfigAttribute>(new IJTXConfigAttribute[] {
                                new JTXConfigAttribute(FIELD_NAMES[0],m_user.FullName),
                                new JTXConfigAttribute(FIELD_NAMES[1],m_user.UserName),
                                new JTXConfigAttribute(FIELD_NAMES[2],((IJTXUser3)m_user).IsAdministrator)});
            }
        }

        #endregion

        /// <summary>
        /// Releases the wrapped COM user whatever the disposing flag is.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // clean up for COM inteorp objects
            if (m_user != null)
                Marshal.ReleaseComObject(m_user);
        }
    }
}
