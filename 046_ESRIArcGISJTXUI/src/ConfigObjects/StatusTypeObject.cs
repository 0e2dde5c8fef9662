/*
 * Represents one status type as a node of the configuration tree. Invoke looks the status up again
 * by name and edits it in frmStatus; on OK, that copy replaces the held one for display and for
 * copying. Delete removes the status by ID through the configuration's editing interface.
 */
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    #region Namespaces...

    using System.Collections.Generic;
    using ESRI.ArcGIS.JTXUI.Forms;
    using ESRI.ArcGIS.JTX;
    using ESRI.ArcGIS.JTXUI.Commands;

    #endregion

    internal class StatusTypeObject : BaseObject
    {
        /// <summary>
        /// Name and Description column headings, shared with StatusTypesFolder for its child
        /// columns.
        /// </summary>
        internal static string [] FIELD_NAMES = new string[] {Properties.Resources.NameColumn, Properties.Resources.DescriptionColumn};
        /// <summary>
        /// Type tag for copying and exporting, also used as StatusTypesFolder's child object type.
        /// </summary>
        internal static string EXPORT_TYPE = "JTXStatus";

        #region Private members...
        
        private IJTXStatus m_StatusType = null;
        private IJTXConfigManagerDatabase m_db = null;
        #endregion

        #region Constructors...

        public StatusTypeObject(IJTXConfigManagerDatabase configManDB, IJTXStatus StatusType)
        {
            m_StatusType = StatusType;
            m_db = configManDB;
            m_contextMenu = new StandardToolbar();
            m_canDelete = true;
            m_copyObject = m_StatusType;
            m_type = EXPORT_TYPE; 
            m_canCopy = true;
            m_icon = ESRI.ArcGIS.JTXUI.Properties.Resources.StatusTypes16;           
        }
        #endregion

        public override string Text
        {
            get
            {
                return m_StatusType.Name;
            }
        }
        
        public override void Invoke()
        {
            IJTXConfiguration configMgr = this.m_db.Database.ConfigurationManager;
            // The lookup is by name, not ID. If the status was renamed or removed in the database
            // after the tree was loaded, nothing is found and the error message names this node's
            // text.
            IJTXStatus job = configMgr.GetStatus(m_StatusType.Name);
            if (job == null)
            {
                System.Windows.Forms.MessageBox.Show(string.Format(Properties.Resources.ItemNotFound, Text),
                    Properties.Resources.Error,
                    System.Windows.Forms.MessageBoxButtons.OK,
                    System.Windows.Forms.MessageBoxIcon.Error);
                return;
            }
            frmStatus dlg = new frmStatus(m_db.Database);
            dlg.Status = job;
            dlg.EditStatus();
            // The result is read from DialogResult after EditStatus returns.
            if (dlg.DialogResult == System.Windows.Forms.DialogResult.OK)
            {
                // On OK the re-read status replaces the held one, copy object included, and the
                // node is refreshed.
                m_StatusType = job;
                m_copyObject = m_StatusType;
                m_configApp.RefreshObject(this);
            }
        }
        
        public override void Delete()
        {
            IJTXConfigurationEdit configMgr = this.m_db.Database.ConfigurationManager as IJTXConfigurationEdit;
            // Deletes by ID through IJTXConfigurationEdit.
            configMgr.DeleteStatus(m_StatusType.ID);
        }

        public override List<IJTXConfigAttribute> Attributes
        {
            get
            {
                return new List<IJTXConfigAttribute>(
                    new IJTXConfigAttribute[] { 
                    new JTXConfigAttribute(FIELD_NAMES [0], m_StatusType.Name),
                    new JTXConfigAttribute(FIELD_NAMES [1], m_StatusType.Description) });
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (m_StatusType != null)
            {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_StatusType);
            }
        }
    }
}
