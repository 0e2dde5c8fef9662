/*
 * Shows and edits the database's system settings as rows of a name and a value. The constructor
 * builds the whole layout in code. SetDatabase must run before the dialog is shown, since it keeps
 * the property interface and fills the rows. OK compares each row with the stored value and writes
 * only the rows that differ.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// The system settings of a database: each setting the program reads (Constants.JTX_PROPERTY_*) with its value,
    /// edited in a grid. OK stores the changed values; RefreshNeeded then tells the caller to reload the database.
    /// </summary>
    internal class frmSettings : Form
    {
        /// <summary>
        /// Column 0 holds the setting name and is read-only; column 1 holds its value as text.
        /// </summary>
        internal DataGridView grdSettings = new DataGridView();
        /// <summary>
        /// Set by SetDatabase; the OK handler reads and writes every setting through it.
        /// </summary>
        private IJTXConfigurationProperties m_properties;

        public frmSettings()
        {
            Text = Resources.SystemSettingsTitle;
            ClientSize = new System.Drawing.Size(480, 420);
            Label lblCaution = new Label { Text = Resources.SystemSettingsCaution, Dock = DockStyle.Top, Height = 36 };
            Panel pnlButtons = new Panel { Dock = DockStyle.Bottom, Size = new System.Drawing.Size(480, 40) };
            // The buttons sit at fixed points and are anchored to the right, so they keep to the
            // corner if the form grows.
            Button cmdOK = new Button { Text = "OK", Location = new System.Drawing.Point(310, 8), Anchor = AnchorStyles.Top | AnchorStyles.Right };
            Button cmdCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(395, 8), Anchor = AnchorStyles.Top | AnchorStyles.Right };
            pnlButtons.Controls.AddRange(new Control[] { cmdOK, cmdCancel });
            grdSettings.Dock = DockStyle.Fill;
            grdSettings.AllowUserToAddRows = grdSettings.AllowUserToDeleteRows = false;
            grdSettings.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
            grdSettings.Columns.Add("Name", Resources.NameColumn);
            grdSettings.Columns.Add("Value", "Value");
            grdSettings.Columns[0].ReadOnly = true;
            // The grid is added first so it is docked last, filling the space the top label and
            // bottom panel leave.
            Controls.AddRange(new Control[] { grdSettings, lblCaution, pnlButtons });
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            cmdOK.Click += cmdOK_Click;
        }

        /// <summary>True once the user has stored a changed setting.</summary>
        public bool RefreshNeeded { get; private set; }

        public void SetDatabase(IJTXDatabase database, IJTXConfigManagerApplication configApp)
        {
            m_properties = (IJTXConfigurationProperties)database.ConfigurationManager;
            grdSettings.Rows.Clear();
            // Reads the constants by reflection, so each new public JTX_PROPERTY_ field adds a
            // row; each such field must hold a string, or the cast throws. A setting not yet in
            // the database shows as an empty value.
            foreach (string name in typeof(Constants).GetFields().Where(f => f.Name.StartsWith("JTX_PROPERTY_")).Select(f => (string)f.GetValue(null)))
            {
                grdSettings.Rows.Add(name, m_properties.PropertyExists(name) ? m_properties.GetProperty(name) : "");
            }
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            foreach (DataGridViewRow row in grdSettings.Rows)
            {
                string name = (string)row.Cells[0].Value;
                // Convert.ToString turns a cell left null into "", so it compares equal to a
                // missing setting.
                string value = Convert.ToString(row.Cells[1].Value);
                // Compares exactly, with case. Example: a missing setting left empty is skipped,
                // while typing TRUE into it stores it and sets RefreshNeeded; emptying a setting
                // stores "" rather than removing it.
                if (value != (m_properties.PropertyExists(name) ? m_properties.GetProperty(name) : ""))
                {
                    m_properties.SetProperty(name, value);
                    RefreshNeeded = true;
                }
            }
            // Set even when nothing changed; RefreshNeeded tells the two apart.
            DialogResult = DialogResult.OK;
        }
    }
}
