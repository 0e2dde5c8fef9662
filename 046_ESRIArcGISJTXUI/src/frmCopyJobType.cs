/*
 * Copies a job type in a modal dialog. CopyJobType fills the name box and remembers the source. OK
 * then checks the name, has the configuration manager copy the source, renames the copy and stores
 * it. The copy is held in a field until ShowDialog returns, so the caller receives it only when
 * the dialog ends with OK.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Copies a job type under the name given ("Copy of" its name at first); the copy is returned, null when cancelled.
    /// A name that is empty or that another job type has is refused.
    /// </summary>
    internal class frmCopyJobType : Form
    {
        private IJTXDatabase m_db;
        /// <summary>
        /// m_source is set by CopyJobType before the dialog is shown; m_copy stays null until OK
        /// reaches the copy step.
        /// </summary>
        private IJTXJobType m_source, m_copy;
        private Label lblName;
        private TextBox txtName;
        private Button cmdOK, cmdCancel;

        public frmCopyJobType(IJTXDatabase database)
        {
            InitializeComponent();
            m_db = database;
        }

        public IJTXJobType CopyJobType(IJTXJobType jobType)
        {
            // Resources.CopyOf is used as a format string, with the source job type's name as
            // argument {0}.
            txtName.Text = string.Format(Resources.CopyOf, jobType.Name);
            m_source = jobType;
            return ShowDialog() == DialogResult.OK ? m_copy : null;
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            string name = txtName.Text.Trim();
            if (name.Length == 0)
            {
                MessageBox.Show(Resources.SpecifyName);
                return;
            }
            // Any job type that GetJobType finds under this name blocks the copy, so the copy
            // needs a name of its own.
            if (m_db.ConfigurationManager.GetJobType(name) != null)
            {
                MessageBox.Show(Resources.ErrorOtherName, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            try
            {
                // If renaming or storing throws, the dialog stays open and the next OK makes a
                // fresh copy. Cancelling still returns null.
                m_copy = ((IJTXConfiguration3)m_db.ConfigurationManager).CopyJobType(m_source);
                ((IJTXJobTypeConfig)m_copy).Name = name;
                ((IJTXJobTypeConfig)m_copy).Store();
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmCopyJobType));
            lblName = new Label { Name = "lblName" };
            txtName = new TextBox { Name = "txtName" };
            cmdOK = new Button { Name = "cmdOK" };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblName, txtName, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            cmdOK.Click += cmdOK_Click;
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmCopyJobType";
            ResumeLayout(false);
        }
    }
}
