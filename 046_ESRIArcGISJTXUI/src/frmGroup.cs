/*
 * Edits one user group modally. Both entry points fill three checked lists with all users,
 * privileges and job filters, checking those the group holds and enabling each list only when its
 * right was given. OK creates the group if needed and stores its description. It then adds or
 * removes members, privileges and filters to match the checks of each enabled list. Group is the
 * shared state: null means a new group, and OK sets it once the group is created.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// A user group: name, description, and the users, privileges and job filters it holds, each list changeable when
    /// its right is given. AddGroup creates one and returns it (null when cancelled); ViewEditGroup shows Group and
    /// leaves the answer in DialogResult. The name cannot change once stored; an empty or taken name is refused.
    /// </summary>
    internal class frmGroup : Form
    {
        private IJTXDatabase m_db;
        /// <summary>
        /// True unless ViewEditGroup passes false; when it is false, OK leaves the stored
        /// description unchanged.
        /// </summary>
        private bool m_canEdit = true;
        private Label lblName, lblDescription, lblUsers, lblPrivileges, lblFilters;
        private TextBox txtName, txtDescription;
        private CheckedListBox lstUsers, lstPrivileges, lstFilters;
        private Button cmdOK, cmdCancel;

        public frmGroup(IJTXDatabase database)
        {
            InitializeComponent();
            m_db = database;
        }

        public IJTXUserGroup Group { get; set; }

        public IJTXUserGroup AddGroup(bool canManagePrivileges, bool canManageUsers, bool canManageFilters)
        {
            LoadLists(canManagePrivileges, canManageUsers, canManageFilters);
            return ShowDialog() == DialogResult.OK ? Group : null;
        }

        public void ViewEditGroup(bool canEdit, bool canManagePrivileges, bool canManageUsers, bool canManageFilters)
        {
            m_canEdit = canEdit;
            txtName.Text = Group.Name;
            txtName.ReadOnly = true;
            txtDescription.Text = Group.Description;
            txtDescription.ReadOnly = !canEdit;
            LoadLists(canManagePrivileges, canManageUsers, canManageFilters);
            // A failed OK keeps the dialog open, so the dialog ends with OK only after a
            // successful store.
            ShowDialog();
        }

        /// <summary>
        /// Turns an indexed set, given as a count and an indexer, into a lazy sequence: count 3
        /// yields item(0), item(1), item(2). The indexer runs only when the sequence is enumerated.
        /// </summary>
        private static IEnumerable<T> Items<T>(int count, Func<int, T> item)
        {
            return Enumerable.Range(0, count).Select(item);
        }

        /// <summary>Lists the items by name, checked where the group holds them.</summary>
        private static void Fill<T>(CheckedListBox list, IEnumerable<T> items, Func<T, string> name, IEnumerable<T> held, bool enabled)
        {
            // Held items are matched by name, ignoring case, not by object identity. An item is
            // checked when any held item's name equals its own in any casing.
            HashSet<string> names = new HashSet<string>(held.Select(name), StringComparer.OrdinalIgnoreCase);
            foreach (T item in items)
                list.Items.Add(new DisplayItem<T>(name(item), item), names.Contains(name(item)));
            // A disabled list is still filled and shows the current assignments, but Apply skips
            // it on OK.
            list.Enabled = enabled;
        }

        private void LoadLists(bool canManagePrivileges, bool canManageUsers, bool canManageFilters)
        {
            IJTXConfiguration config = m_db.ConfigurationManager;
            IJTXUserSet users = config.Users;
            IJTXPrivilegeSet privileges = config.Privileges;
            IJTXJobFilterSet filters = ((IJTXConfiguration2)config).JobFilterManager.JobFilters;
            // For a new group, Group is null, so the three held sets are null and count as empty
            // through the ?? 0 counts.
            IJTXUserGroup2 group = (IJTXUserGroup2)Group;
            IJTXUserSet members = group?.Users;
            IJTXPrivilegeSet granted = group?.Privileges;
            IJTXJobFilterSet applied = group?.JobFilters;
            Fill(lstUsers, Items(users.Count, i => users[i]), u => u.UserName, Items(members?.Count ?? 0, i => members[i]), canManageUsers);
            Fill(lstPrivileges, Items(privileges.Count, i => privileges[i]), p => p.Name, Items(granted?.Count ?? 0, i => granted[i]), canManagePrivileges);
            Fill(lstFilters, Items(filters.Count, i => filters[i]), f => f.Name, Items(applied?.Count ?? 0, i => applied[i]), canManageFilters);
        }

        /// <summary>Calls add for each checked item of an enabled list and remove for the others.</summary>
        private static void Apply<T>(CheckedListBox list, Action<T> add, Action<T> remove)
        {
            // Skipping a disabled list leaves its assignments as they were, since the user could
            // not change them.
            if (!list.Enabled)
                return;
            // Every item goes through either add or remove, so entries the user left unchanged are
            // sent again as well.
            for (int i = 0; i < list.Items.Count; i++)
            {
                T item = ((DisplayItem<T>)list.Items[i]).Value;
                if (list.GetItemChecked(i))
                    add(item);
                else
                    remove(item);
            }
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            string name = txtName.Text.Trim();
            if (name.Length == 0)
            {
                MessageBox.Show(Resources.SpecifyName);
                return;
            }
            // Only a new group is checked for a taken name; for an existing group the name box is
            // read-only, so its name cannot change.
            if (Group == null && m_db.ConfigurationManager.GetUserGroup(name) != null)
            {
                MessageBox.Show(Resources.ErrorOtherName, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            try
            {
                // The new group is assigned to Group before Store. If a later step throws, the
                // next OK updates this same group instead of creating another.
                if (Group == null)
                {
                    Group = ((IJTXConfigurationEdit)m_db.ConfigurationManager).CreateUserGroup();
                    ((IJTXUserGroupConfig)Group).Name = name;
                }
                IJTXUserGroupConfig config = (IJTXUserGroupConfig)Group;
                IJTXUserGroupConfig2 config2 = (IJTXUserGroupConfig2)Group;
                if (m_canEdit)
                    config.Description = txtDescription.Text;
                // Store runs before the list changes, and no further Store call follows the add
                // and remove calls.
                config.Store();
                Apply<IJTXUser>(lstUsers, u => config.AddUser(u.UserName), u => config.RemoveUser(u.UserName));
                // Users are added and removed by user name, privileges by the UID from
                // IJTXPrivilege2, and job filters by their UID.
                Apply<IJTXPrivilege>(lstPrivileges, p => config2.AssignPrivilegeToGroup2(((IJTXPrivilege2)p).UID), p => config2.RemovePrivilegeFromGroup2(((IJTXPrivilege2)p).UID));
                Apply<IJTXJobFilter>(lstFilters, f => config.AddJobFilter(f.UID), f => config.RemoveJobFilter(f.UID));
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmGroup));
            lblName = new Label { Name = "lblName" };
            txtName = new TextBox { Name = "txtName" };
            lblDescription = new Label { Name = "lblDescription" };
            txtDescription = new TextBox { Name = "txtDescription" };
            lblUsers = new Label { Name = "lblUsers" };
            lstUsers = new CheckedListBox { Name = "lstUsers", CheckOnClick = true };
            lblPrivileges = new Label { Name = "lblPrivileges" };
            lstPrivileges = new CheckedListBox { Name = "lstPrivileges", CheckOnClick = true };
            lblFilters = new Label { Name = "lblFilters" };
            lstFilters = new CheckedListBox { Name = "lstFilters", CheckOnClick = true };
            cmdOK = new Button { Name = "cmdOK" };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblName, txtName, lblDescription, txtDescription, lblUsers, lstUsers, lblPrivileges, lstPrivileges, lblFilters, lstFilters, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            cmdOK.Click += cmdOK_Click;
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmGroup";
            ResumeLayout(false);
        }
    }
}
