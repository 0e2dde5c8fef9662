/*
 * Shows a job's place in the job hierarchy as a grid-style tree. It builds the chain of ancestors
 * above the given job, lists that job's direct children, and loads deeper levels only when a node
 * is first expanded. ShowJobRelationships has to be called before the tree is used: it stores the
 * application and database that the event handlers rely on, then subscribes to database-change and
 * job-deleted events. Selecting a node either highlights the job in the open results panels or,
 * after the user confirms, replaces those results with a query for that job. The form closes
 * itself when the database changes or a job is deleted, and unsubscribes when it closes.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;
using Infragistics.Win.UltraWinTree;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    public class JobRelationshipViewer : Form
    {
        private IJTXApplication m_ipApplication;
        private IJTXDatabase m_ipDatabase;
        /// <summary>
        /// The handler delegates are created once so that FormClosed can remove the same instances
        /// that ShowJobRelationships added.
        /// </summary>
        private OnDatabaseChangedEventHandler m_pOnDBChanged = null;
        /// <summary>
        /// Stays null unless the current results panel implements IJTXJobResultsPanel2; only then
        /// is a job-deleted handler attached.
        /// </summary>
        private IJTXJobResultsPanel2 m_ipJobResults2 = null;
        private OnJobDeletedEventHandler m_pOnJobDeleted = null;

        private IContainer components = null;
        private UltraTree ultraJobTreeViewer;

        public JobRelationshipViewer()
        {
            InitializeComponent();

            this.ultraJobTreeViewer.AfterExpand += new AfterNodeChangedEventHandler(ultraJobTreeViewer_AfterExpand);
            this.ultraJobTreeViewer.AfterSelect += new AfterNodeSelectEventHandler(ultraJobTreeViewer_AfterSelect);
            // The delegates are created here but only attached in ShowJobRelationships, because
            // m_ipApplication is still null at construction.
            this.m_pOnDBChanged = new OnDatabaseChangedEventHandler(m_ipApplication_OnDatabaseChanged);
            this.m_pOnJobDeleted = new OnJobDeletedEventHandler(this.ipJobResults2_OnJobDeleted);
        }

        void ultraJobTreeViewer_AfterSelect(object sender, Infragistics.Win.UltraWinTree.SelectEventArgs e)
        {
            try
            {
                // Only a single-node selection does anything; multi-select or a cleared selection
                // is ignored.
                if (e.NewSelections.Count == 1)
                {
                    UltraTreeNode node = e.NewSelections[0];
                    string strName = node.Text;
                    // Tag holds the job set when the node was built; a node without one makes
                    // ipJob.ID throw, and the outer catch swallows it.
                    IJTXJob ipJob = node.Tag as IJTXJob;

                    IJTXJobViewPanel ipJobView = m_ipApplication.CurrentView.ViewPanel as IJTXJobViewPanel;
                    // If the job is already in the current results, it is just selected in every
                    // results panel and no query runs.
                    if (ipJobView.CurrentResults.JobIDs.Contains(ipJob.ID))
                    {
                        foreach (IJTXJobResultsPanel ipJobResults in ipJobView.JobResultsPanels)
                        {
                            List<IJTXJob> aJobs = new List<IJTXJob>();
                            aJobs.Add(ipJob);
                            ipJobResults.SetSelectedJobs(aJobs);
                        }
                        return;
                    }

                    // The query below replaces the user's current results, so the user must
                    // confirm first.
                    DialogResult answer = MessageBox.Show(Resources.JobRelationshipQueryWarning, Resources.Warning, MessageBoxButtons.OKCancel);
                    if (answer == DialogResult.Cancel)
                        return;

                    //Because the job results for the job viewer is a flat query (no inner join), the new results 
                    //is going to be one big table of jobs vs graphics.
                    IJTXQuery ipQuery = m_ipApplication.CurrentDatabase.CreateQuery();

                    ipQuery.FieldNames = Resources.JobRelationshipQueryFields;
                    ipQuery.FieldDescriptions = Resources.JobRelationshipQueryFieldDescriptions;
                    ipQuery.Tables = m_ipApplication.CurrentDatabase.QualifyDatasetName(Constants.JTX_JOBS_TABLE);
                    // Single quotes are doubled so they stay inside the SQL string literal, e.g.
                    // A'B becomes A''B.
                    string strJobName = ipJob.Name == null ? null : ipJob.Name.Replace("'", "''");
                    // The workspace-specific literal marker opens the string and a closing quote
                    // is appended, so the query matches by name and returns every job with that
                    // name.
                    ipQuery.WhereClause = Constants.FIELD_JOBNAME + "=" + JTXUtilities.GetLiteralMarker(m_ipApplication.CurrentDatabase.JTXWorkspace) + strJobName + "'";

                    IJTXQueryResults ipNewResults = new JTXQueryResults(m_ipApplication);
                    try
                    {
                        // If evaluation fails, the method returns and the current results are left
                        // untouched.
                        ipNewResults.XML = ipQuery.EvaluateXML();
                    }
                    catch (Exception)
                    {
                        return; //Not sure of the cause of the error, exit.
                    }

                    if (m_ipApplication.CurrentView.ViewPanel is IJTXJobViewPanel)
                    {
                        ((IJTXJobViewPanel)m_ipApplication.CurrentView.ViewPanel).SetJobResults(ipNewResults);
                    }
                }
            }
            catch (Exception)
            {
            }
        }

        void ultraJobTreeViewer_AfterExpand(object sender, Infragistics.Win.UltraWinTree.NodeEventArgs e)
        {
            if (e.TreeNode == null)
                return;

            UltraTreeNode node = e.TreeNode;
            string strMsg = string.Format(Resources.RetrievingChildJobs, node.Text);

            // A node is populated only while its sole child is the loading placeholder, whose key
            // is the RetrievingChildJobs message built from the job name. Once real children
            // replace it, later expansions skip this block.
            if (node.Nodes.Count == 1 && node.Nodes[0].Key == strMsg)
            {
                try
                {
                    this.Cursor = Cursors.WaitCursor;

                    // The placeholder is removed before the real children are added.
                    node.Nodes.Clear();

                    IJTXJob ipParentJob = node.Tag as IJTXJob;
                    int[] childJobsIDs = ipParentJob.ChildJobs;

                    IJTXJobSet ipChildJobs = m_ipDatabase.JobManager.GetJobs(ref childJobsIDs);
                    for (int i = 0; i < ipChildJobs.Count; i++)
                    {
                        IJTXJob ipJob = ipChildJobs[i];
                        // Each child's key is its job ID as a string, matching the keys used in
                        // ShowJobRelationships.
                        UltraTreeNode ipNewNode = node.Nodes.Add(ipJob.ID.ToString(), ipJob.Name);
                        ipNewNode.Expanded = false;
                        ipNewNode.Tag = ipJob;
                        int[] arrChildJobs = ipJob.ChildJobs;
                        // Each child that has children of its own gets its own placeholder, so one
                        // more level loads on each first expand.
                        if (arrChildJobs != null && arrChildJobs.Length > 0)
                        {
                            string strLoadingMessage = string.Format(Resources.RetrievingChildJobs, ipJob.Name);
                            UltraTreeNode pLoadingNode = ipNewNode.Nodes.Add(strLoadingMessage);
                            pLoadingNode.Tag = null;
                        }
                    }

                    return;
                }
                catch (Exception)
                {
                    return;
                }
                finally
                {
                    // The wait cursor is reset here whether loading succeeded, returned early or
                    // threw.
                    this.Cursor = Cursors.Default;
                }
            } 
        }

        /// <summary>
        /// Must be called before the form is used; the tree and the event handlers depend on the
        /// application and database stored here.
        /// </summary>
        public void ShowJobRelationships(IJTXApplication ipApplication, IJTXDatabase ipDatabase, IJTXJob ipJob)
        {
            m_ipApplication = ipApplication;
            m_ipDatabase = ipDatabase;
            m_ipApplication.OnDatabaseChanged += m_pOnDBChanged;
            if (m_ipApplication.CurrentView.ViewPanel is IJTXJobViewPanel)
            {
                IJTXJobViewPanel jobViewPanel = (IJTXJobViewPanel)m_ipApplication.CurrentView.ViewPanel;
                if (jobViewPanel.CurrentJobResultsPanel is IJTXJobResultsPanel2)
                {
                    m_ipJobResults2 = (IJTXJobResultsPanel2)jobViewPanel.CurrentJobResultsPanel;
                    m_ipJobResults2.OnJobDeleted += m_pOnJobDeleted;
                }
            }

            ultraJobTreeViewer.Nodes.Clear();

            UltraTreeNode ipCurrentParent = new UltraTreeNode(ipJob.ID.ToString(), ipJob.Name);
            ipCurrentParent.Tag = ipJob;
            // The given job's node starts expanded so its children show right away.
            ipCurrentParent.Expanded = true;

            UltraTreeNode ipNewParent = ipCurrentParent;
            int iParentJobID = ipJob.ParentJob;
            // Walks up the ParentJob links while the ID is positive, wrapping the current top node
            // under a new parent node each time. For example, job 30 with parent 20, whose parent
            // is 10, whose parent is 0, gives the chain 10 → 20 → 30.
            while (iParentJobID > 0)
            {
                IJTXJob ipParentJob = ipDatabase.JobManager.GetJob(iParentJobID);

                UltraTreeNode ipParentNode = new UltraTreeNode(ipParentJob.ID.ToString(), ipParentJob.Name);
                ipParentNode.Nodes.Add(ipNewParent);
                ipNewParent = ipParentNode;
                ipNewParent.Expanded = true;
                ipNewParent.Tag = ipParentJob;

                iParentJobID = ipParentJob.ParentJob;
            }

            // Only the topmost ancestor is added as a root; the rest hang beneath it.
            ultraJobTreeViewer.Nodes.Add(ipNewParent);

            int[] childJobsIDs = ipJob.ChildJobs;
            if (childJobsIDs != null && childJobsIDs.Length > 0)
            {
                IJTXJobSet ipChildJobs = ipDatabase.JobManager.GetJobs(ref childJobsIDs);
                int iSetCount = ipChildJobs.Count;
                for (int i = 0; i < iSetCount; i++)
                {
                    IJTXJob ipJob2 = ipChildJobs[i];
                    // Children go under the given job's node, not under the root.
                    UltraTreeNode ipNewNode = ipCurrentParent.Nodes.Add(ipJob2.ID.ToString(), ipJob2.Name);
                    ipNewNode.Expanded = false;
                    ipNewNode.Tag = ipJob2;

                    int[] arrChildJobs = ipJob2.ChildJobs;
                    string strLoadingMessage = string.Format(Resources.RetrievingChildJobs, ipJob2.Name);
                    try
                    {
                        // Adds one placeholder per child that has its own children, so AfterExpand
                        // can load them on demand.
                        if (arrChildJobs != null && arrChildJobs.Length > 0 && !ipNewNode.Nodes.Contains(strLoadingMessage))
                        {
                            UltraTreeNode pLoadingNode = ipNewNode.Nodes.Add(strLoadingMessage);
                            pLoadingNode.Tag = null;
                        }
                    }
                    catch (Exception)
                    {
                    }
                }
            }

            // The lookup by job-ID key finds the given job's node however deep it sits, then
            // selects and activates it.
            UltraTreeNode selectedNode = ultraJobTreeViewer.GetNodeByKey(ipJob.ID.ToString());
            if (selectedNode != null)
            {
                selectedNode.Selected = true;
                ultraJobTreeViewer.ActiveNode = selectedNode;
            }
            
            // The form is shown modeless, so the caller continues at once.
            Show();
        }

        void m_ipApplication_OnDatabaseChanged(DatabaseEventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        private void ipJobResults2_OnJobDeleted(object sender, JobDeletedEventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Removes the handlers that ShowJobRelationships added; the job-deleted handler is removed
        /// only if it was attached.
        /// </summary>
        private void JobRelationshipViewer_FormClosed(object sender, FormClosedEventArgs e)
        {
            m_ipApplication.OnDatabaseChanged -= m_pOnDBChanged;
            if (m_ipJobResults2 != null)
                m_ipJobResults2.OnJobDeleted -= m_pOnJobDeleted;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            UltraTreeColumnSet jobNameColumnSet = new UltraTreeColumnSet();
            UltraTreeColumnSet assignedToColumnSet = new UltraTreeColumnSet();
            UltraTreeColumnSet dueDateColumnSet = new UltraTreeColumnSet();
            UltraTreeColumnSet rootColumnSet = new UltraTreeColumnSet();
            ComponentResourceManager resources = new ComponentResourceManager(typeof(JobRelationshipViewer));
            this.ultraJobTreeViewer = new UltraTree();
            ((ISupportInitialize)(this.ultraJobTreeViewer)).BeginInit();
            this.SuspendLayout();
            // 
            // ultraJobTreeViewer
            // 
            jobNameColumnSet.Key = "Job Name";
            assignedToColumnSet.Key = "Assigned To";
            dueDateColumnSet.Key = "Due Date";
            this.ultraJobTreeViewer.ColumnSettings.ColumnSets.Add(jobNameColumnSet);
            this.ultraJobTreeViewer.ColumnSettings.ColumnSets.Add(assignedToColumnSet);
            this.ultraJobTreeViewer.ColumnSettings.ColumnSets.Add(dueDateColumnSet);
            this.ultraJobTreeViewer.ColumnSettings.RootColumnSet = rootColumnSet;
            resources.ApplyResources(this.ultraJobTreeViewer, "ultraJobTreeViewer");
            this.ultraJobTreeViewer.Name = "ultraJobTreeViewer";
            this.ultraJobTreeViewer.ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.Grid;
            // 
            // JobRelationshipViewer
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = AutoScaleMode.Font;
            this.Controls.Add(this.ultraJobTreeViewer);
            this.Name = "JobRelationshipViewer";
            this.ShowIcon = false;
            this.FormClosed += new FormClosedEventHandler(this.JobRelationshipViewer_FormClosed);
            ((ISupportInitialize)(this.ultraJobTreeViewer)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
