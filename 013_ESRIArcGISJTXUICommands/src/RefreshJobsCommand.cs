/*
 * Reruns the last job query of the contents panel, when that panel is a job contents panel, to
 * refresh the job list.
 */
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Commands.Properties;
using ESRI.ArcGIS.JTXUI.Forms;
using System.Collections.Generic;

namespace ESRI.ArcGIS.JTXUI.Commands
{
  class RefreshJobsCommand : BaseCommand
  {
    public RefreshJobsCommand()
    {
      m_strName = "ESRI.ArcGIS.JTXUI.Commands.RefreshJobsCommand";
      m_strCaption = Resources.CaptionRefreshJobs;
      m_strToolTip = Resources.TipRefreshJob;
      SetIcon(Resources.refresh16);
    }

    public override void OnClick()
    {
      // Any other kind of contents panel makes the click do nothing.
      if (m_pApplication.CurrentView.ContentsPanel is IJTXJobContentsPanel)
      {
        IJTXJobContentsPanel jobContentsPanel = m_pApplication.CurrentView.ContentsPanel as IJTXJobContentsPanel;
        if (jobContentsPanel != null) jobContentsPanel.RunLastJobQuery();
      }
    }

    public override bool Enabled
    {
      get
      {
        // Enabled only in a job view with exactly one selected job; with none or several selected,
        // the command stays disabled.
        if (m_pApplication.CurrentView is IJTXJobView)
        {
          List<IJTXJob> jobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;
          if (jobs != null && jobs.Count == 1)
            return true;
        }
        return false;
      }
    }
  }
}
