/*
 * Wraps one privilege as a tree node that can be edited, copied and deleted. Editing fetches the
 * privilege again by name as IJTXPrivilege2 and asks IJTXConfiguration2 whether group
 * cross-references may be managed. It then opens frmPrivilege with those settings. On OK the fresh
 * object becomes the cache and copy payload and this node refreshes. Deletion goes by name.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class PrivilegeObject : BaseObject
    {
        /// <summary>
        /// Column order matches the list built in Attributes: name, then description.
        /// </summary>
        internal static string[] FIELD_NAMES = new string[] {
            Properties.Resources.NameColumn,
            Properties.Resources.DescriptionColumn
            };
        internal static string EXPORT_TYPE = "JTXPrivilege";

        private IJTXPrivilege m_Privilege;
        private IJTXConfigManagerDatabase m_db;

        public PrivilegeObject(IJTXConfigManagerDatabase configManDB, IJTXPrivilege Privilege)
        {
            m_Privilege = Privilege;
            m_db = configManDB;
            m_contextMenu = new StandardToolbar();
            m_canDelete = true;
            m_copyObject = m_Privilege;
            m_type = EXPORT_TYPE;
            m_canCopy = true;
            m_icon = Properties.Resources.Privilege16;
        }

        #region IJTXConfigObject Members

        public override string Text
        {
            get { return m_Privilege.Name; }
        }

        public override void Invoke()
        {
            IJTXConfiguration config = m_db.Database.ConfigurationManager;
            // The cast runs before the null check; casting a null reference gives null, so a
            // missing privilege still reaches the check below instead of throwing.
            IJTXPrivilege2 privilege = (IJTXPrivilege2)config.GetPrivilege(m_Privilege.Name);
            if (privilege == null)
            {
                MessageBox.Show(String.Format(Properties.Resources.ItemNotFound, this.Text), Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            // canEdit is fixed at true; only the group setting is read from the configuration.
            bool canEdit = true;
            // Read through IJTXConfiguration2, so the manager must implement that interface or the
            // cast throws.
            bool canManageGroup = ((IJTXConfiguration2)config).CanManageGroupPrivilegeXREF;

            frmPrivilege childForm = new frmPrivilege(m_db.Database);
            childForm.Privilege = privilege;

            childForm.ViewEditPrivilege(canEdit, canManageGroup);

            // Only an OK result replaces the cached privilege; a cancelled dialog leaves the node
            // as it was.
            if (childForm.DialogResult == DialogResult.OK)
            {
                m_Privilege = privilege;
                m_copyObject = m_Privilege;
                m_configApp.RefreshObject(this);
            }
        }

        public override void Delete()
        {
            IJTXConfigurationEdit configurationEdit = m_db.Database.ConfigurationManager as IJTXConfigurationEdit;
            // Deletes by the privilege's name, the same key Invoke uses for lookup.
            configurationEdit.DeletePrivilege(m_Privilege.Name);
        }

        public override System.Collections.Generic.List<IJTXConfigAttribute> Attributes
        {
            get
            {
                List<IJTXConfigAttribute> atts = new List<IJTXConfigAttribute>(new IJTXConfigAttribute[]{
                    new JTXConfigAttribute(FIELD_NAMES[0], m_Privilege.Name),
                    new JTXConfigAttribute(FIELD_NAMES[1], m_Privilege.Description),
                });
                return atts;
            }
        }
        #endregion

        protected override void Dispose(bool disposing)
        {
            // Releases this node's reference to the COM privilege, which is also the object held
            // in m_copyObject.
            if (m_Privilege != null)
                Marshal.ReleaseComObject(m_Privilege);
        }
    }
}
