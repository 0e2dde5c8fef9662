/*
 * Wraps one workflow as a node with name, category and description columns. Editing is modeless:
 * Invoke opens at most one frmWorkflow per node, kept in m_currentForm, and a second Invoke only
 * focuses that form. Before the form opens, the workflow is fetched again by name and becomes both
 * the wrapped reference and m_copyObject. When the form closes, the handler redraws this node on
 * OK, redraws the owning database node if steps changed, and then clears m_currentForm. Serialize
 * exports m_copyObject as an IJTXWorkflow2.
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
    internal class WorkflowObject : BaseObject, IWorkflowObject, IJTXConfigObjectPackage
    {
        internal static string[] FIELD_NAMES = { Properties.Resources.NameColumn, Properties.Resources.CategoryColumn, Properties.Resources.DescriptionColumn };
        internal static string EXPORT_TYPE = "JTXWorkflow";
        private IJTXWorkflow m_Workflow;
        private IJTXConfigManagerDatabase m_db;
        /// <summary>
        /// Non-null while an edit form for this workflow is open; it blocks a second form.
        /// </summary>
        private frmWorkflow m_currentForm;

        public WorkflowObject(IJTXConfigManagerDatabase configManDB, IJTXWorkflow Workflow)
        {
            this.m_Workflow = Workflow;
            this.m_db = configManDB;
            this.m_contextMenu = new BasicToolbar(
                "Basic Toolbar",
                  new IJTXToolbarItem[] { new EditCommand(), new DeleteCommand(), new SendToMenu(),
                                  new ShareCommand(),  new CloneWorkflow()},
                  new bool[] { false, false, true, true, true });
            this.m_canDelete = true;
            // The direct cast throws InvalidCastException if the workflow lacks IJTXWorkflow2.
            this.m_copyObject = (IJTXWorkflow2)m_Workflow;
            this.m_type = EXPORT_TYPE;
            this.m_canCopy = true;
            this.m_icon = Properties.Resources.Workflow16;
        }

        #region IJTXConfigObject Members
        public override string Text
        {
            get
            { return m_Workflow.Name; }
        }

        public override void Invoke()
        {
            IJTXConfiguration3 config = (IJTXConfiguration3)m_db.Database.ConfigurationManager;
            // A null result means no workflow with the held name is stored any more; an error is
            // shown and nothing opens.
            IJTXWorkflow wokrflow = config.GetWorkflow(m_Workflow.Name);
            if (wokrflow == null)
            {
                MessageBox.Show(string.Format(Properties.Resources.ItemNotFound, Text), Properties.Resources.Error,
                    MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            if (this.m_currentForm == null)
            {
                frmWorkflow pEditForm = new frmWorkflow(m_db.Database);
                pEditForm.Workflow = wokrflow;
                // The close handler is attached before the form is shown, so every close clears
                // m_currentForm.
                pEditForm.FormClosed += new FormClosedEventHandler(this.pEditForm_FormClosed);

                // The swap to the fetched instance happens before editing, so it holds even when
                // the form is cancelled.
                m_Workflow = wokrflow;
                m_copyObject = (IJTXWorkflow2)m_Workflow;

                this.m_currentForm = pEditForm;

                pEditForm.EditWorkflow(true, m_configApp.ParentWindow as IWin32Window);
            }
            else
            {
                // An edit form is already open for this node, so it is brought to the front
                // instead of opening another.
                m_currentForm.Focus();
            }
        }

        private void pEditForm_FormClosed(object sender, FormClosedEventArgs e)
        {
            Form sandbox = sender as Form;
            // The sender is the closing edit form; the node is redrawn only when it closed with
            // OK.
            if (sandbox.DialogResult == DialogResult.OK)
            {
                m_configApp.RefreshObject(this);
            }
            // StepsChanged is checked whatever the dialog result is; if it is set, the node of the
            // database holding this workflow is redrawn, which covers more than this single node.
            if (m_currentForm.StepsChanged)
            {
                IJTXConfigManagerDatabase db = m_configApp.GetDatabaseForCurrentObject(this);
                m_configApp.RefreshObject(db.DatabaseObject);
            }
            // Cleared so the next Invoke opens a new form.
            this.m_currentForm = null;
        }

        public override void Delete()
        {
            IJTXConfiguration3 config = m_db.Database.ConfigurationManager as IJTXConfiguration3;
            // Deletion goes by ID, not by name.
            config.DeleteWorkflow(m_Workflow.ID);
        }

        public override List<IJTXConfigAttribute> Attributes
        {
            get
            {
                return new List<IJTXConfigAttribute>(new IJTXConfigAttribute[] {
                                new JTXConfigAttribute(FIELD_NAMES[0],m_Workflow.Name),
                                new JTXConfigAttribute(FIELD_NAMES[1],m_Workflow.Category),
                                new JTXConfigAttribute(FIELD_NAMES[2],m_Workflow.Description)});
            }
        }
        #endregion

        #region IWorkflowObject Members

        public IJTXWorkflow Workflow
        {
            get
            {
                return this.m_Workflow;
            }
        }

        #endregion

        #region IJTXConfigObjectPackage Members

        public string Serialize(bool bPackageMode)
        {
            return Globals.SerializeObject(m_type, m_copyObject, bPackageMode);
        }
        #endregion

        /// <summary>
        /// Releases the wrapped COM workflow whatever the disposing flag is.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // clean up for COM inteorp objects
            if (m_Workflow != null)
                Marshal.ReleaseComObject(m_Workflow);
        }

    }
}
