/*
 * Wraps one job priority as a tree node that can be edited, copied and deleted. Editing looks the
 * priority up again by name, opens frmPriority on that fresh object, and only on OK swaps it into
 * the cache and copy payload and refreshes this node. The grid shows its name and description, and
 * Dispose releases the held COM reference.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class PriorityObject : BaseObject
    {
        /// <summary>
        /// Column order matches the list built in Attributes: name, then description.
        /// </summary>
        internal static string[] FIELD_NAMES = new string[] {
            Properties.Resources.NameColumn,
            Properties.Resources.DescriptionColumn
            };
        internal static string EXPORT_TYPE = "JTXPriority";

        private IJTXPriority m_Priority;
        private IJTXConfigManagerDatabase m_db;

        public PriorityObject(IJTXConfigManagerDatabase configManDB, IJTXPriority Priority)
        {
            m_Priority = Priority;
            m_db = configManDB;
            m_contextMenu = new StandardToolbar();
            m_canDelete = true;
            m_copyObject = m_Priority;
            m_type = EXPORT_TYPE;
            m_canCopy = true;
            m_icon = Properties.Resources.Priorities16;
        }

        #region IJTXConfigObject Members

        public override string Text
        {
            get { return m_Priority.Name; }
        }

        public override void Invoke()
        {
            IJTXConfiguration configurationEdit = m_db.Database.ConfigurationManager;
            // The lookup is by the cached name, so the form edits the object currently stored
            // rather than the one captured at load time.
            IJTXPriority priority = configurationEdit.GetPriority(m_Priority.Name);
            // A null result means no priority with that name exists now; the user sees an error
            // box and nothing is edited.
            if (priority == null)
            {
                MessageBox.Show(String.Format(Properties.Resources.ItemNotFound, this.Text), Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            frmPriority childForm = new frmPriority(m_db.Database);
            childForm.Priority = priority;

            childForm.EditPriority();

            // Only an OK result replaces the cached priority; a cancelled edit leaves the node
            // unchanged.
            if (childForm.DialogResult == DialogResult.OK)
            {
                m_Priority = priority;
                m_copyObject = m_Priority;
                m_configApp.RefreshObject(this);
            }

        }

        public override void Delete()
        {
            IJTXConfigurationEdit configurationEdit = m_db.Database.ConfigurationManager as IJTXConfigurationEdit;
            // Deletes by the priority's Value, while Invoke looks it up by Name.
            configurationEdit.DeletePriority(m_Priority.Value);
        }

        public override System.Collections.Generic.List<IJTXConfigAttribute> Attributes
        {
            get
            {
                // Built anew on each read from the live COM object, so the grid reflects the
                // latest edit.
                List<IJTXConfigAttribute> atts = new List<IJTXConfigAttribute>(new IJTXConfigAttribute[]{
                    new JTXConfigAttribute(FIELD_NAMES[0], m_Priority.Name),
                    new JTXConfigAttribute(FIELD_NAMES[1], m_Priority.Description),
                });
                return atts;
            }
        }

        protected override void Dispose(bool disposing)
        {
            // Releases this node's reference to the COM priority, which is also the object held in
            // m_copyObject.
            if (m_Priority != null)
                Marshal.ReleaseComObject(m_Priority);
        }
        #endregion

    }
}
