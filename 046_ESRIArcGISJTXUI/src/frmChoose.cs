/*
 * Builds a checklist of the database's user groups, leaving out those already assigned, shows it
 * modally and turns the checked entries back into group objects.
 */
using System.Collections;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Chooses user groups: those not assigned yet (the keys of assignedGroups are group names) are listed, and the
    /// checked ones are returned; null when cancelled.
    /// </summary>
    internal class frmChoose : Form
    {
        private IJTXDatabase m_db;
        private CheckedListBox lstItems;
        private Button cmdOK, cmdCancel;

        public frmChoose(IJTXDatabase database)
        {
            InitializeComponent();
            m_db = database;
        }

        public IJTXUserGroup[] ChooseUserGroups(object assignedGroups)
        {
            // The argument must be an IDictionary keyed by group name; any other type throws on
            // this cast.
            IDictionary assigned = (IDictionary)assignedGroups;
            IJTXUserGroupSet groups = m_db.ConfigurationManager.UserGroups;
            for (int i = 0; i < groups.Count; i++)
            {
                // Names are matched with the dictionary's own key comparison, so whether case
                // matters depends on the dictionary passed in.
                if (!assigned.Contains(groups[i].Name))
                    lstItems.Items.Add(new DisplayItem<IJTXUserGroup>(groups[i].Name, groups[i]));
            }
            if (ShowDialog() != DialogResult.OK)
                return null;
            // OK with nothing checked returns an empty array; only a result other than OK gives
            // null.
            return lstItems.CheckedItems.Cast<DisplayItem<IJTXUserGroup>>().Select(item => item.Value).ToArray();
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmChoose));
            lstItems = new CheckedListBox { Name = "lstItems", CheckOnClick = true };
            cmdOK = new Button { Name = "cmdOK", DialogResult = DialogResult.OK };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lstItems, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmChoose";
            ResumeLayout(false);
        }
    }
}
