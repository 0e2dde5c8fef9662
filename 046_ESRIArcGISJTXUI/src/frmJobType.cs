/*
 * Adds or edits a job type, offering the database's workflows and maps and every job type state in
 * drop-down lists. AddJobType and EditJobType both fill the lists first through LoadChoices.
 * EditJobType then loads JobType's values and picks the matching entries through Select. The OK
 * handler checks the name, creates a job type only when JobType is null, copies the fields from
 * the controls and stores them. Shown non-modally, the form is closed by OK and Cancel themselves,
 * because setting DialogResult closes only a modal form.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;
using JTXUtilities = ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// A job type: name, category, description, workflow, map and state. AddJobType creates one and returns it (null
    /// when cancelled); EditJobType changes JobType, as a modal dialog or not. A name that is empty or that another job
    /// type has is refused.
    /// </summary>
    internal class frmJobType : Form
    {
        /// <summary>
        /// Source of the configuration manager for name lookups, creating and storing.
        /// </summary>
        private IJTXDatabase m_db;
        private Label lblName, lblCategory, lblDescription, lblWorkflow, lblMap, lblState;
        private TextBox txtName, txtCategory, txtDescription;
        private ComboBox cboWorkflow, cboMap, cboState;
        private Button cmdOK, cmdCancel;

        public frmJobType(IJTXDatabase database)
        {
            InitializeComponent();
            m_db = database;
        }

        /// <summary>
        /// Null when adding until OK creates one; EditJobType reads it without a check, so it must
        /// be set before that call.
        /// </summary>
        public IJTXJobType JobType { get; set; }

        /// <summary>The tree object the dialog was opened from.</summary>
        public IJTXConfigObject ConfigObject { get; set; }

        public IJTXJobType AddJobType()
        {
            // LoadChoices adds items without clearing the lists, so it runs once per form; calling
            // it twice would list every entry twice.
            LoadChoices();
            return ShowDialog() == DialogResult.OK ? JobType : null;
        }

        public void EditJobType(bool modal, IWin32Window owner)
        {
            LoadChoices();
            txtName.Text = JobType.Name;
            txtCategory.Text = ((IJTXJobType2)JobType).Category;
            txtDescription.Text = JobType.Description;
            // A job type with no workflow or map passes null, which Select turns into the empty
            // first entry.
            Select(cboWorkflow, ((IJTXJobType4)JobType).Workflow?.Name);
            Select(cboMap, JobType.JobMap?.Name);
            Select(cboState, JTXUtilities.JobTypeStateToString(((IJTXJobType2)JobType).State));
            if (modal)
                ShowDialog(owner);
            else
                Show(owner);
        }

        private static void Select(ComboBox combo, string text)
        {
            // FindStringExact returns -1 when nothing matches, and Math.Max turns that into 0: the
            // empty entry for workflow and map, or the first state. Example: a job type with no
            // map gives "", so index 0 either way.
            combo.SelectedIndex = Math.Max(0, combo.FindStringExact(text ?? ""));
        }

        /// <summary>The workflows and maps to choose from (or none), and the states.</summary>
        private void LoadChoices()
        {
            IJTXConfiguration3 config = (IJTXConfiguration3)m_db.ConfigurationManager;
            // The leading empty string stands for no workflow; it is not a DisplayItem, so the OK
            // handler's as-cast yields null for it, and the same holds for the map list.
            cboWorkflow.Items.Add("");
            for (int i = 0; i < config.Workflows.Count; i++)
                cboWorkflow.Items.Add(new DisplayItem<IJTXWorkflow>(config.Workflows[i].Name, config.Workflows[i]));
            cboMap.Items.Add("");
            for (int i = 0; i < config.JTXMaps.Count; i++)
                cboMap.Items.Add(new DisplayItem<IJTXMap>(config.JTXMaps[i].Name, config.JTXMaps[i]));
            // States have no empty entry; the OK handler casts the selected state item directly,
            // which relies on every item here being a DisplayItem.
            foreach (jtxJobTypeState state in Enum.GetValues(typeof(jtxJobTypeState)))
                cboState.Items.Add(new DisplayItem<jtxJobTypeState>(JTXUtilities.JobTypeStateToString(state), state));
            // Defaults for adding; EditJobType overrides them through Select.
            cboWorkflow.SelectedIndex = cboMap.SelectedIndex = cboState.SelectedIndex = 0;
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            string name = txtName.Text.Trim();
            if (name.Length == 0)
            {
                MessageBox.Show(Resources.SpecifyName);
                return;
            }
            IJTXJobType other = m_db.ConfigurationManager.GetJobType(name);
            // A job type found by name is a clash only when it is not the one being edited,
            // compared by ID.
            if (other != null && (JobType == null || other.ID != JobType.ID))
            {
                MessageBox.Show(Resources.ErrorOtherName, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            try
            {
                if (JobType == null)
                    JobType = ((IJTXConfigurationEdit)m_db.ConfigurationManager).CreateJobType();
                IJTXJobTypeConfig config = (IJTXJobTypeConfig)JobType;
                config.Name = name;
                config.Category = txtCategory.Text.Trim();
                config.Description = txtDescription.Text;
                config.Workflow = (cboWorkflow.SelectedItem as DisplayItem<IJTXWorkflow>)?.Value;
                config.JobMap = (cboMap.SelectedItem as DisplayItem<IJTXMap>)?.Value;
                config.State = ((DisplayItem<jtxJobTypeState>)cboState.SelectedItem).Value;
                config.Store();
                DialogResult = DialogResult.OK;
                // Setting DialogResult closes only a modal dialog, so a form shown with Show is
                // closed here.
                if (!Modal)
                    Close();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Cancel gets a handler as well as its DialogResult, because DialogResult does not close a
        /// form opened with Show.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmJobType));
            lblName = new Label { Name = "lblName" };
            txtName = new TextBox { Name = "txtName" };
            lblCategory = new Label { Name = "lblCategory" };
            txtCategory = new TextBox { Name = "txtCategory" };
            lblDescription = new Label { Name = "lblDescription" };
            txtDescription = new TextBox { Name = "txtDescription", Multiline = true };
            lblWorkflow = new Label { Name = "lblWorkflow" };
            cboWorkflow = new ComboBox { Name = "cboWorkflow", DropDownStyle = ComboBoxStyle.DropDownList };
            lblMap = new Label { Name = "lblMap" };
            cboMap = new ComboBox { Name = "cboMap", DropDownStyle = ComboBoxStyle.DropDownList };
            lblState = new Label { Name = "lblState" };
            cboState = new ComboBox { Name = "cboState", DropDownStyle = ComboBoxStyle.DropDownList };
            cmdOK = new Button { Name = "cmdOK" };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblName, txtName, lblCategory, txtCategory, lblDescription, txtDescription, lblWorkflow, cboWorkflow, lblMap, cboMap, lblState, cboState, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            cmdOK.Click += cmdOK_Click;
            cmdCancel.Click += delegate { if (!Modal) Close(); };
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmJobType";
            ResumeLayout(false);
        }
    }
}
