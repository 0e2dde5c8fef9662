/*
 * Two dialogs for picking job types from a set. The JobTypes setter copies the set into an array
 * and lists each name in the same order, so a list index maps straight back to its array element.
 * The single-pick form reports whether OK closed it and which type is selected; the subclass
 * switches the list to toggle selection and returns every selected type.
 */
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// Lists the job types it is given; OK takes the selected one, any other close sets Canceled.
    /// </summary>
    public class frmChooseJobType : Form
    {
        protected readonly ListBox lstJobTypes = new ListBox { Dock = DockStyle.Fill, IntegralHeight = false };
        protected IJTXJobType[] m_jobTypes = new IJTXJobType[0];

        public frmChooseJobType()
        {
            Text = "Choose Job Type";
            ClientSize = new Size(320, 260);
            StartPosition = FormStartPosition.CenterParent;
            Button btnOK = new Button { Text = "OK", DialogResult = DialogResult.OK };
            Button btnCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel };
            FlowLayoutPanel buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 32, FlowDirection = FlowDirection.RightToLeft };
            // With right-to-left flow, Cancel is added first so it sits at the right edge with OK
            // to its left.
            buttons.Controls.AddRange(new Control[] { btnCancel, btnOK });
            Controls.Add(lstJobTypes);
            Controls.Add(buttons);
            AcceptButton = btnOK;
            CancelButton = btnCancel;
        }

        public IJTXJobTypeSet JobTypes
        {
            set
            {
                m_jobTypes = Enumerable.Range(0, value.Count).Select(i => value[i]).ToArray();
                lstJobTypes.Items.Clear();
                lstJobTypes.Items.AddRange(m_jobTypes.Select(t => (object)t.Name).ToArray());
            }
        }

        /// <summary>
        /// True for any close other than OK, such as Cancel, Escape or the title-bar close button.
        /// </summary>
        public bool Canceled => DialogResult != DialogResult.OK;

        /// <summary>
        /// Null when nothing is selected, for instance after JobTypes has refilled the list.
        /// </summary>
        public IJTXJobType SelectedJobType => lstJobTypes.SelectedIndex < 0 ? null : m_jobTypes[lstJobTypes.SelectedIndex];
    }

    /// <summary>
    /// Lists the job types it is given; any number of them may be selected.
    /// </summary>
    public class frmChooseJobTypes : frmChooseJobType
    {
        public frmChooseJobTypes()
        {
            Text = "Choose Job Types";
            lstJobTypes.SelectionMode = SelectionMode.MultiSimple;
        }

        /// <summary>
        /// An empty array when nothing is selected.
        /// </summary>
        public IJTXJobType[] SelectedTypes => lstJobTypes.SelectedIndices.Cast<int>().Select(i => m_jobTypes[i]).ToArray();
    }
}
