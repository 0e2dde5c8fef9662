using System;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;
using System.Xml;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// A workflow: its name, category and description beside its diagram in the workflow panel, with the toolbar of
    /// workflow commands that the client's Jobs view gives it, in a window that stays open beside the manager (a new
    /// workflow starts empty). OK saves the panel's edits (StepsChanged tells that it had some), then stores the
    /// workflow (creating it when Workflow is not set) and closes with DialogResult OK; Workflow stays null when an
    /// added one is cancelled. A name that is empty or that another workflow has is refused, as is a workflow that
    /// the panel does not find valid.
    /// </summary>
    internal class frmWorkflow : Form
    {
        private IJTXDatabase m_db;
        private Label lblName, lblCategory, lblDescription;
        private TextBox txtName, txtCategory, txtDescription;
        private Button cmdOK, cmdCancel;
        private subpanelWorkflow workflowPanel;

        public frmWorkflow(IJTXDatabase database)
        {
            InitializeComponent();
            m_db = database;
            workflowPanel.Database = database;
            workflowPanel.ConfigurationXML = WorkflowToolbar();
            workflowPanel.Attach(null);
        }

        /// <summary>The configuration of the Jobs view's workflow panel (its toolbar) in the client's UI configuration file.</summary>
        private static string WorkflowToolbar()
        {
            string file = ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetJTXConfigFilePath();
            if (!File.Exists(file))
                return "";
            XmlDocument config = new XmlDocument();
            config.Load(file);
            return config.SelectSingleNode("//JOB_PANEL[@view_class_name='" + typeof(subpanelWorkflow).FullName + "']/CONFIGURATION")?.OuterXml ?? "";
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
            workflowPanel.CurrentWorkflow = (IJTXWorkflowConfiguration)Workflow;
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
            if (workflowPanel.IsDirty)
            {
                workflowPanel.Save();
                if (workflowPanel.IsDirty)
                    return;
                StepsChanged = true;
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
            workflowPanel = new subpanelWorkflow { Name = "workflowPanel" };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblName, txtName, lblCategory, txtCategory, lblDescription, txtDescription, workflowPanel, cmdOK, cmdCancel });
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
