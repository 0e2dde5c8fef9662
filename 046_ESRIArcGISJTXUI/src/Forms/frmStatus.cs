/*
 * Shows a modal dialog that creates or edits a status with a name and description. The caller sets
 * Status (null to create) and calls AddStatus or EditStatus. OK checks the name, rejects a name
 * held by another status, creates the status only if needed, then writes it and stores it.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// A status type: its name and description. AddStatus creates one and returns it (null when cancelled); EditStatus
    /// changes Status and leaves the answer in DialogResult. A name that is empty or that another status has is refused.
    /// </summary>
    internal class frmStatus : Form
    {
        private IJTXDatabase m_db;
        private Label lblName, lblDescription;
        private TextBox txtName, txtDescription;
        private Button cmdOK, cmdCancel;

        public frmStatus(IJTXDatabase database)
        {
            InitializeComponent();
            m_db = database;
        }

        /// <summary>
        /// Null before AddStatus means a new status is created on OK. After an OK result it holds
        /// the stored status.
        /// </summary>
        public IJTXStatus Status { get; set; }

        public IJTXStatus AddStatus()
        {
            return ShowDialog() == DialogResult.OK ? Status : null;
        }

        /// <summary>
        /// Needs Status to be set already, because its name and description are read first. The
        /// caller reads DialogResult afterwards.
        /// </summary>
        public void EditStatus()
        {
            txtName.Text = Status.Name;
            txtDescription.Text = Status.Description;
            ShowDialog();
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            string name = txtName.Text.Trim();
            if (name.Length == 0)
            {
                MessageBox.Show(Resources.SpecifyName);
                return;
            }
            // The lookup uses the trimmed name, so " Open " and "Open" collide.
            IJTXStatus other = m_db.ConfigurationManager.GetStatus(name);
            // A match is refused unless it is the status being edited. For example, editing status
            // ID 5 named "Open" and keeping "Open" finds ID 5 and passes, but a new status named
            // "Open" is refused.
            if (other != null && (Status == null || other.ID != Status.ID))
            {
                MessageBox.Show(Resources.ErrorOtherName, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            try
            {
                // Creating only after validation means a refused name leaves nothing new in the
                // configuration.
                if (Status == null)
                    Status = ((IJTXConfigurationEdit)m_db.ConfigurationManager).CreateStatus();
                IJTXStatusConfig config = (IJTXStatusConfig)Status;
                config.Name = name;
                // The name is stored trimmed; the description is stored as typed.
                config.Description = txtDescription.Text;
                config.Store();
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                // The dialog stays open on failure because DialogResult is not set.
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmStatus));
            lblName = new Label { Name = "lblName" };
            txtName = new TextBox { Name = "txtName" };
            lblDescription = new Label { Name = "lblDescription" };
            txtDescription = new TextBox { Name = "txtDescription", Multiline = true };
            cmdOK = new Button { Name = "cmdOK" };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblName, txtName, lblDescription, txtDescription, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            cmdOK.Click += cmdOK_Click;
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmStatus";
            ResumeLayout(false);
        }
    }
}
