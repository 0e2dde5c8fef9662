/*
 * Opens the job creation form with the ID of the selected job and, on OK, lets the form update the
 * application query. Enabled requires the create-job privilege, a job view, exactly one selected
 * job, and that job not being marked unavailable.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Commands.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	class NewChildJobCommand : BaseCommand
	{
    /// <summary>
    /// Stays false unless the configuration cache was initialized when Attach ran.
    /// </summary>
    private bool m_bHasPrivilege;
    
    public NewChildJobCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.Commands.NewChildJobCommand";
			m_strCaption = Resources.CaptionNewChildJob;
			m_strToolTip = Resources.TipNewChildJob;
      SetIcon(Resources.CreateChildJob16);
		}

    public override void Attach(object initData)
    {
      base.Attach(initData);
      if (ConfigurationCache.IsInitialized)
      {
        m_bHasPrivilege = ConfigurationCache.HasPrivilege(Constants.PRIV_CREATE_JOB);
      }
    }

    public override void OnClick()
    {
      List<IJTXJob> jobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;
      // -1 is passed to the form when the first selected entry is null.
      int jobID = -1;
      if (jobs[0] != null)
      {
        jobID = jobs[0].ID;
      }
      frmCreateJobs frmCreateJob = new frmCreateJobs(m_pApplication, jobID);
      // Owner is used as the dialog parent only if it is an IWin32Window; otherwise null is
      // passed.
      IWin32Window window = m_pApplication.Owner as IWin32Window;
      if (frmCreateJob.ShowDialog(window) == DialogResult.OK)
      {
        frmCreateJob.UpdateApplicationQuery();
      }
    }

    public override bool Enabled
    {
      get
      {
        if (m_pApplication.CurrentView is IJTXJobView && m_bHasPrivilege)
        {
          List<IJTXJob> jobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;
          //only create child jobs for available jobs
          if (jobs != null && jobs.Count == 1 && string.IsNullOrEmpty(((IJTXJob5)jobs[0]).UnavailableBy))
            return true;
        }
          return false;
      }
    }
	}
}
