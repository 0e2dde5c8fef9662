/*
 * Builds its controls from the form's resources. AddUser or ViewEditUser then fills them and shows
 * the form modally. cmdOK_Click stores the user and their group membership through the
 * configuration manager, and sets DialogResult only when that succeeds. User stays null on the add
 * path until OK creates it, and that null decides both the taken-name check and whether a new user
 * is created.
 */
using System;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// A user: user name, full name (the user name when left empty), e-mail address, administrator flag and the groups
    /// the user belongs to. AddUser creates one and returns it (null when cancelled); ViewEditUser shows User, editable
    /// as the rights given allow, and leaves the answer in DialogResult. The user name cannot change once stored; an
    /// empty or taken user name is refused.
    /// </summary>
    public class frmUser : Form
    {
        private IJTXDatabase m_db;
        /// <summary>
        /// Starts true, so the add path always saves the user fields; ViewEditUser replaces it with
        /// its argument.
        /// </summary>
        private bool m_canUpdateUsers = true;
        private Label lblUserName, lblFullName, lblEmail, lblGroups;
        private TextBox txtUserName, txtFullName, txtEmail;
        private CheckBox chkAdministrator;
        private CheckedListBox lstGroups;
        private Button cmdOK, cmdCancel;

        public frmUser(IJTXDatabase database)
        {
            InitializeComponent();
            m_db = database;
        }

        /// <summary>
        /// Null on the add path until OK creates the user. Before ViewEditUser is called it must be
        /// set, because that method reads it at once.
        /// </summary>
        public IJTXUser User { get; set; }

        public IJTXUser AddUser(bool canManageUserGroups)
        {
            LoadGroups(canManageUserGroups);
            // The created user is returned only when OK stored it and closed the dialog; Cancel
            // gives null.
            return ShowDialog() == DialogResult.OK ? User : null;
        }

        public void ViewEditUser(bool canUpdateUsers, bool canManageUserGroups)
        {
            m_canUpdateUsers = canUpdateUsers;
            txtUserName.Text = User.UserName;
            // Shown read-only because OK writes the name only when it creates a new user.
            txtUserName.ReadOnly = true;
            txtFullName.Text = User.FullName;
            txtEmail.Text = User.Email;
            chkAdministrator.Checked = ((IJTXUser3)User).IsAdministrator;
            txtFullName.ReadOnly = txtEmail.ReadOnly = !canUpdateUsers;
            chkAdministrator.Enabled = canManageUserGroups;
            LoadGroups(canManageUserGroups);
            ShowDialog();
        }

        /// <summary>Lists every group, checked where the user is a member.</summary>
        private void LoadGroups(bool canManageUserGroups)
        {
            IJTXUserGroupSet groups = m_db.ConfigurationManager.UserGroups;
            for (int i = 0; i < groups.Count; i++)
            {
                IJTXUserSet members = groups[i].Users;
                // On the add path User is null, so no group starts checked; user names are
                // compared ignoring case.
                bool member = User != null && Enumerable.Range(0, members.Count).Any(j => string.Equals(members[j].UserName, User.UserName, StringComparison.OrdinalIgnoreCase));
                lstGroups.Items.Add(new DisplayItem<IJTXUserGroup>(groups[i].Name, groups[i]), member);
            }
            // A disabled list also tells cmdOK_Click to skip writing membership.
            lstGroups.Enabled = canManageUserGroups;
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            try
            {
                // Without the right to update users, only group membership is written below.
                if (m_canUpdateUsers)
                {
                    string userName = txtUserName.Text.Trim();
                    if (userName.Length == 0)
                    {
                        MessageBox.Show(Resources.SpecifyName);
                        return;
                    }
                    // Only a new user is checked for a taken name, since an existing user's name
                    // box is read-only.
                    if (User == null && m_db.ConfigurationManager.GetUser(userName) != null)
                    {
                        MessageBox.Show(Resources.ErrorOtherName, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                        return;
                    }
                    if (User == null)
                    {
                        User = ((IJTXConfigurationEdit)m_db.ConfigurationManager).CreateUser();
                        ((IJTXUserConfig)User).UserName = userName;
                    }
                    IJTXUserConfig config = (IJTXUserConfig)User;
                    // An empty full name falls back to the user name: user name "editor1" with a
                    // blank full name stores "editor1".
                    config.FullName = txtFullName.Text.Trim().Length > 0 ? txtFullName.Text.Trim() : userName;
                    config.Email = txtEmail.Text.Trim();
                    ((IJTXUser3)User).IsAdministrator = chkAdministrator.Checked;
                    // Stores the user before the membership loop below, which adds or removes it
                    // by User.UserName.
                    config.Store();
                }
                if (lstGroups.Enabled)
                {
                    for (int i = 0; i < lstGroups.Items.Count; i++)
                    {
                        IJTXUserGroupConfig group = (IJTXUserGroupConfig)((DisplayItem<IJTXUserGroup>)lstGroups.Items[i]).Value;
                        // Every listed group is written: checked groups get the user added and
                        // unchecked ones get it removed, whatever they held before.
                        if (lstGroups.GetItemChecked(i))
                            group.AddUser(User.UserName);
                        else
                            group.RemoveUser(User.UserName);
                    }
                }
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                // On any failure DialogResult stays unset, so the dialog stays open and OK can be
                // tried again.
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Each control's text, position and size come from the form's resource entries keyed by
        /// its Name, so those names must match the entries.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmUser));
            lblUserName = new Label { Name = "lblUserName" };
            txtUserName = new TextBox { Name = "txtUserName" };
            lblFullName = new Label { Name = "lblFullName" };
            txtFullName = new TextBox { Name = "txtFullName" };
            lblEmail = new Label { Name = "lblEmail" };
            txtEmail = new TextBox { Name = "txtEmail" };
            chkAdministrator = new CheckBox { Name = "chkAdministrator" };
            lblGroups = new Label { Name = "lblGroups" };
            lstGroups = new CheckedListBox { Name = "lstGroups", CheckOnClick = true };
            cmdOK = new Button { Name = "cmdOK" };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblUserName, txtUserName, lblFullName, txtFullName, lblEmail, txtEmail, chkAdministrator, lblGroups, lstGroups, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            cmdOK.Click += cmdOK_Click;
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmUser";
            ResumeLayout(false);
        }
    }
}
