/*
 * Rebuilds the workflow of each selected job after a yes/no confirmation. Jobs the current user
 * cannot rework are skipped, and each kind of skip is reported once at the end. Each job is
 * checked in order for assignment to the current user, an open stage and availability; the first
 * check that fails logs a message and moves on to the next job. Exceptions are shown in a message
 * box and logged rather than propagated. With exactly one job selected, the job panels are
 * reloaded afterwards.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Commands.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
  public class RecreateWorkflowCommand : BaseCommand
  {
    /// <summary>
    /// Privilege flag cached in Attach; it stays false if the configuration cache was not
    /// initialized at that point.
    /// </summary>
    private bool m_bCanRecreateWorkflow;

    public RecreateWorkflowCommand()
    {
      m_strName = "ESRI.ArcGIS.JTXUI.Commands.RecreateWorkflowCommand";
      m_strCaption = Resources.CaptionRecreateWorkflow;
      m_strToolTip = Resources.TipRecreateWorkflow;
      SetIcon(Resources.RecreateWorkflow16);
    }

    public override void Attach(object initData)
    {
      base.Attach(initData);

      if (ConfigurationCache.IsInitialized)
      {
        m_bCanRecreateWorkflow = ConfigurationCache.CurrentUserHasPrivilege(Constants.PRIV_CAN_RECREATE_WORKFLOW);
      }
    }

    public override void OnClick()
    {
      IJTXDatabase db = m_pApplication.CurrentDatabase;

      try
      {
        if (MessageBox.Show(Resources.RecreateWorkflowConfirm, Resources.RecreateWorkflowConfirmTitle, MessageBoxButtons.YesNo) == DialogResult.Yes)
        {
          // One flag per skip reason, so several skipped jobs of the same kind produce a single
          // warning.
          bool bNotAssigned = false, bDoneWorking = false, bReason = false;

          IJTXJobViewPanel jobViewPanel = (IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel;
          List<IJTXJob> jobs = jobViewPanel.SelectedJobs;

          foreach (IJTXJob4 job in jobs)
          {
            // A job passes only when its assignment type is user and the assigned name matches the
            // current system user, ignoring case.
            if (job.AssignedType != jtxAssignmentType.jtxAssignmentTypeUser || !(job.AssignedTo.Equals(ConfigurationCache.GetCurrentSystemUser(false), StringComparison.OrdinalIgnoreCase)))
            {
              bNotAssigned = true;
              db.LogMessage(4, 1000, "Can not recreate workflow for job " + job.Name + " as it is not assigned to " + ConfigurationCache.GetCurrentSystemUser(false));
              continue;
            }

            // Both closed and completed jobs are skipped, whereas Enabled rules out only a closed
            // first job.
            if (job.Stage == jtxJobStage.jtxJobStageClosed || job.Stage == jtxJobStage.jtxJobStageCompleted)
            {
              bDoneWorking = true;
              db.LogMessage(4, 1000, "Can not recreate workflow for job " + job.Name + " as it is closed or completed");
              continue;
            }

            //check for job availability
            if (!string.IsNullOrEmpty(((IJTXJob5)job).UnavailableBy))
            {
              bReason = true;
              db.LogMessage(4, 1000, "Can not recreate workflow for job " + job.Name + " as it is unavailable");
              continue;
            }

            db.LogMessage(5, 1000, "Recreating workflow for job " + job.Name);
            // Passes the cached AutoCommitWorkflow setting through, then records a comment action
            // for the job.
            job.RecreateWorkflow(ConfigurationCache.AutoCommitWorkflow);
            JobUtilities.LogJobAction(db, (IJTXJob)job, "Comment", Resources.RecreateWorkflowComment, null);
          }

          if (bNotAssigned)
          {   // show a warning message indicating why no workflow was recreated
            MessageBox.Show(Resources.RecreateWorkflowNotAssigned, Resources.Warning, MessageBoxButtons.OK, MessageBoxIcon.Warning);
          }

          if (bDoneWorking)
          {  // show a warning message indicating why no workflow was recreated
            MessageBox.Show(Resources.RecreateWorkflowDoneWorking, Resources.Warning, MessageBoxButtons.OK, MessageBoxIcon.Warning);
          }

          if (bReason)
          {  // show a warning message indicating why no workflow was recreated
            MessageBox.Show(Resources.RecreateWorkflowUnavailableJobs, Resources.Warning, MessageBoxButtons.OK, MessageBoxIcon.Warning);
          }

          // reload the workflow tabs
          if (jobs.Count == 1)
          {
            foreach (IJTXJobPanel jobPanel in jobViewPanel.JobPanels)
            {
              if (jobPanel is IJTXWorkflowPanel)
                ((IJTXWorkflowPanel)jobPanel).ReloadWorkflow(jobs[0]);
              else
                jobPanel.SetJob(jobs[0]);
            }
          }
        }
      }
      catch (Exception ex)
      {
        // Errors are shown and logged here, so a failure partway through leaves the earlier jobs
        // already recreated.
        MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
        db.LogMessage(3, 500, ex.Message);
      }
    }

    public override bool Enabled
    {
      get
      {
        if (m_pApplication.CurrentView is IJTXJobView && m_bCanRecreateWorkflow)
        {
          List<IJTXJob> jobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;
          // Only the first selected job is checked here; the other jobs are screened inside
          // OnClick.
          if (jobs != null && jobs.Count > 0 && jobs[0].Stage != jtxJobStage.jtxJobStageClosed && string.IsNullOrEmpty(((IJTXJob5)jobs[0]).UnavailableBy))
            return true;
        }
        return false;
      }
    }
  }
}
