using System;
using System.ComponentModel;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// A workflow: its name, category and description, in a window that stays open beside the manager. OK stores it
    /// (creating it when Workflow is not set) and closes with DialogResult OK; Workflow stays null when an added one is
    /// cancelled. Steps are not edited here, so StepsChanged stays false. A name that is empty or that another workflow
    /// has is refused.
    /// </summary>
    internal class frmWorkflow : Form
    {
        private IJTXDatabase m_db;
        private Label lblName, lblCategory, lblDescription;
        private TextBox txtName, txtCategory, txtDescription;
        private Button cmdOK, cmdCancel;

        public frmWorkflow(IJTXDatabase database)
        {
            InitializeComponent();
            m_db = database;
        }

        public IJTXWorkflow Workflow { get; set; }

        /// <summary>The tree object the window was opened from.</summary>
        public IJTXConfigObject ConfigObject { get; set; }

        public bool StepsChanged { get; private set; }

        public void AddWorkflowModeless(IWin32Window owner)
        {
            Show(owner);
        }

        public void EditWorkflow(bool modeless, IWin32Window owner)
        {
            txtName.Text = Workflow.Name;
            txtCategory.Text = Workflow.Category;
            txtDescription.Text = Workflow.Description;
            if (modeless)
                Show(owner);
            else
                ShowDialog(owner);
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            IJTXConfiguration3 config = (IJTXConfiguration3)m_db.ConfigurationManager;
            string name = txtName.Text.Trim();
            if (name.Length == 0)
            {
                MessageBox.Show(Resources.SpecifyName);
                return;
            }
            IJTXWorkflow other = config.GetWorkflow(name);
            if (other != null && (Workflow == null || other.ID != Workflow.ID))
            {
                MessageBox.Show(Resources.ErrorOtherName, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            try
            {
                IJTXWorkflowConfig workflow = (IJTXWorkflowConfig)(Workflow ?? config.CreateWorkflow());
                workflow.Name = name;
                workflow.Category = txtCategory.Text.Trim();
                workflow.Description = txtDescription.Text;
                workflow.Store();
                Workflow = (IJTXWorkflow)workflow;
                DialogResult = DialogResult.OK;
                if (!Modal)
                    Close();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmWorkflow));
            lblName = new Label { Name = "lblName" };
            txtName = new TextBox { Name = "txtName" };
            lblCategory = new Label { Name = "lblCategory" };
            txtCategory = new TextBox { Name = "txtCategory" };
            lblDescription = new Label { Name = "lblDescription" };
            txtDescription = new TextBox { Name = "txtDescription", Multiline = true };
            cmdOK = new Button { Name = "cmdOK" };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblName, txtName, lblCategory, txtCategory, lblDescription, txtDescription, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            cmdOK.Click += cmdOK_Click;
            cmdCancel.Click += delegate { if (!Modal) Close(); };
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            MinimizeBox = false;
            Name = "frmWorkflow";
            ResumeLayout(false);
        }
    }
}
