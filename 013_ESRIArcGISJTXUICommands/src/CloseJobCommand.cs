using System;
using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Commands.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
  /// <summary>
  /// Closes the selected jobs. A single job gets detailed checks and prompts, several jobs get one
  /// confirmation, and unavailable jobs are skipped and reported.
  /// </summary>
  class CloseJobCommand:BaseCommand
  {
    private bool m_canCloseJob;

    public CloseJobCommand()
    {
      m_strName = "ESRI.ArcGIS.JTXUI.Commands.CloseJobCommand";
      m_strCaption = Resources.CaptionCloseJob;
      m_strToolTip = Resources.CaptionCloseJob;
      SetIcon(Resources.cmd_close_job);
    }

    public override void Attach(object initData)
    {
      base.Attach(initData);

      m_canCloseJob = ConfigurationCache.GetPrivileges().Contains(Constants.PRIV_CLOSE_JOB);
    }

    public override void OnClick()
    {
      List<IJTXJob> jobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;

      // With one job selected, every early return below leaves the job open. Falling through to
      // the loop is what actually closes it.
      if (jobs.Count == 1) // Asking to close jobs should only occurr when one job is selected (otherwise will throw exception
      {
        IJTXJob job = jobs[0];
        if (job.Stage == jtxJobStage.jtxJobStageClosed)
        {
          MessageBox.Show(Resources.JobAlreadyClosed);
          return;
        }

        //check for job availability
        if (!string.IsNullOrEmpty(((IJTXJob5)job).UnavailableBy))
        {
          MessageBox.Show(Resources.UnableCloseUnavailableJob);
          return;
        }
        // A job that cannot close is reported and left as it is, like the closed and unavailable ones.
        if (job.CanClose())
        {
          if (m_pApplication.CurrentView.ViewPanel.IsDirty)
          {
            // Inform the user that the current edits (possibly) made by the user (as opposed to moving steps when
            // their status changes) will be saved when the job is closed. If the user does not want that, then the job
            // should not be closed.
            if (MessageBox.Show(string.Format(Resources.CloseJobSaveWarning, job.Name), Resources.CloseJobCaption, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) == DialogResult.Cancel)
              return;

            // If the user does not cancel, save the changes first so that any changes in the DMs (from steps moving
            // for example) are applied first, and then close the job.
            m_pApplication.CurrentView.ViewPanel.Save();
          }
          else if (MessageBox.Show(string.Format(Resources.CloseJobWarning, job.Name), Resources.CloseJobCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) == DialogResult.No)
            return;
        }
        else
        {
          MessageBox.Show(Resources.UnableCloseJob, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
          return;
        }
      }
      else if (jobs.Count > 1)
      {
        if (MessageBox.Show(Resources.CloseMultipleJobWarning, Resources.CloseJobCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) == DialogResult.No)
          return;
      }

      // The single-job path has already rejected unavailable jobs, so this flag only ends up set
      // when several jobs are selected.
      bool unavailable = false; ;
      foreach (IJTXJob job in jobs)
      {
        // Closed jobs and jobs that cannot close are skipped without any message. Only unavailable
        // jobs are reported, after the loop.
        if (job.CanClose() && job.Stage != jtxJobStage.jtxJobStageClosed)
        {
          if (!string.IsNullOrEmpty(((IJTXJob5)job).UnavailableBy))
          {
            unavailable = true;
            continue;
          }

          job.Close();

          // Assign job status if autoassignstatus is on
          if (ConfigurationCache.AutoStatusAssign)
          {
            // The status update runs after Close so the assigned status reflects the closed stage.
            JobUtilities.UpdateStatusOfJob(this.m_pApplication.CurrentDatabase, job, true);
          }
          JobUtilities.LogJobAction(m_pApplication.CurrentDatabase, job, Constants.ACTTYPE_CLOSE_JOB, "", null);
          JobUtilities.SendNotification(Constants.NOTIF_JOB_CLOSED, m_pApplication.CurrentDatabase, job, null);
        }
      }
      if (unavailable)
      {
        MessageBox.Show(Resources.UnableCloseUnavailableJobs, Resources.Warning, MessageBoxButtons.OK, MessageBoxIcon.Warning);
      }
      // This status message is set even when jobs were skipped or none were closed.
      m_pApplication.StatusMessage = Resources.JobClosed;
      // Job panels are refreshed only for a single selection, the case where they show that job's
      // details.
      if (jobs.Count == 1 && (m_pApplication.CurrentView != null) && (m_pApplication.CurrentView.ViewPanel != null))
      {
        IJTXJobViewPanel v = (IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel;
        if (v != null)
        {
          foreach (IJTXJobPanel panel in v.JobPanels)
          {
            panel.RefreshJob();
          }
        }
      }
    }

    public override bool Enabled
    {
      get
      {
        if (m_canCloseJob && m_pApplication.CurrentView is IJTXJobView)
        {
          List<IJTXJob> jobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;
          // Only the first selected job's stage and availability are checked. The other jobs are
          // filtered inside OnClick.
          if (jobs != null && jobs.Count > 0 && jobs[0].Stage != jtxJobStage.jtxJobStageClosed && string.IsNullOrEmpty(((IJTXJob5)jobs[0]).UnavailableBy))
            return true;
        }
        return false;
      }
    }

  }
}
