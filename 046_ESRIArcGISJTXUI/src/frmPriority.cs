/*
 * Adds or edits a priority, whose integer value ranks it among the others. AddPriority proposes
 * the next value above the highest before showing the dialog, and EditPriority loads Priority's
 * fields. The OK handler checks the name and creates a priority only when Priority is null. It
 * then writes the value, name and description and stores them, and DialogResult OK closes the
 * dialog.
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
    /// A priority: its value (the order of the priorities), name and description. AddPriority creates one, offering the
    /// value after the highest, and returns it (null when cancelled); EditPriority changes Priority and leaves the answer
    /// in DialogResult. A name that is empty or that another priority has is refused.
    /// </summary>
    internal class frmPriority : Form
    {
        /// <summary>
        /// Source of the configuration manager for lookups, creating and storing.
        /// </summary>
        private IJTXDatabase m_db;
        private Label lblValue, lblName, lblDescription;
        private NumericUpDown numValue;
        private TextBox txtName, txtDescription;
        private Button cmdOK, cmdCancel;

        public frmPriority(IJTXDatabase database)
        {
            InitializeComponent();
            m_db = database;
        }

        /// <summary>
        /// Null while adding until OK creates one; EditPriority reads it without a check, so it
        /// must be set first.
        /// </summary>
        public IJTXPriority Priority { get; set; }

        public IJTXPriority AddPriority()
        {
            IJTXPrioritySet priorities = m_db.ConfigurationManager.Priorities;
            // One more than the highest existing value, or 0 when there are none. Example: values
            // 1, 2 and 5 give 6. Setting Value throws if the result lies outside numValue's range
            // of -1000 to 1000.
            numValue.Value = Enumerable.Range(0, priorities.Count).Select(i => priorities[i].Value + 1).DefaultIfEmpty(0).Max();
            return ShowDialog() == DialogResult.OK ? Priority : null;
        }

        public void EditPriority()
        {
            // Likewise throws when the stored value lies outside -1000 to 1000.
            numValue.Value = Priority.Value;
            txtName.Text = Priority.Name;
            txtDescription.Text = Priority.Description;
            ShowDialog();
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            string name = txtName.Text.Trim();
            if (name.Length == 0)
            {
                MessageBox.Show(Resources.SpecifyName);
                return;
            }
            IJTXPriority other = m_db.ConfigurationManager.GetPriority(name);
            // Priorities are told apart by Value, not by an ID: a name found on a priority with a
            // different stored value counts as taken. The value typed in the box plays no part in
            // this test.
            if (other != null && (Priority == null || other.Value != Priority.Value))
            {
                MessageBox.Show(Resources.ErrorOtherName, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            try
            {
                if (Priority == null)
                    Priority = ((IJTXConfigurationEdit)m_db.ConfigurationManager).CreatePriority();
                IJTXPriorityConfig config = (IJTXPriorityConfig)Priority;
                config.Value = (int)numValue.Value;
                config.Name = name;
                config.Description = txtDescription.Text;
                // Store writes all three fields; on an exception the message shows and the dialog
                // stays open.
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
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmPriority));
            lblValue = new Label { Name = "lblValue" };
            numValue = new NumericUpDown { Name = "numValue", Minimum = -1000, Maximum = 1000 };
            lblName = new Label { Name = "lblName" };
            txtName = new TextBox { Name = "txtName" };
            lblDescription = new Label { Name = "lblDescription" };
            txtDescription = new TextBox { Name = "txtDescription", Multiline = true };
            cmdOK = new Button { Name = "cmdOK" };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblValue, numValue, lblName, txtName, lblDescription, txtDescription, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            cmdOK.Click += cmdOK_Click;
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmPriority";
            ResumeLayout(false);
        }
    }
}
