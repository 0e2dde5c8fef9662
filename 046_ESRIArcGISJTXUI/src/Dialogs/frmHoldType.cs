/*
 * Provides a small dialog for the name of a hold type, used both to create a hold type and to
 * rename one. The OK handler, not the caller, writes to the database. It creates the hold type
 * when none was given, sets the trimmed name, stores it and closes with OK. A blank name, or a
 * store that fails, keeps the dialog open with a message.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Dialogs
{
    /// <summary>
    /// A hold type: its name. AddHoldType creates one and returns it (null when cancelled); EditHoldType renames one and
    /// returns the answer. An empty name is refused.
    /// </summary>
    internal class frmHoldType : Form
    {
        private IJTXDatabase m_db;
        private IJTXHoldType m_holdType;
        private Label lblName;
        private TextBox txtName;
        private Button cmdOK, cmdCancel;

        public frmHoldType(IJTXDatabase database)
        {
            InitializeComponent();
            m_db = database;
        }

        public IJTXHoldType AddHoldType()
        {
            return ShowDialog() == DialogResult.OK ? m_holdType : null;
        }

        public DialogResult EditHoldType(IJTXHoldType holdType)
        {
            m_holdType = holdType;
            txtName.Text = holdType.Name;
            return ShowDialog();
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            if (txtName.Text.Trim().Length == 0)
            {
                MessageBox.Show(Resources.SpecifyName);
                return;
            }
            try
            {
                // m_holdType is null only on the add path, because EditHoldType sets it before
                // showing the dialog. If Store fails after a creation, m_holdType keeps the new
                // object, so a second OK reuses it instead of creating another.
                if (m_holdType == null)
                    m_holdType = ((IJTXConfigurationEdit)m_db.ConfigurationManager).CreateHoldType();
                IJTXHoldTypeConfig config = (IJTXHoldTypeConfig)m_holdType;
                config.Name = txtName.Text.Trim();
                config.Store();
                // Setting DialogResult closes the modal dialog. After an exception it stays unset,
                // so the user can correct the name and try again.
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmHoldType));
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
            Name = "frmHoldType";
            ResumeLayout(false);
        }
    }
}
