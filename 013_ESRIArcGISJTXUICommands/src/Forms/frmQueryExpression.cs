/*
 * Lets the user write a where clause for a table in a fixed-size dialog. The table's field names
 * fill a list, and double-clicking one puts it into the clause box. OK or Cancel closes the
 * dialog, and the caller then reads the clause text. The list stays empty until Table is set.
 */
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTXUI.Commands.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// Writes a where clause on a table: a double-clicked field of the table is added to the clause.
    /// </summary>
    public class frmQueryExpression : Form
    {
        private readonly ListBox lstFields = new ListBox { Name = "lstFields", Bounds = new Rectangle(10, 28, 380, 100) };
        private readonly TextBox txtWhereClause = new TextBox { Name = "txtWhereClause", Multiline = true, Bounds = new Rectangle(10, 154, 380, 60) };

        public frmQueryExpression()
        {
            Text = Resources.CaptionQueryExpression;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            ClientSize = new Size(400, 257);
            Button ok = new Button { Name = "ok", Text = Resources.OK, Bounds = new Rectangle(234, 224, 75, 23), DialogResult = DialogResult.OK };
            Button cancel = new Button { Name = "cancel", Text = Resources.Cancel, Bounds = new Rectangle(315, 224, 75, 23), DialogResult = DialogResult.Cancel };
            lstFields.DoubleClick += (sender, e) =>
            {
                // A double-click on empty space leaves nothing selected, so nothing is added.
                // Otherwise the name and a trailing space replace the selected text, or go in at
                // the caret, so several names can be added in a row.
                if (lstFields.SelectedItem != null)
                    txtWhereClause.SelectedText = lstFields.SelectedItem + " ";
            };
            Controls.AddRange(new Control[]
            {
                new Label { Text = Resources.LabelFields, Bounds = new Rectangle(10, 8, 380, 18) }, lstFields,
                new Label { Text = Resources.LabelWhereClause, Bounds = new Rectangle(10, 134, 380, 18) }, txtWhereClause, ok, cancel
            });
            AcceptButton = ok;
            CancelButton = cancel;
        }

        /// <summary>
        /// The table the clause is written on; its fields are listed.
        /// </summary>
        public ITable Table
        {
            set
            {
                // Clearing first means setting Table again for another table drops the old names.
                lstFields.Items.Clear();
                for (int i = 0; i < value.Fields.FieldCount; i++)
                    lstFields.Items.Add(value.Fields.get_Field(i).Name);
            }
        }

        /// <summary>
        /// The text as typed; nothing checks it against the table's fields.
        /// </summary>
        public string WhereClause => txtWhereClause.Text;
    }
}
