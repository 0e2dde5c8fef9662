/*
 * A fixed-size dialog with one text box for a workflow name; Enter acts as OK and Escape as
 * Cancel.
 */
using System.Drawing;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXExt
{
    /// <summary>
    /// Asks the name of the new task-assistant workflow record.
    /// </summary>
    public class StoreNewTAWorkflowDialog : Form
    {
        private readonly TextBox txtAlias = new TextBox { Location = new Point(12, 30), Width = 260 };

        public StoreNewTAWorkflowDialog()
        {
            Text = Properties.Resources.TAMStoreWorkflowCaption;
            ClientSize = new Size(284, 96);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterParent;
            Button btnOK = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(116, 62) };
            Button btnCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new Point(197, 62) };
            Controls.AddRange(new Control[] { new Label { Text = "Workflow name:", Location = new Point(12, 10), AutoSize = true }, txtAlias, btnOK, btnCancel });
            AcceptButton = btnOK;
            CancelButton = btnCancel;
        }

        /// <summary>
        /// Returns the text exactly as typed, possibly empty or untrimmed, whichever button closed
        /// the dialog, so DialogResult is what tells whether it was confirmed.
        /// </summary>
        public string NewAliasName => txtAlias.Text;
    }
}
