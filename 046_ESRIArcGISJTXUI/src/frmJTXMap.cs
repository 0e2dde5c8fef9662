/*
 * Adds or edits a workflow map record through the database's configuration manager. AddJTXMap
 * leaves m_map null, so the OK handler creates a new map. EditJTXMap sets m_map first and loads
 * its texts. On OK, all input is checked before anything is written. Then the name, category,
 * description and, if given, the map document are set and stored. Only after that does
 * DialogResult become OK, which closes the modal dialog.
 */
using System;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// A map: name, category, description and its map document, which a new map needs and an edited one may keep.
    /// AddJTXMap creates one and returns it (null when cancelled); EditJTXMap leaves the answer in DialogResult. A name
    /// that is empty or that another map has, and a map document that does not exist, are refused.
    /// </summary>
    internal class frmJTXMap : Form
    {
        /// <summary>
        /// Source of the configuration manager used to look up, create and store maps.
        /// </summary>
        private IJTXDatabase m_db;
        /// <summary>
        /// Null while adding until OK creates the map, and set by EditJTXMap when editing; whether
        /// it is null tells the OK handler which case it is in.
        /// </summary>
        private IJTXMap m_map;
        private Label lblName, lblCategory, lblDescription, lblFile;
        private TextBox txtName, txtCategory, txtDescription, txtFile;
        private Button cmdBrowse, cmdOK, cmdCancel;

        public frmJTXMap(IJTXDatabase database)
        {
            InitializeComponent();
            m_db = database;
        }

        public IJTXMap AddJTXMap()
        {
            // A refused or failed OK leaves the dialog open, so the caller gets a map only after
            // Store succeeded; Cancel or closing returns null.
            return ShowDialog() == DialogResult.OK ? m_map : null;
        }

        public void EditJTXMap(IJTXMap map)
        {
            // txtFile stays empty when editing, which keeps the map's current document unless a
            // new file is chosen.
            m_map = map;
            txtName.Text = map.Name;
            txtCategory.Text = map.Category;
            txtDescription.Text = map.Description;
            ShowDialog();
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            IJTXConfiguration3 config = (IJTXConfiguration3)m_db.ConfigurationManager;
            string name = txtName.Text.Trim(), file = txtFile.Text.Trim();
            if (name.Length == 0)
            {
                MessageBox.Show(Resources.SpecifyName);
                return;
            }
            IJTXMap other = config.GetJTXMap(name);
            // The first check that applies wins. First, a name held by a map with another ID is
            // refused; a match on the edited map's own ID passes. Second, a new map with no file
            // is refused. Third, a path that does not exist is refused. Example: adding with a
            // free name and an empty path gives SpecifyMapDoc.
            string refusal = other != null && (m_map == null || other.ID != m_map.ID) ? Resources.ErrorOtherName
                : m_map == null && file.Length == 0 ? Resources.SpecifyMapDoc
                : file.Length > 0 && !File.Exists(file) ? Resources.MapDocNotPresent : null;
            if (refusal != null)
            {
                MessageBox.Show(refusal, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            try
            {
                // Created only after every check passed, so a refused OK creates nothing.
                if (m_map == null)
                    m_map = config.CreateJTXMap();
                IJTXMapConfig map = (IJTXMapConfig)m_map;
                map.Name = name;
                map.Category = txtCategory.Text.Trim();
                map.Description = txtDescription.Text;
                // An empty path leaves the stored document as it is; only editing can reach here
                // with it empty.
                if (file.Length > 0)
                    map.StoreFile(file);
                // If Store or any setter throws, the message is shown and DialogResult stays
                // unset, so the dialog remains open.
                map.Store();
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void cmdBrowse_Click(object sender, EventArgs e)
        {
            using (OpenFileDialog dialog = new OpenFileDialog { Filter = Resources.MapDocFilter })
            {
                if (dialog.ShowDialog(this) == DialogResult.OK)
                    txtFile.Text = dialog.FileName;
            }
        }

        /// <summary>
        /// Layout and texts come from the form's resources, keyed by each control's Name. cmdCancel
        /// closes the modal dialog through its DialogResult alone.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmJTXMap));
            lblName = new Label { Name = "lblName" };
            txtName = new TextBox { Name = "txtName" };
            lblCategory = new Label { Name = "lblCategory" };
            txtCategory = new TextBox { Name = "txtCategory" };
            lblDescription = new Label { Name = "lblDescription" };
            txtDescription = new TextBox { Name = "txtDescription", Multiline = true };
            lblFile = new Label { Name = "lblFile" };
            txtFile = new TextBox { Name = "txtFile" };
            cmdBrowse = new Button { Name = "cmdBrowse" };
            cmdOK = new Button { Name = "cmdOK" };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblName, txtName, lblCategory, txtCategory, lblDescription, txtDescription, lblFile, txtFile, cmdBrowse, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            cmdBrowse.Click += cmdBrowse_Click;
            cmdOK.Click += cmdOK_Click;
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmJTXMap";
            ResumeLayout(false);
        }
    }
}
