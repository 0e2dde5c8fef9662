/*
 * Wraps one notification type from the JTX configuration as a node in the configuration tree,
 * supplying its label, two grid columns, an edit dialog and a delete action. A single-item edit
 * first looks the type up again by name through the database's notification configuration, so a
 * type that no longer exists is reported instead of opened. After a confirmed single edit, the
 * fresh COM object replaces the cached one and this node refreshes. A confirmed multi-edit
 * refreshes the parent folder instead. Dispose releases the held COM reference.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.ArcMapUI;

using ESRI.ArcGIS.JTXUI.Commands;
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class JobNotificationTypeObject : BaseObject
    {
        /// <summary>
        /// Column headings for the attribute grid. Attributes fills its values in the same order,
        /// name and then subject, and JobNotificationTypesFolder reuses this array as its child
        /// field names.
        /// </summary>
        internal static string[] FIELD_NAMES = new string[] {
            Properties.Resources.NameColumn,
            Properties.Resources.SubjectColumn
            };
        /// <summary>
        /// Type tag stored in m_type for copy and export; the folder also records it as its child
        /// object type.
        /// </summary>
        internal static string EXPORT_TYPE = "JTXNotificationType";

        private IJTXNotificationType m_NotificationType;
        private IJTXConfigManagerDatabase m_db;

        public JobNotificationTypeObject(IJTXConfigManagerDatabase configManDB, IJTXNotificationType NotificationType)
        {
            m_NotificationType = NotificationType;
            m_db = configManDB;
            m_contextMenu = new StandardToolbar();
            m_canDelete = true;

            // The copy payload is the same COM object as m_NotificationType, so Invoke has to
            // reassign both together.
            m_copyObject = m_NotificationType;
            m_type = EXPORT_TYPE;
            m_canCopy = true;
            m_icon = Properties.Resources.JobNotification16;
        }

        #region IJTXConfigObject Members

        public override string Text
        {
            get { return m_NotificationType.Type; }
        }

        public override void Invoke()
        {
            // The configuration manager is reached with an as cast, and the type is fetched again
            // by its cached name, so the edit works on the stored object rather than on the one
            // captured when the tree was loaded.
            IJTXNotificationConfiguration configurationEdit = m_db.Database.ConfigurationManager as IJTXNotificationConfiguration;
            IJTXNotificationType notificationType = configurationEdit.GetNotificationType(m_NotificationType.Type);
            // A null result means no type with this name exists now; the user sees an error box
            // and nothing is edited.
            if (notificationType == null)
            {
                MessageBox.Show(String.Format(Properties.Resources.ItemNotFound, this.Text), Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            frmNotificationType childForm = new frmNotificationType(m_db.Database);
            childForm.NotificationType = notificationType;

            childForm.EditNotificationType();

            // Only an OK result changes the cached object; a cancelled dialog leaves this node as
            // it was.
            if (childForm.DialogResult == DialogResult.OK)
            {
                // Swapping both the wrapped object and the copy payload makes Text, Attributes and
                // copy/export use the edited instance before the node redraws.
                m_NotificationType = notificationType;
                m_copyObject = m_NotificationType;
                m_configApp.RefreshObject(this);
            }

        }

        /// <summary>
        /// Every selected node's ConfigObject is cast to IJTXNotificationType, and an item that is
        /// not one throws InvalidCastException. All of them go to one shared form, and on OK the
        /// parent folder is refreshed so every edited row reloads.
        /// </summary>
        public override void Invoke(List<IJTXConfigObject> selObjs)
        {
            List<IJTXNotificationType> notifTypes = new List<IJTXNotificationType>();
            foreach (IJTXConfigObject obj in selObjs)
            {
                notifTypes.Add((IJTXNotificationType)obj.ConfigObject);
            }

            frmNotificationType childForm = new frmNotificationType(m_db.Database);
            childForm.EditNotificationTypes(notifTypes);

            if (childForm.DialogResult == DialogResult.OK)
            {
                m_configApp.RefreshObject(m_parent);
            }
        }

        public override void Delete()
        {
            IJTXNotificationConfiguration configurationEdit = m_db.Database.ConfigurationManager as IJTXNotificationConfiguration;
            // Deletes by type name rather than by an ID.
            configurationEdit.DeleteNotificationType(m_NotificationType.Type);
        }

        /// <summary>
        /// Advertises multi-edit support, which pairs with the Invoke(List) overload above.
        /// </summary>
        public override bool CanMultiEdit
        {
            get
            {
                return true;
            }
        }

        public override System.Collections.Generic.List<IJTXConfigAttribute> Attributes
        {
            get
            {
                // Built anew on every read from the live COM object, so the grid always shows
                // current values: index 0 is the type name and index 1 is the subject template.
                List<IJTXConfigAttribute> atts = new List<IJTXConfigAttribute>(new IJTXConfigAttribute[]{
                    new JTXConfigAttribute(FIELD_NAMES[0], m_NotificationType.Type),
                    new JTXConfigAttribute(FIELD_NAMES[1], m_NotificationType.SubjectTemplate)
                });
                return atts;
            }
        }

        protected override void Dispose(bool disposing)
        {
            // Releases this node's reference to the COM notification type, which is also the
            // object held in m_copyObject.
            if (m_NotificationType != null)
                Marshal.ReleaseComObject(m_NotificationType);
        }
        #endregion

    }
}
