/*
 * Edits one report's properties in a modal dialog. The first constructor prepares a new report
 * under a folder, and the second loads an existing report's fields. OK writes every field to the
 * report, creating it through the report manager when none was given, then stores it. A failed
 * store shows the error and keeps the dialog open.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.QueryBuilder
{
    /// <summary>
    /// A report: name, title, description and the folder it is listed in (its hierarchy, folders separated by '/').
    /// Given a folder, OK creates a report there; given a report, OK changes it. An empty name is refused.
    /// </summary>
    internal class ReportQueryForm : Form
    {
        private IJTXReportManager m_reportManager;
        /// <summary>
        /// Set from the start when editing; stays null until OK creates a report when the form was
        /// opened for a folder.
        /// </summary>
        private IJTXReport m_report;
        private Label lblName, lblTitle, lblDescription, lblHierarchy;
        private TextBox txtName, txtTitle, txtDescription, txtHierarchy;
        private Button cmdOK, cmdCancel;

        public ReportQueryForm(IJTXDatabase database, IJTXReportManager reportManager, string hierarchy)
        {
            InitializeComponent();
            m_reportManager = reportManager;
            // A folder path gets a leading '/': "Sales/Monthly" is shown as "/Sales/Monthly". A
            // null folder leaves the field empty.
            txtHierarchy.Text = hierarchy == null ? "" : "/" + hierarchy;
        }

        public ReportQueryForm(IJTXDatabase database, IJTXReportManager reportManager, IJTXReport report)
        {
            InitializeComponent();
            m_reportManager = reportManager;
            m_report = report;
            txtName.Text = report.Name;
            txtTitle.Text = report.Title;
            txtDescription.Text = report.Description;
            // The stored hierarchy is shown as it is, with no '/' added.
            txtHierarchy.Text = report.Hierarchy;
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
                // The report is created only once: if Store throws after creation, the next OK
                // reuses that report instead of creating another.
                if (m_report == null)
                    m_report = m_reportManager.CreateReport();
                IJTXReportConfig report = (IJTXReportConfig)m_report;
                report.Name = txtName.Text.Trim();
                report.Title = txtTitle.Text;
                report.Description = txtDescription.Text;
                // Trim removes only white space, so the leading '/' added for a folder is kept in
                // the stored hierarchy.
                report.Hierarchy = txtHierarchy.Text.Trim();
                report.Store();
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(ReportQueryForm));
            lblName = new Label { Name = "lblName" };
            txtName = new TextBox { Name = "txtName" };
            lblTitle = new Label { Name = "lblTitle" };
            txtTitle = new TextBox { Name = "txtTitle" };
            lblDescription = new Label { Name = "lblDescription" };
            txtDescription = new TextBox { Name = "txtDescription", Multiline = true };
            lblHierarchy = new Label { Name = "lblHierarchy" };
            txtHierarchy = new TextBox { Name = "txtHierarchy" };
            cmdOK = new Button { Name = "cmdOK" };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblName, txtName, lblTitle, txtTitle, lblDescription, txtDescription, lblHierarchy, txtHierarchy, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            cmdOK.Click += cmdOK_Click;
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "ReportQueryForm";
            ResumeLayout(false);
        }
    }
}
