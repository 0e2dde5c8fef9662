/*
 * Creates or edits a job filter through the job filter manager. The constructor fills the text
 * boxes from an existing filter. The OK handler trims the name and creates a filter only when none
 * was given. It then sets the name and description, stores them and sets DialogResult to OK.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// A job filter: its name and description. Without a filter OK creates one in the manager; with one it changes it.
    /// An empty name is refused.
    /// </summary>
    internal class frmJobFilter : Form
    {
        private IJTXJobFilterManager m_manager;
        private IJTXJobFilter m_jobFilter;
        private Label lblName, lblDescription;
        private TextBox txtName, txtDescription;
        private Button cmdOK, cmdCancel;

        public frmJobFilter(IJTXConfiguration configuration, IJTXJobFilterManager manager) : this(configuration, manager, null) { }

        public frmJobFilter(IJTXConfiguration configuration, IJTXJobFilterManager manager, IJTXJobFilter jobFilter)
        {
            InitializeComponent();
            m_manager = manager;
            // Null means adding; the OK handler tests this field to choose between creating and
            // changing.
            m_jobFilter = jobFilter;
            if (jobFilter != null)
            {
                txtName.Text = jobFilter.Name;
                txtDescription.Text = jobFilter.Description;
            }
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            // A name of only spaces counts as empty, since it is trimmed first.
            if (txtName.Text.Trim().Length == 0)
            {
                MessageBox.Show(Resources.SpecifyName);
                return;
            }
            try
            {
                if (m_jobFilter == null)
                    m_jobFilter = m_manager.CreateJobFilter();
                IJTXJobFilterConfig config = (IJTXJobFilterConfig)m_jobFilter;
                config.Name = txtName.Text.Trim();
                config.Description = txtDescription.Text;
                // Nothing is written until Store; on an exception the message is shown and the
                // dialog stays open with DialogResult unset.
                config.Store();
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmJobFilter));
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
            Name = "frmJobFilter";
            ResumeLayout(false);
        }
    }
}
