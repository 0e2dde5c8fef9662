/*
 * Provides a dialog that queries a directory over LDAP for user accounts and adds the checked ones
 * to the database as users. The domain box starts with the current user's domain. Search fills the
 * list and keeps each account's first and last names in the item's Tag. OK turns each checked item
 * whose user name the configuration does not hold into a new stored user. Enter runs a search
 * rather than OK.
 */
using System;
using System.ComponentModel;
using System.DirectoryServices;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// Lists the users of a domain's directory and adds the checked ones that the database does not hold as users.
    /// </summary>
    internal class ActiveDirectoryImportForm : Form
    {
        private IJTXDatabase m_database;
        private Label lblDomain;
        private TextBox txtDomain;
        private Button cmdSearch;
        private ListView lvwUsers;
        private ColumnHeader clmUserName;
        private ColumnHeader clmFullName;
        private ColumnHeader clmEmail;
        private Button cmdOK;
        private Button cmdCancel;

        public ActiveDirectoryImportForm()
        {
            InitializeComponent();
            txtDomain.Text = Environment.UserDomainName;
        }

        /// <summary>
        /// The database must be passed in here, because cmdOK_Click reads m_database and the plain
        /// ShowDialog leaves it unset.
        /// </summary>
        public DialogResult ShowDialog(IJTXDatabase database)
        {
            m_database = database;
            return ShowDialog();
        }

        /// <summary>
        /// Lists the domain's users: user name, full name and e-mail; the first and last names go in the item's Tag.
        /// </summary>
        private void cmdSearch_Click(object sender, EventArgs e)
        {
            // The list is cleared first, so a failed search leaves it empty, and the error's
            // message is shown instead of being thrown.
            lvwUsers.Items.Clear();
            try
            {
                using (DirectoryEntry root = new DirectoryEntry("LDAP://" + txtDomain.Text))
                using (DirectorySearcher searcher = new DirectorySearcher(root,
                    "(&(objectCategory=person)(objectClass=user))", new[] { "sAMAccountName", "displayName", "mail", "givenName", "sn" }))
                using (SearchResultCollection results = searcher.FindAll())
                {
                    foreach (SearchResult result in results)
                    {
                        ListViewItem item = lvwUsers.Items.Add(Value(result, "sAMAccountName"));
                        item.SubItems.Add(Value(result, "displayName"));
                        item.SubItems.Add(Value(result, "mail"));
                        item.Tag = new[] { Value(result, "givenName"), Value(result, "sn") };
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.Message, Resources.ImportADCaption, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private static string Value(SearchResult result, string property)
        {
            // A property missing from a result gives an empty string, so an account without mail
            // gets an empty e-mail.
            return result.Properties[property].Count > 0 ? Convert.ToString(result.Properties[property][0]) : "";
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            IJTXConfiguration config = m_database.ConfigurationManager;
            foreach (ListViewItem item in lvwUsers.CheckedItems)
            {
                // An existing user name is skipped, and that user is left unchanged.
                if (config.GetUser(item.Text) != null)
                    continue;
                IJTXUserConfig user = (IJTXUserConfig)((IJTXConfigurationEdit)config).CreateUser();
                // The Tag holds first name then last name, as set by the search.
                string[] names = (string[])item.Tag;
                user.UserName = item.Text;
                user.FirstName = names[0];
                user.LastName = names[1];
                user.FullName = item.SubItems[1].Text;
                user.Email = item.SubItems[2].Text;
                // A failing Store ends the loop; users stored before it stay stored, and the
                // dialog does not close.
                user.Store();
            }
            DialogResult = DialogResult.OK;
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(ActiveDirectoryImportForm));
            this.lblDomain = new Label();
            this.txtDomain = new TextBox();
            this.cmdSearch = new Button();
            this.lvwUsers = new ListView();
            this.clmUserName = new ColumnHeader();
            this.clmFullName = new ColumnHeader();
            this.clmEmail = new ColumnHeader();
            this.cmdOK = new Button();
            this.cmdCancel = new Button();
            this.SuspendLayout();
            resources.ApplyResources(this.lblDomain, "lblDomain");
            this.lblDomain.Name = "lblDomain";
            resources.ApplyResources(this.txtDomain, "txtDomain");
            this.txtDomain.Name = "txtDomain";
            resources.ApplyResources(this.cmdSearch, "cmdSearch");
            this.cmdSearch.Name = "cmdSearch";
            this.cmdSearch.Click += new EventHandler(this.cmdSearch_Click);
            this.lvwUsers.CheckBoxes = true;
            this.lvwUsers.Columns.AddRange(new ColumnHeader[] { this.clmUserName, this.clmFullName, this.clmEmail });
            this.lvwUsers.FullRowSelect = true;
            this.lvwUsers.View = View.Details;
            resources.ApplyResources(this.lvwUsers, "lvwUsers");
            this.lvwUsers.Name = "lvwUsers";
            resources.ApplyResources(this.clmUserName, "clmUserName");
            resources.ApplyResources(this.clmFullName, "clmFullName");
            resources.ApplyResources(this.clmEmail, "clmEmail");
            resources.ApplyResources(this.cmdOK, "cmdOK");
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.Click += new EventHandler(this.cmdOK_Click);
            this.cmdCancel.DialogResult = DialogResult.Cancel;
            resources.ApplyResources(this.cmdCancel, "cmdCancel");
            this.cmdCancel.Name = "cmdCancel";
            this.AcceptButton = this.cmdSearch;
            this.CancelButton = this.cmdCancel;
            resources.ApplyResources(this, "$this");
            this.Controls.Add(this.lblDomain);
            this.Controls.Add(this.txtDomain);
            this.Controls.Add(this.cmdSearch);
            this.Controls.Add(this.lvwUsers);
            this.Controls.Add(this.cmdOK);
            this.Controls.Add(this.cmdCancel);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.ShowInTaskbar = false;
            this.Name = "ActiveDirectoryImportForm";
            this.ResumeLayout(false);
        }
    }
}
