/*
 * Wraps one Task Assistant workflow record, identified only by its alias, as a node with a single
 * column and the standard toolbar. Invoke fetches the record again by alias and opens
 * frmAddTAWorkflow in edit mode, with the file path preset to the placeholder "Workflow". After
 * OK, the stored record is replaced only when a new file was chosen or the alias changed. The
 * local alias is then updated and the node redrawn. Delete removes the record by its alias.
 */
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;
using ESRI.ArcGIS.JTXUI.Forms;


namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// Class the handles the display and behavior of database configuration object
    /// of type Workflow
    /// </summary>
    internal class TAMObject : BaseObject
    {
        /// <summary>
        /// One column, filled from the alias in Attributes.
        /// </summary>
        internal static string[] FIELD_NAMES = { Properties.Resources.AliasColumn };
        internal static string EXPORT_TYPE = "JTXTaskAssistantWorkflowRecord";
        private IJTXTaskAssistantWorkflowRecord m_TAM;
        private IJTXConfigManagerDatabase m_db;

        public TAMObject(IJTXConfigManagerDatabase configManDB, IJTXTaskAssistantWorkflowRecord TAM)
        {
            this.m_TAM = TAM;
            this.m_copyObject = this.m_TAM;
            this.m_db = configManDB;
            this.m_contextMenu = new StandardToolbar();
            this.m_canDelete = true;
            this.m_canCopy = true;
            this.m_type = EXPORT_TYPE;
            this.m_icon = Properties.Resources.TaskAssistantWorkflow16;
        }

        #region IJTXConfigObject Members
        public override string Text
        {
            get
            { return m_TAM.Alias; }
        }

        public override void Invoke()
        {
            IJTXConfiguration2 config = m_db.Database.ConfigurationManager as IJTXConfiguration2;
            IJTXTaskAssistantWorkflowRecord tam = config.GetTaskAssistantWorkflowRecord(m_TAM.Alias);
            if (tam == null)
            {
                MessageBox.Show(string.Format(Properties.Resources.ItemNotFound, Text), Properties.Resources.Error,
                    MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            string name = tam.Alias;
            // The old alias is kept because the replace call needs both the old and the new alias.
            string sOldName = name;
            frmAddTAWorkflow pEditForm = new frmAddTAWorkflow(m_db.Database);
            // fill in the name of the form so the user knows which object they are editting
            pEditForm.Text = Properties.Resources.EditTAWorkflow;
            pEditForm.Alias = name;
            // "Workflow" acts as a placeholder: if the form hands it back unchanged, no new file
            // was chosen.
            pEditForm.WorkflowFilePath = "Workflow";
            pEditForm.EditMode = true;								// is the form in edit mode?
            if (pEditForm.ShowDialog() == DialogResult.OK)
            {
                name = pEditForm.Alias;
                IJTXConfiguration3 configEdit = m_db.Database.ConfigurationManager as IJTXConfiguration3;
                // Example: renaming "A" to "B" without picking a file calls
                // ReplaceTaskAssistantWorkflowRecord("A", "B", "", ""); when the path is still the
                // placeholder, both file and style path are passed as empty strings. With no
                // rename and no new file, nothing is written.
                if (pEditForm.WorkflowFilePath != "Workflow" ||  sOldName != name)
                {
                    configEdit.ReplaceTaskAssistantWorkflowRecord(sOldName, name, pEditForm.WorkflowFilePath == "Workflow" ? "" : pEditForm.WorkflowFilePath, pEditForm.WorkflowFilePath == "Workflow" ? "" : pEditForm.StyleFilePath);

                }

                // Updating the alias keeps Text, Attributes and Delete pointing at the new name.
                this.m_TAM.Alias = name;
                m_configApp.RefreshObject(this);

            }
        }

        public override void Delete()
        {
            IJTXConfiguration2 config = (IJTXConfiguration2)m_db.Database.ConfigurationManager;
            // The direct cast throws InvalidCastException if the configuration manager lacks
            // IJTXConfiguration2.
            config.RemoveTaskAssistantWorkflowRecord(m_TAM.Alias);
        }

        public override List<IJTXConfigAttribute> Attributes
        {
            get
            {
                return new List<IJTXConfigAttribute>(new IJTXConfigAttribute[] {
                                new JTXConfigAttribute(FIELD_NAMES[0], m_TAM.Alias) });
            }
        }
        #endregion

        /// <summary>
        /// Releases the wrapped COM record whatever the disposing flag is.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // clean up for COM inteorp objects
            if (m_TAM != null)
                Marshal.ReleaseComObject(m_TAM);
        }

    }
}
