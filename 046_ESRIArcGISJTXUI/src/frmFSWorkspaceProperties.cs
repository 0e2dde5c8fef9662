/*
 * Shows a modal dialog for editing a data workspace configuration's name and URL. AddWorkspace
 * creates a new configuration on the given connection, while ViewWorkspace fills the fields from
 * an existing one. Both block in ShowDialog and return true unless Cancel was clicked. OK writes
 * the name and a new connection property set, then stores the configuration; if that fails, an
 * error is shown and the dialog stays open.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

using Infragistics.Win.UltraWinToolbars;

namespace ESRI.ArcGIS.JTXUI
{
    public class frmFSWorkspaceProperties : Form
    {
        private IJTXWorkspaceConfiguration m_pCurrentConfig;
        /// <summary>
        /// Set only by the Cancel handler, so closing through OK leaves it false and reports
        /// success.
        /// </summary>
        private bool m_bCancelled;
        private IContainer components;
        private Label label1;
        private Label label2;
        private TextBox txtName;
        private TextBox txtURL;
        private Button cmdOK;
        private Button cmdCancel;
        private Label label3;
        private bool m_bIsNew = true;

        public frmFSWorkspaceProperties()
        {
            InitializeComponent();
        }

        internal bool AddWorkspace(IJTXDatabaseConnection pDBConn)
        {
            m_pCurrentConfig = pDBConn.AddDataWorkspace();
            ShowDialog();
            return !m_bCancelled;
        }

        internal bool ViewWorkspace(ref IJTXWorkspaceConfiguration dataWorkspace)
        {
            m_pCurrentConfig = dataWorkspace;
            txtName.Text = m_pCurrentConfig.Name;
            // The cast sits outside the try, so an object lacking the second interface throws here
            // before the dialog appears.
            var pCurrentConfig2 = (IJTXWorkspaceConfiguration2) m_pCurrentConfig;
            try
            {
                // A null property set or missing URL leaves the box empty, and any lookup
                // exception is swallowed so the dialog still opens.
                txtURL.Text = pCurrentConfig2.BasicConnectionProperties?.GetProperty("URL")?.ToString();
            }
            catch
            {
            }
            ShowDialog();
            return !m_bCancelled;
        }

        private void cmdCancel_Click(object sender, EventArgs e)
        {
            m_bCancelled = true;
            Close();
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            try
            {
                IJTXWorkspaceConfiguration2 pCurrentConfig2 = (IJTXWorkspaceConfiguration2)m_pCurrentConfig;
                m_pCurrentConfig.Name = txtName.Text;
                // A fresh property set replaces the old one, so only URL and the fixed version
                // survive.
                var bCP = new ESRI.ArcGIS.esriSystem.PropertySetClass();
                bCP.SetProperty("URL", txtURL.Text);
                bCP.SetProperty("VERSION", "sde.DEFAULT");
                pCurrentConfig2.ConnectionProperties = bCP;
                // If Store throws, Close is skipped and the user can correct the input.
                m_pCurrentConfig.Store();

                Close();
            }
            catch (Exception exception)
            {
                // One specific COM error code gets the permissions message; every other error
                // shows its own text.
                if (exception is System.Runtime.InteropServices.COMException && ((System.Runtime.InteropServices.COMException)exception).ErrorCode == -2147216100)
                    MessageBox.Show(Resources.InsufficientPermissionsJTX_DB, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                else
                    MessageBox.Show(exception.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void txtName_TextChanged(object sender, EventArgs e)
        {
            UpdateEnabled();
        }

        private void txtURL_TextChanged(object sender, EventArgs e)
        {
            UpdateEnabled();
        }

        private void UpdateEnabled()
        {
            cmdOK.Enabled = txtName.Text.Length > 0 && txtURL.Text.Length > 0 && Uri.IsWellFormedUriString(txtURL.Text, UriKind.Absolute);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Enter triggers OK and Escape triggers Cancel through AcceptButton and CancelButton.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmFSWorkspaceProperties));
            label1 = new Label();
            label2 = new Label();
            txtName = new TextBox();
            txtURL = new TextBox();
            cmdOK = new Button();
            cmdCancel = new Button();
            label3 = new Label();
            SuspendLayout();
            // 
            // label1
            // 
            resources.ApplyResources(label1, "label1");
            label1.Name = "label1";
            // 
            // label2
            // 
            resources.ApplyResources(label2, "label2");
            label2.Name = "label2";
            // 
            // txtName
            // 
            resources.ApplyResources(txtName, "txtName");
            txtName.Name = "txtName";
            txtName.TextChanged += new EventHandler(txtName_TextChanged);
            // 
            // txtURL
            // 
            resources.ApplyResources(txtURL, "txtURL");
            txtURL.Name = "txtURL";
            txtURL.TextChanged += new EventHandler(txtURL_TextChanged);
            // 
            // cmdOK
            // 
            resources.ApplyResources(cmdOK, "cmdOK");
            cmdOK.Name = "cmdOK";
            cmdOK.UseVisualStyleBackColor = true;
            cmdOK.Click += new EventHandler(cmdOK_Click);
            // 
            // cmdCancel
            // 
            resources.ApplyResources(cmdCancel, "cmdCancel");
            cmdCancel.DialogResult = DialogResult.Cancel;
            cmdCancel.Name = "cmdCancel";
            cmdCancel.UseVisualStyleBackColor = true;
            cmdCancel.Click += new EventHandler(cmdCancel_Click);
            // 
            // label3
            // 
            resources.ApplyResources(label3, "label3");
            label3.Name = "label3";
            // 
            // frmFSWorkspaceProperties
            // 
            AcceptButton = cmdOK;
            resources.ApplyResources(this, "$this");
            AutoScaleMode = AutoScaleMode.Font;
            CancelButton = cmdCancel;
            ControlBox = false;
            Controls.Add(label3);
            Controls.Add(cmdCancel);
            Controls.Add(cmdOK);
            Controls.Add(txtURL);
            Controls.Add(txtName);
            Controls.Add(label2);
            Controls.Add(label1);
            FormBorderStyle = FormBorderStyle.FixedSingle;
            Name = "frmFSWorkspaceProperties";
            ShowIcon = false;
            ShowInTaskbar = false;
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
