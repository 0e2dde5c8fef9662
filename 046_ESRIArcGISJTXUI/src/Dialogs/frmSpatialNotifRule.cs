/*
 * Provides a dialog for a spatial notification rule's name, description and subscriber addresses,
 * used both to create a rule and to edit one. The OK handler writes to the database. It creates
 * the rule when none was given and sets the trimmed name and the description as typed. When the
 * rule's notifier is an e-mail notifier, it replaces the subscriber list. It then stores the rule
 * and closes with OK. WithSubscribers is the one place that tests the notifier type, for both
 * loading and saving.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Dialogs
{
    /// <summary>
    /// A spatial notification rule: its name, description and the e-mail addresses its notifier writes to (one a
    /// line). AddSpatialNotifRule creates one and returns it (null when cancelled); EditSpatialNotifRule changes one and
    /// returns the answer. An empty name is refused.
    /// </summary>
    internal class frmSpatialNotifRule : Form
    {
        private IJTXDatabase m_db;
        private IJTXChangeRule m_rule;
        private Label lblName, lblDescription, lblSubscribers;
        private TextBox txtName, txtDescription, txtSubscribers;
        private Button cmdOK, cmdCancel;

        public frmSpatialNotifRule(IJTXDatabase database)
        {
            InitializeComponent();
            m_db = database;
        }

        public IJTXChangeRule AddSpatialNotifRule()
        {
            return ShowDialog() == DialogResult.OK ? m_rule : null;
        }

        public DialogResult EditSpatialNotifRule(IJTXChangeRule rule)
        {
            m_rule = rule;
            txtName.Text = rule.Name;
            txtDescription.Text = rule.Description;
            WithSubscribers(rule, subscribers =>
            {
                // Copies the string array into one line per address; for a rule without an e-mail
                // notifier the box stays empty.
                string[] lines = new string[subscribers.Count];
                for (int i = 0; i < lines.Length; i++)
                    lines[i] = subscribers.get_Element(i);
                txtSubscribers.Lines = lines;
            });
            return ShowDialog();
        }

        /// <summary>Hands the addresses of the rule's e-mail notifier to use.</summary>
        private static void WithSubscribers(IJTXChangeRule rule, Action<ESRI.ArcGIS.esriSystem.IStringArray> use)
        {
            // For any other notifier, or none, use is not called, so the subscriber box is neither
            // filled nor saved.
            if (rule.Notifier is IJTXEmailSpatialNotifier notifier)
                use(notifier.Subscribers);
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
                if (m_rule == null)
                    m_rule = ((IJTXDatabase2)m_db).SpatialNotificationManager.CreateChangeRule();
                ((IJTXChangeRuleConfig)m_rule).Name = txtName.Text.Trim();
                ((IJTXChangeRuleConfig)m_rule).Description = txtDescription.Text;
                WithSubscribers(m_rule, subscribers =>
                {
                    // The list is cleared first so the rule ends with exactly the non-blank lines
                    // of the box. For example, the lines " first", a blank line and "second "
                    // store two entries, "first" and "second".
                    subscribers.RemoveAll();
                    foreach (string line in txtSubscribers.Lines)
                    {
                        if (line.Trim().Length > 0)
                            subscribers.Add(line.Trim());
                    }
                });
                // Store runs after the subscribers are changed, so the notifier's new list is
                // saved with the rule.
                m_rule.Store();
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmSpatialNotifRule));
            lblName = new Label { Name = "lblName" };
            txtName = new TextBox { Name = "txtName" };
            lblDescription = new Label { Name = "lblDescription" };
            txtDescription = new TextBox { Name = "txtDescription" };
            lblSubscribers = new Label { Name = "lblSubscribers" };
            txtSubscribers = new TextBox { Name = "txtSubscribers", Multiline = true, AcceptsReturn = true, ScrollBars = ScrollBars.Vertical };
            cmdOK = new Button { Name = "cmdOK" };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblName, txtName, lblDescription, txtDescription, lblSubscribers, txtSubscribers, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            cmdOK.Click += cmdOK_Click;
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmSpatialNotifRule";
            ResumeLayout(false);
        }
    }
}
