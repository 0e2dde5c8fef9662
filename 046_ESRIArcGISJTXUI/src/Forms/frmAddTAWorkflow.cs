/*
 * Shows a modal dialog that edits the caller-set properties Alias, WorkflowFilePath, StyleFilePath
 * and EditMode. OnLoad copies them into the boxes, the browse buttons fill a box from an XML file
 * picker, and OK validates the input, writes the trimmed values back and closes. The caller reads
 * the properties after an OK result.
 */
using System;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// A task-assistant workflow: its alias, its workflow file and its style file (optional). In edit mode the workflow
    /// file may be left empty, which keeps WorkflowFilePath as the caller set it. An empty alias or a file that does not
    /// exist is refused.
    /// </summary>
    internal class frmAddTAWorkflow : Form
    {
        private Label lblAlias, lblWorkflowFile, lblStyleFile;
        private TextBox txtAlias, txtWorkflowFile, txtStyleFile;
        private Button cmdBrowseWorkflow, cmdBrowseStyle, cmdOK, cmdCancel;

        /// <summary>
        /// The database argument is not kept; the form works only from its properties.
        /// </summary>
        public frmAddTAWorkflow(IJTXDatabase database)
        {
            InitializeComponent();
        }

        public string Alias { get; set; }
        public string WorkflowFilePath { get; set; }
        public string StyleFilePath { get; set; }
        public bool EditMode { get; set; }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            txtAlias.Text = Alias;
            // In edit mode both file boxes start empty. A workflow box left empty then keeps the
            // caller's WorkflowFilePath.
            if (!EditMode)
            {
                txtWorkflowFile.Text = WorkflowFilePath;
                txtStyleFile.Text = StyleFilePath;
            }
        }

        private void Browse(TextBox box)
        {
            using (OpenFileDialog dialog = new OpenFileDialog { Filter = Resources.XMLFileFilter })
            {
                if (dialog.ShowDialog(this) == DialogResult.OK)
                    box.Text = dialog.FileName;
            }
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            string workflowFile = txtWorkflowFile.Text.Trim(), styleFile = txtStyleFile.Text.Trim();
            if (txtAlias.Text.Trim().Length == 0)
            {
                MessageBox.Show(Resources.SpecifyName);
                return;
            }
            // The workflow file is checked when adding, or when editing with a path entered. The
            // style file is checked only when one is given. For example, in add mode an empty
            // workflow box fails because File.Exists("") is false, while in edit mode two empty
            // boxes pass.
            if ((!EditMode || workflowFile.Length > 0) && !File.Exists(workflowFile) || styleFile.Length > 0 && !File.Exists(styleFile))
            {
                MessageBox.Show(Resources.InvalidFilePath, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            Alias = txtAlias.Text.Trim();
            if (workflowFile.Length > 0)
                WorkflowFilePath = workflowFile;
            // Unlike the workflow path, an empty style box clears StyleFilePath, including in edit
            // mode.
            StyleFilePath = styleFile;
            DialogResult = DialogResult.OK;
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmAddTAWorkflow));
            lblAlias = new Label { Name = "lblAlias" };
            txtAlias = new TextBox { Name = "txtAlias" };
            lblWorkflowFile = new Label { Name = "lblWorkflowFile" };
            txtWorkflowFile = new TextBox { Name = "txtWorkflowFile" };
            cmdBrowseWorkflow = new Button { Name = "cmdBrowseWorkflow" };
            lblStyleFile = new Label { Name = "lblStyleFile" };
            txtStyleFile = new TextBox { Name = "txtStyleFile" };
            cmdBrowseStyle = new Button { Name = "cmdBrowseStyle" };
            cmdOK = new Button { Name = "cmdOK" };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblAlias, txtAlias, lblWorkflowFile, txtWorkflowFile, cmdBrowseWorkflow, lblStyleFile, txtStyleFile, cmdBrowseStyle, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            cmdBrowseWorkflow.Click += delegate { Browse(txtWorkflowFile); };
            cmdBrowseStyle.Click += delegate { Browse(txtStyleFile); };
            cmdOK.Click += cmdOK_Click;
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmAddTAWorkflow";
            ResumeLayout(false);
        }
    }
}
