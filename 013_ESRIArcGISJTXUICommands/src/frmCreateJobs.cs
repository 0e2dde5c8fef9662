/*
 * Lets the user pick a job type, a count from 1 to 100 and an optional assignee, then creates that
 * many jobs in the application's current database when OK is clicked. Each created job is kept in
 * m_jobs. UpdateApplicationQuery later turns that list into a query by job ID and pushes the
 * results into the job view panel, so it only has jobs to show after ok_Click has run. The
 * one-argument constructor passes -1 as the parent job ID.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Commands.Properties;
using ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Creates jobs of the job type picked in the tree, each a child of the parent job when one is given, and can
    /// then show them in the application's job view.
    /// </summary>
    public class frmCreateJobs : Form
    {
        private readonly IJTXApplication m_ipApplication;
        private readonly int m_parentJobID;
        /// <summary>
        /// Filled in creation order by ok_Click, each job right after its Store call, and never
        /// cleared, so it also keeps the jobs stored before a failure.
        /// </summary>
        private readonly List<IJTXJob> m_jobs = new List<IJTXJob>();
        private readonly JobTypeTree jobTypeTree;
        /// <summary>
        /// Bounded to 1..100; its decimal Value sets how many times ok_Click loops.
        /// </summary>
        private readonly NumericUpDown numJobs = new NumericUpDown { Name = "numJobs", Minimum = 1, Maximum = 100, Bounds = new Rectangle(120, 228, 60, 20) };
        private readonly AssignmentControl assignmentControl = new AssignmentControl { Name = "assignmentControl", Bounds = new Rectangle(120, 254, 250, 24) };

        public frmCreateJobs(IJTXApplication ipApplication) : this(ipApplication, -1)
        {
        }

        public frmCreateJobs(IJTXApplication ipApplication, int parentJobID)
        {
            m_ipApplication = ipApplication;
            m_parentJobID = parentJobID;
            // The configuration manager is cast to IJTXConfiguration to reach the job type set,
            // whose items are copied into the list that JobTypeTree takes.
            IJTXJobTypeSet types = ((IJTXConfiguration)ipApplication.CurrentDatabase.ConfigurationManager).JobTypes;
            List<IJTXJobType> jobTypes = new List<IJTXJobType>();
            for (int i = 0; i < types.Count; i++)
                jobTypes.Add(types[i]);
            jobTypeTree = new JobTypeTree(jobTypes) { Name = "jobTypeTree", Bounds = new Rectangle(10, 28, 360, 190) };
            assignmentControl.AttachAsJobMode(ipApplication.CurrentDatabase, null);

            // Only a positive parent ID gets the child-jobs caption with that ID formatted in; 0
            // and the default -1 both get the plain caption.
            Text = parentJobID > 0 ? string.Format(Resources.CaptionCreateChildJobs, parentJobID) : Resources.CaptionCreateJobs;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            ClientSize = new Size(380, 325);
            Button ok = new Button { Name = "ok", Text = Resources.OK, Bounds = new Rectangle(214, 292, 75, 23) };
            Button cancel = new Button { Name = "cancel", Text = Resources.Cancel, Bounds = new Rectangle(295, 292, 75, 23), DialogResult = DialogResult.Cancel };
            // OK has no DialogResult of its own, so the form stays open until ok_Click sets one; a
            // warning or an error leaves the form open.
            ok.Click += ok_Click;
            Controls.AddRange(new Control[]
            {
                new Label { Text = Resources.LabelJobType, Bounds = new Rectangle(10, 8, 360, 18) }, jobTypeTree,
                new Label { Text = Resources.LabelNumberOfJobs, Bounds = new Rectangle(10, 230, 110, 18) }, numJobs,
                new Label { Text = Resources.LabelAssignTo, Bounds = new Rectangle(10, 258, 110, 18) }, assignmentControl, ok, cancel
            });
            AcceptButton = ok;
            CancelButton = cancel;
        }

        /// <summary>
        /// Each job is created, assigned, stored, given its status, logged and notified, as a cloned job is.
        /// </summary>
        private void ok_Click(object sender, EventArgs e)
        {
            // With no job type selected, the user is warned and nothing is created.
            IJTXJobType jobType = jobTypeTree.SelectedJobType;
            if (jobType == null)
            {
                MessageBox.Show(this, Resources.SelectJobType, Text, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            IJTXDatabase database = m_ipApplication.CurrentDatabase;
            try
            {
                // With numJobs at 3, the loop runs for i = 0, 1 and 2 and creates three jobs; each
                // job is stored before its status update, log entry and notification.
                for (int i = 0; i < numJobs.Value; i++)
                {
                    IJTXJob job = ((IJTXJobManager2)database.JobManager).CreateJob(jobType, m_parentJobID, ConfigurationCache.AutoCommitWorkflow);
                    // Choosing unassigned leaves the new job's assignment as CreateJob set it.
                    if (assignmentControl.AssignedType != jtxAssignmentType.jtxAssignmentTypeUnassigned)
                    {
                        job.AssignedType = assignmentControl.AssignedType;
                        job.AssignedTo = assignmentControl.AssignedTo;
                    }
                    job.Store();
                    // Added right after Store, so a job whose later status, log or notification
                    // step throws is still listed.
                    m_jobs.Add(job);
                    JobUtilities.UpdateStatusOfJob(database, job, true);
                    JobUtilities.LogJobAction(database, job, Constants.ACTTYPE_CREATE_JOB, "", null);
                    JobUtilities.SendNotification(Constants.NOTIF_JOB_CREATED, database, job, null);
                }
            }
            catch (Exception ex)
            {
                // Any exception ends the loop and shows its message. Jobs already stored stay
                // stored and stay in m_jobs, and the form remains open.
                MessageBox.Show(this, ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            // Reached only after every requested job went through the whole loop.
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Shows the jobs created in the job view, as the results of a query of their IDs.
        /// </summary>
        public void UpdateApplicationQuery()
        {
            IJTXDatabase database = m_ipApplication.CurrentDatabase;
            IJTXQuery query = database.CreateQuery();
            // Builds an IN list on the FIELD_JOBID column from the collected IDs; jobs 12, 13 and
            // 14 give "IN (12,13,14)".
            query.WhereClause = Constants.FIELD_JOBID + " IN (" + string.Join(",", m_jobs.ConvertAll(j => j.ID)) + ")";
            query.FieldNames = "JOB_ID, JOB_ID, JOB_NAME, ASSIGNED_TO, START_DATE, DUE_DATE, DESCRIPTION";
            query.FieldDescriptions = Resources.FieldDescriptions;
            query.Tables = database.QualifyDatasetName(Constants.JTX_JOBS_TABLE);
            // The query is evaluated to XML and loaded into a results object before the current
            // view is checked.
            IJTXQueryResults results = new JTXQueryResults(m_ipApplication);
            results.XML = query.EvaluateXML();
            IJTXJobViewPanel viewPanel = m_ipApplication.CurrentView.ViewPanel as IJTXJobViewPanel;
            // When the current view's panel is not a job view panel, neither the results nor the
            // status message are set.
            if (viewPanel == null)
                return;
            viewPanel.SetJobResults(results);
            // A single job is reported by its ID; any other count is reported as a number of jobs.
            m_ipApplication.StatusMessage = m_jobs.Count == 1 ? string.Format(Resources.JobCreated, m_jobs[0].ID) : string.Format(Resources.NumJobsCreated, m_jobs.Count);
        }
    }
}
