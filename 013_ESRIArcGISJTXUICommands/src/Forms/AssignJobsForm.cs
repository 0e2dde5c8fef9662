using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;

namespace ESRI.ArcGIS.JTXUI.Commands.Forms
{
    public partial class AssignJobsForm : Form
    {
        /// <summary>
        /// Standard Constructor
        /// </summary>
        public AssignJobsForm(IJTXDatabase ipDatabase)
        {
            InitializeComponent();

            assignmentControl.AttachAsOmnipotent(ipDatabase);
        }

        /// <summary>
        /// Constructor that presets the assignment
        /// </summary>
        public AssignJobsForm(IJTXDatabase ipDatabase, jtxAssignmentType assignedType, string strAssignedTo)
            :this(ipDatabase)
        {
            // This runs after the chained constructor, so the control is already attached to the
            // database when the preset is applied.
            assignmentControl.AssignedType = assignedType;

            // A null or empty name leaves the control's own AssignedTo as it is; only the
            // assignment type is preset.
            if (!string.IsNullOrEmpty(strAssignedTo))
            {
                assignmentControl.AssignedTo = strAssignedTo;
            }
        }

        /// <summary>
        /// Get the value that the jobs should be assigned to.
        /// </summary>
        public string AssignedTo
        {
            get { return assignmentControl.AssignedTo; }
        }

        /// <summary>
        /// Get the type of assignment for the jobs.
        /// </summary>
        public jtxAssignmentType AssignmentType
        {
            get { return assignmentControl.AssignedType; }
        }

        #region Event Handlers
        private void button_okay_Click(object sender, EventArgs e)
        {
            // The OK button has no DialogResult set in the designer, so the result is set here
            // before closing.
            DialogResult = DialogResult.OK; 
            Close();
        }

        private void button_cancel_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel; 
            Close();
        }
        #endregion
    }
}
