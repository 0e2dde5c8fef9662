/*
 * Reassigns the jobs selected in the current job view to a user or group picked in AssignJobsForm.
 * Attach reads the user's privileges once. The Enabled getter caches the view panel, and OnClick
 * works on that cached panel, so Enabled must have run before a click. Each selected job is either
 * skipped and flagged, or given the new assignment, logged and notified if the assignee changed,
 * and stored. A failure on one job shows a warning and the loop goes on to the next.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

using ESRI.ArcGIS.esriSystem;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
namespace ESRI.ArcGIS.JTXUI.Commands
{
	internal class AssignJobsCommand : BaseCommand
	{
        #region Class Variables

        /// <summary>
        /// Set once in Attach; while false, Enabled always returns false.
        /// </summary>
        private bool m_bCanAssignAnyJob;
        /// <summary>
        /// When false, OnClick skips any job with one or more holds.
        /// </summary>
        private bool m_bCanUpdateHeldJob;
        /// <summary>
        /// Replaced by Enabled whenever the application's view panel is a different object; becomes
        /// null if that panel is not an IJTXJobViewPanel.
        /// </summary>
        private IJTXJobViewPanel m_ipJobViewPanel;
        #endregion
        public AssignJobsCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.Commands.AssignJobsCommand";
            m_strCaption = Properties.Resources.CaptionAssignSelectedJobs;
            m_strToolTip = Properties.Resources.CaptionAssignSelectedJobs;
			m_bEnabled = false;

            SetIcon(Properties.Resources.ChangeAssignment16);
		}
        public override void Attach(object initData)
        {
            base.Attach(initData);

            List<string> sPrivileges = ConfigurationCache.GetPrivileges();
            m_bCanAssignAnyJob = sPrivileges.Contains(Constants.PRIV_ASSIGN_ANY_JOB);
            m_bCanUpdateHeldJob = ConfigurationCache.HasPrivilege(Constants.PRIV_CAN_UPDATE_PROPS_FOR_HELD_JOBS);
        }

        public override void OnClick()
        {
            // Dialog defaults: with exactly one job selected the form starts from that job's
            // assignee and type, otherwise it starts from user type and no assignee.
            jtxAssignmentType eAssignmentType = jtxAssignmentType.jtxAssignTypeUser;
            string strAssignedTo = null;
            if (m_ipJobViewPanel.SelectedJobs.Count == 1)
            {
                strAssignedTo = m_ipJobViewPanel.SelectedJobs[0].AssignedTo;
                eAssignmentType = m_ipJobViewPanel.SelectedJobs[0].AssignedType;
            }

            Forms.AssignJobsForm ipForm = new Forms.AssignJobsForm(m_pApplication.CurrentDatabase, eAssignmentType, strAssignedTo);
            if (ipForm.ShowDialog() == DialogResult.OK)
            {
                List<IJTXJob> iJobs = m_ipJobViewPanel.SelectedJobs;
                bool bJobNotUpdated = false;
                foreach (IJTXJob iJob in iJobs)
                {
                    try
                    {
                        // A job is skipped and flagged when it has holds and the held-job
                        // privilege is missing, is completed, or has a non-empty UnavailableBy;
                        // for example, a job with 2 holds is skipped unless m_bCanUpdateHeldJob is
                        // true.
                        if ((((IJTXJobHolds)iJob).Holds.Count > 0 && !m_bCanUpdateHeldJob) || iJob.Stage == jtxJobStage.jtxJobStageCompleted
                            || !string.IsNullOrEmpty(((IJTXJob5)iJob).UnavailableBy))
                        {
                            bJobNotUpdated = true;
                            continue;
                        }

                        string sOrigAssignedTo = iJob.AssignedTo;
                        iJob.AssignedTo = ipForm.AssignedTo;
                        iJob.AssignedType = ipForm.AssignmentType;

                        // Only a changed assignee string is logged and notified; a change of type
                        // alone is stored without a log entry.
                        if (sOrigAssignedTo != iJob.AssignedTo)
                        {
                            IJTXActivityType activityType = ConfigurationCache.GetActivityType(Constants.ACTTYPE_ASSIGN_JOB);
                            // With no such activity type configured, no log entry is written but
                            // the notification is still sent.
                            if (activityType != null)
                            {
                                IPropertySet props = new PropertySetClass();
                                props.SetProperty(Constants.OVERRIDE_ASSIGNED_MODE, Constants.OVERRIDE_ASSIGNED_MODE_MANU);
                                iJob.LogJobAction(activityType, props, "");
                            }
                            JobUtilities.SendNotification(Constants.NOTIF_JOB_ASSIGNED, m_pApplication.CurrentDatabase, iJob, null);
                        }
                        // Runs for every job that was not skipped, even when nothing changed.
                        iJob.Store();
                    }
                    catch (System.Exception ex)
                    {
                        // Jobs stored earlier in the loop keep their new assignment; the loop
                        // continues with the next job.
                        MessageBox.Show(ex.Message, String.Format(Properties.Resources.ErrorAssigningJob, iJob.ID.ToString(), iJob.Name),
                            MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    }
                }

                // A single message covers all skipped jobs, whatever the reason each was skipped.
                if (bJobNotUpdated)
                {
                    MessageBox.Show(Properties.Resources.UnableToUpdate);
                }
            }
        }

		public override bool Enabled
		{
            get
            {
                // Reference comparison: the cache is refreshed only when the application hands out
                // a different panel object.
                if (!ReferenceEquals(m_ipJobViewPanel, m_pApplication.CurrentView.ViewPanel))
                {
                    m_ipJobViewPanel = m_pApplication.CurrentView.ViewPanel as IJTXJobViewPanel;
                }

                if (m_bCanAssignAnyJob && m_pApplication.CurrentView is IJTXJobView)
                {
                    List<IJTXJob> iJobs = this.m_ipJobViewPanel.SelectedJobs;
                    // Only the first selected job is checked here; OnClick repeats the checks for
                    // each job.
                    if (iJobs != null && iJobs.Count > 0 && iJobs[0].Stage != jtxJobStage.jtxJobStageCompleted && 
                        string.IsNullOrEmpty(((IJTXJob5)iJobs[0]).UnavailableBy))
                    {
                        return true;
                    }
                }
                return false;
            }
        }
    }
}
