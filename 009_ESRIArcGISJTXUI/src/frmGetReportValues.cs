/*
 * Shows a dialog grid of name and value rows built from a property set, and writes the edited
 * values back into that same set when Values is read. Set Values before reading it, because the
 * getter writes into the set the setter stored. The first column holds the property names and is
 * read-only, so each row matches one property of the set.
 */
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Asks for the values of a report's variables: one row for each variable of Values, whose value can be edited.
    /// On OK, Values gives back the same set with the values entered.
    /// </summary>
    internal class frmGetReportValues : Form
    {
        /// <summary>
        /// The set passed to the setter. The getter writes into this same object and returns it, so
        /// the caller gets back the instance it passed in.
        /// </summary>
        private IPropertySet m_ipValues;
        private DataGridView grid_values = new DataGridView();
        private Button button_ok = new Button();
        private Button button_cancel = new Button();

        public frmGetReportValues()
        {
            ClientSize = new System.Drawing.Size(400, 217);
            grid_values.SetBounds(8, 8, 384, 170);
            grid_values.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            grid_values.AllowUserToAddRows = false;
            grid_values.AllowUserToDeleteRows = false;
            grid_values.RowHeadersVisible = false;
            grid_values.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
            grid_values.Columns.Add("Variable", "Variable");
            grid_values.Columns.Add("Value", "Value");
            // Names stay read-only because the getter uses each row's first cell as the property
            // name to set.
            grid_values.Columns[0].ReadOnly = true;
            button_ok.Text = "OK";
            button_ok.DialogResult = DialogResult.OK;
            button_ok.SetBounds(236, 186, 75, 23);
            button_cancel.Text = "Cancel";
            button_cancel.DialogResult = DialogResult.Cancel;
            button_cancel.SetBounds(317, 186, 75, 23);
            button_ok.Anchor = button_cancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            Controls.AddRange(new Control[] { grid_values, button_ok, button_cancel });
            AcceptButton = button_ok;
            CancelButton = button_cancel;
            FormBorderStyle = FormBorderStyle.SizableToolWindow;
            ShowInTaskbar = false;
            Text = "Report Variables";
        }

        public IPropertySet Values
        {
            get
            {
                // Commits a cell that is still being edited, so its last typed value is read below
                // instead of being lost.
                grid_values.EndEdit();
                // An empty or cleared value cell gives null, which is stored as an empty string.
                foreach (DataGridViewRow row in grid_values.Rows)
                    m_ipValues.SetProperty((string)row.Cells[0].Value, row.Cells[1].Value ?? "");
                return m_ipValues;
            }
            set
            {
                m_ipValues = value;
                object names, values;
                // GetAllProperties returns two parallel arrays typed as object, so index i of
                // names matches index i of values.
                value.GetAllProperties(out names, out values);
                // Clearing first stops rows from an earlier set from remaining when Values is set
                // again.
                grid_values.Rows.Clear();
                for (int i = 0; i < ((object[])names).Length; i++)
                    grid_values.Rows.Add(((object[])names)[i], ((object[])values)[i]);
            }
        }
    }
}
