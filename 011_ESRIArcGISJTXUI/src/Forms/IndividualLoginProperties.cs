/*
 * Modal dialog that pairs a JTX user, picked from the users in the configuration, with a database
 * username and password for one workspace login. The constructor fills the user list from the
 * database. AddLogin or EditLogin then stores the workspace configuration, fills the fields and
 * shows the dialog; on OK, it writes the login back through that configuration. EditLogin, the
 * password TextChanged handler and the Test Connection handler share m_bPasswordEncrypted and
 * m_strEncryptedPassword to decide whether the stored password or the typed text is sent. One of
 * those entry points must run before Test Connection is clicked, since only they set
 * m_pWorkspaceConfig.
 */
using ESRI.ArcGIS.JTX;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    public class IndividualLoginProperties : System.Windows.Forms.Form
    {
        private ESRI.ArcGIS.JTX.IJTXDatabase m_database;
        /// <summary>
        /// Password value read from the login in EditLogin. It is sent unchanged, with the
        /// encrypted flag set, while the password box has not been edited. It stays empty until
        /// EditLogin runs.
        /// </summary>
        private string m_strEncryptedPassword = "";

        /// <summary>
        /// Set by AddLogin and EditLogin, and used by the Test Connection handler.
        /// </summary>
        private ESRI.ArcGIS.JTX.IJTXWorkspaceConfiguration m_pWorkspaceConfig;
        /// <summary>
        /// Only EditLogin sets this.
        /// </summary>
        private ESRI.ArcGIS.JTX.IJTXWorkspaceLogin m_pWorkspaceLogin;
        /// <summary>
        /// True means the password box still shows the stored value from EditLogin, so
        /// m_strEncryptedPassword is sent instead of the box text. Any edit of the box clears it.
        /// </summary>
        private bool m_bPasswordEncrypted;
        /// <summary>
        /// COM error code that the Test Connection handler compares against, to choose a fixed
        /// failure message over the exception text.
        /// </summary>
        private const int NO_VERSION = -2147220966;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        /// <summary>
        /// If database is null, the user list stays empty.
        /// </summary>
        public IndividualLoginProperties(ESRI.ArcGIS.JTX.IJTXDatabase database)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            m_database = database;

            this.PopulateAvailableUsers();
        }

        // The following method populates the combo box with the users
        // defined in the configuration.
        private void PopulateAvailableUsers()
        {
            if (m_database != null)
            {
                IJTXUserSet pUsers = m_database.ConfigurationManager.Users;

                IJTXUser pUser = null;

                // Reset rewinds the user set; Next returns null after the last user, which ends
                // the loop.
                pUsers.Reset();
                while ((pUser = pUsers.Next()) != null)
                {
                    cboJTXUsername.Items.Add(pUser.UserName);
                }

                if (cboJTXUsername.Items.Count > 0)
                {
                    // Check if the default user is attempting to logon
                    try
                    {
                        // The cache is initialized on first use so the current system user can be
                        // looked up. Any failure here, including one from initialization, falls
                        // back to selecting the first listed user.
                        if (!ConfigurationCache.IsInitialized)
                            ConfigurationCache.InitializeCache(m_database);
                        var jtxUserName = ConfigurationCache.GetCurrentSystemUser(false);
                        cboJTXUsername.SelectedItem = jtxUserName;
                    }
                    catch (Exception)
                    {
                        cboJTXUsername.SelectedIndex = 0;
                    }
                }
            }
        }

        /// <summary>
        /// Returns true only when the user pressed OK and AddLogin on the configuration succeeded.
        /// pLogin is null on cancel or failure, and a failure's message is shown to the user.
        /// lockUserName disables the JTX user box so userName cannot be changed.
        /// </summary>
        public bool AddLogin(string userName, bool lockUserName, ESRI.ArcGIS.JTX.IJTXWorkspaceConfiguration pWorkspaceConfig, out ESRI.ArcGIS.JTX.IJTXWorkspaceLogin pLogin)
        {
            cboJTXUsername.Text = userName;
            cboJTXUsername.Enabled = !lockUserName;
            m_pWorkspaceConfig = pWorkspaceConfig;

            pLogin = null;

            // Enable / disable controls.
            this.EnableControls();

            if (this.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    // The typed password is passed with the encrypted flag false.
                    pLogin = pWorkspaceConfig.AddLogin(cboJTXUsername.Text, txtUsername.Text, txtPassword.Text, false);

                    return true;
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message);
                    return false;
                }
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Same as the full overload, with an empty, editable JTX user name.
        /// </summary>
        public bool AddLogin(ESRI.ArcGIS.JTX.IJTXWorkspaceConfiguration pWorkspaceConfig, out ESRI.ArcGIS.JTX.IJTXWorkspaceLogin pLogin)
        {
            return (AddLogin("", false, pWorkspaceConfig, out pLogin));
        }

        /// <summary>
        /// pLogin must be non-null, because its fields fill the dialog. A non-empty
        /// usernameOverride replaces the login's JTX user name in the box. On OK, UpdateLogin is
        /// called with the box's JTX user name.
        /// </summary>
        public bool EditLogin(bool lockUserName, ESRI.ArcGIS.JTX.IJTXWorkspaceConfiguration pWorkspaceConfig, ESRI.ArcGIS.JTX.IJTXWorkspaceLogin pLogin, string usernameOverride)
        {
            cboJTXUsername.Enabled = !lockUserName;
            m_pWorkspaceConfig = pWorkspaceConfig;
            m_pWorkspaceLogin = pLogin;

            cboJTXUsername.Text = (string.IsNullOrEmpty(usernameOverride)) ? m_pWorkspaceLogin.JTXUserName : usernameOverride;
            txtUsername.Text = m_pWorkspaceLogin.UserName;

            m_strEncryptedPassword = pLogin.Password;

            // The box shows the stored value minus its last 19 characters; for example, a
            // 30-character stored value shows its first 11. An empty or null stored value shows an
            // empty box.
            if (string.IsNullOrEmpty(m_strEncryptedPassword))
                txtPassword.Text = "";
            else
                txtPassword.Text = m_strEncryptedPassword.Substring(0, m_strEncryptedPassword.Length - 19);

            // Set after filling the box, because assigning txtPassword.Text raises TextChanged,
            // which clears this flag.
            m_bPasswordEncrypted = true;

            // Enable / disable controls.
            this.EnableControls();

            if (this.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    // If the password box was not edited, the stored value goes back unchanged
                    // with the encrypted flag true. Otherwise the typed text is sent with the flag
                    // false.
                    if (m_bPasswordEncrypted)
                        pWorkspaceConfig.UpdateLogin(cboJTXUsername.Text, txtUsername.Text, m_strEncryptedPassword, true);
                    else
                        pWorkspaceConfig.UpdateLogin(cboJTXUsername.Text, txtUsername.Text, txtPassword.Text, false);

                    return true;
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message);

                    return false;
                }
            }
            else
            {
                return false;
            }
        }

        public bool EditLogin(bool lockUserName, ESRI.ArcGIS.JTX.IJTXWorkspaceConfiguration pWorkspaceConfig, ESRI.ArcGIS.JTX.IJTXWorkspaceLogin pLogin)
        {
            // An empty override keeps the login's own JTX user name in the box.
            return EditLogin(lockUserName, pWorkspaceConfig, pLogin, "");
        }

        public bool EditLogin(ESRI.ArcGIS.JTX.IJTXWorkspaceConfiguration pWorkspaceConfig, ESRI.ArcGIS.JTX.IJTXWorkspaceLogin pLogin)
        {
            // The JTX user box stays editable.
            return EditLogin(false, pWorkspaceConfig, pLogin);
        }

        #region Button handlers

        // This event handler handles the OK button being selected.
        private void cmdOK_Click(object sender, System.EventArgs e)
        {
            // ShowDialog in AddLogin or EditLogin returns this result, which decides whether the
            // login is saved.
            this.DialogResult = DialogResult.OK;
            this.Hide();
        }

        // This event handler handles the Cancel button being selected.
        private void cmdCancel_Click(object sender, System.EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Hide();
        }

        #endregion

        // This private method enables and disables controls.
        private void EnableControls()
        {
            // Test connection is only enabled if the valid data is present.
            cmdTestConnection.Enabled = ((txtUsername.Text.Length > 0) && (txtPassword.Text.Length > 0));
        }

        // Test the connection.
        private void cmdTestConnection_Click(object sender, System.EventArgs e)
        {
            try
            {
                // Same choice as in EditLogin: the stored value with the encrypted flag while the
                // box is unedited, otherwise the typed text.
                if (m_bPasswordEncrypted)
                    m_pWorkspaceConfig.TestConnection(txtUsername.Text, m_strEncryptedPassword, true);
                else
                    m_pWorkspaceConfig.TestConnection(txtUsername.Text, txtPassword.Text, false);

                MessageBox.Show(Resources.ConnectionSucceeded, Resources.Success, MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                // Disabled after a success; the next edit of either text box re-enables it through
                // EnableControls.
                cmdTestConnection.Enabled = false;
            }
            catch (Exception ex)
            {
                COMException comException = ex as COMException;

                // For that error code a fixed failure message is shown; any other error shows the
                // exception's own message.
                if (comException != null && comException.ErrorCode == NO_VERSION)
                {
                    MessageBox.Show(Resources.ConnectionFailed, Resources.ConnectionFailed);
                }
                else
                {
                    MessageBox.Show(ex.Message, Resources.ConnectionFailed);
                }
            }
        }

        #region Event Handlers

        private void txtPassword_TextChanged(object sender, System.EventArgs e)
        {
            // Any edit means the box no longer holds the stored value, so the typed text will be
            // used from now on.
            m_bPasswordEncrypted = false;

            // The password has changed. 
            this.EnableControls();
        }

        private void txtUsername_TextChanged(object sender, System.EventArgs e)
        {
            // The username has changed. 
            this.EnableControls();
        }

        #endregion

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(IndividualLoginProperties));
            this.grpDatabaseLogin = new System.Windows.Forms.GroupBox();
            this.cmdTestConnection = new System.Windows.Forms.Button();
            this.rbOSAuthentication = new System.Windows.Forms.RadioButton();
            this.txtPassword = new System.Windows.Forms.TextBox();
            this.lblPassword = new System.Windows.Forms.Label();
            this.txtUsername = new System.Windows.Forms.TextBox();
            this.lblUsername = new System.Windows.Forms.Label();
            this.rbDBAuthentication = new System.Windows.Forms.RadioButton();
            this.lblJTXUsername = new System.Windows.Forms.Label();
            this.cboJTXUsername = new System.Windows.Forms.ComboBox();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.cmdOK = new System.Windows.Forms.Button();
            this.grpDatabaseLogin.SuspendLayout();
            this.SuspendLayout();
            // 
            // grpDatabaseLogin
            // 
            this.grpDatabaseLogin.Controls.Add(this.cmdTestConnection);
            this.grpDatabaseLogin.Controls.Add(this.rbOSAuthentication);
            this.grpDatabaseLogin.Controls.Add(this.txtPassword);
            this.grpDatabaseLogin.Controls.Add(this.lblPassword);
            this.grpDatabaseLogin.Controls.Add(this.txtUsername);
            this.grpDatabaseLogin.Controls.Add(this.lblUsername);
            this.grpDatabaseLogin.Controls.Add(this.rbDBAuthentication);
            resources.ApplyResources(this.grpDatabaseLogin, "grpDatabaseLogin");
            this.grpDatabaseLogin.Name = "grpDatabaseLogin";
            this.grpDatabaseLogin.TabStop = false;
            // 
            // cmdTestConnection
            // 
            resources.ApplyResources(this.cmdTestConnection, "cmdTestConnection");
            this.cmdTestConnection.Name = "cmdTestConnection";
            this.cmdTestConnection.UseVisualStyleBackColor = true;
            this.cmdTestConnection.Click += new System.EventHandler(this.cmdTestConnection_Click);
            // 
            // rbOSAuthentication
            // 
            resources.ApplyResources(this.rbOSAuthentication, "rbOSAuthentication");
            this.rbOSAuthentication.Name = "rbOSAuthentication";
            this.rbOSAuthentication.UseVisualStyleBackColor = true;
            // 
            // txtPassword
            // 
            resources.ApplyResources(this.txtPassword, "txtPassword");
            this.txtPassword.Name = "txtPassword";
            this.txtPassword.TextChanged += new System.EventHandler(this.txtPassword_TextChanged);
            // 
            // lblPassword
            // 
            resources.ApplyResources(this.lblPassword, "lblPassword");
            this.lblPassword.Name = "lblPassword";
            // 
            // txtUsername
            // 
            resources.ApplyResources(this.txtUsername, "txtUsername");
            this.txtUsername.Name = "txtUsername";
            this.txtUsername.TextChanged += new System.EventHandler(this.txtUsername_TextChanged);
            // 
            // lblUsername
            // 
            resources.ApplyResources(this.lblUsername, "lblUsername");
            this.lblUsername.Name = "lblUsername";
            // 
            // rbDBAuthentication
            // 
            resources.ApplyResources(this.rbDBAuthentication, "rbDBAuthentication");
            this.rbDBAuthentication.Checked = true;
            this.rbDBAuthentication.Name = "rbDBAuthentication";
            this.rbDBAuthentication.TabStop = true;
            this.rbDBAuthentication.UseVisualStyleBackColor = true;
            // 
            // lblJTXUsername
            // 
            resources.ApplyResources(this.lblJTXUsername, "lblJTXUsername");
            this.lblJTXUsername.Name = "lblJTXUsername";
            // 
            // cboJTXUsername
            // 
            this.cboJTXUsername.FormattingEnabled = true;
            resources.ApplyResources(this.cboJTXUsername, "cboJTXUsername");
            this.cboJTXUsername.Name = "cboJTXUsername";
            // 
            // cmdCancel
            // 
            this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.cmdCancel, "cmdCancel");
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.UseVisualStyleBackColor = true;
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // cmdOK
            // 
            resources.ApplyResources(this.cmdOK, "cmdOK");
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.UseVisualStyleBackColor = true;
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // IndividualLoginProperties
            // 
            this.AcceptButton = this.cmdOK;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.cmdCancel;
            this.ControlBox = false;
            this.Controls.Add(this.cmdOK);
            this.Controls.Add(this.cmdCancel);
            this.Controls.Add(this.cboJTXUsername);
            this.Controls.Add(this.lblJTXUsername);
            this.Controls.Add(this.grpDatabaseLogin);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "IndividualLoginProperties";
            this.grpDatabaseLogin.ResumeLayout(false);
            this.grpDatabaseLogin.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion

        /// <summary>
        /// Designer-created controls. cboJTXUsername's text is the JTX user name passed to AddLogin
        /// and UpdateLogin.
        /// </summary>
        private System.Windows.Forms.GroupBox grpDatabaseLogin;
        private System.Windows.Forms.RadioButton rbDBAuthentication;
        private System.Windows.Forms.Label lblJTXUsername;
        private System.Windows.Forms.ComboBox cboJTXUsername;
        private RadioButton rbOSAuthentication;
        private TextBox txtPassword;
        private Label lblPassword;
        private TextBox txtUsername;
        private Label lblUsername;
        private Button cmdCancel;
        private Button cmdOK;
        private Button cmdTestConnection;
    }

}
