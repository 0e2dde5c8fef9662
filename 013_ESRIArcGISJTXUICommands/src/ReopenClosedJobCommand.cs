/*
 * Reopens the one selected closed job in a job view and then refreshes the open job panels so they
 * show its new state. Attach reads the reopen privilege once from the configuration cache. Enabled
 * combines that cached flag with the current selection. OnClick acts on the first selected job, so
 * it relies on the Enabled check to limit the click to a single closed job that no other user
 * holds. Failures are shown in a warning box rather than thrown.
 */
using System;
using System.Windows.Forms;
using System.Collections.Generic;

using ESRI.ArcGIS.JTX;

using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	/// <summary>
	/// Represents the  Job Reopen command
	/// </summary>
	internal class ReopenClosedJobCommand : BaseCommand
	{
        #region Data Members
		/// <summary>
		/// Set in Attach; it stays false if the configuration cache was not initialized at attach
		/// time, and that keeps the command disabled.
		/// </summary>
		private bool m_bCanReopenClosedJobs;
		#endregion

        #region Constructor
		public ReopenClosedJobCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.Commands.ReopenClosedJobCommand";
			m_strCaption = Properties.Resources.CaptionReopenClosedJob;
			m_strToolTip = Properties.Resources.TipReopenClosedJob;
        }
        #endregion

        #region Overridden Methods
        public override void Attach(object initData)
		{
			base.Attach (initData);

            // The privilege is only looked up once the cache is initialized; otherwise the flag
            // keeps its default of false.
            if (ConfigurationCache.IsInitialized)
            {
				m_bCanReopenClosedJobs = ConfigurationCache.CurrentUserHasPrivilege(ESRI.ArcGIS.JTX.CommonUtilities.Constants.PRIV_REOPEN_CLOSED_JOBS);
			}
		}

		public override void OnClick()
		{
			try
			{
				//Reopen Job
				((IJTXJob4) ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs[0]).Reopen();
                
                //refresh any open jobs in the Job Panel
                if (m_pApplication.CurrentView != null && m_pApplication.CurrentView.ViewPanel != null)
                {
                    // A view panel that is not a job view panel is skipped; each open job panel
                    // otherwise reloads its job after the reopen.
                    IJTXJobViewPanel jobViewPanel = m_pApplication.CurrentView.ViewPanel as IJTXJobViewPanel;
                    if (jobViewPanel != null)
                    {
                        foreach (IJTXJobPanel panel in jobViewPanel.JobPanels)
                        {
                            panel.RefreshJob();
                        }

                    }
                }
			}
			catch(Exception ex)
			{
                // Any failure from the reopen, the casts or the refresh lands here and is shown
                // with the exception's message.
                MessageBox.Show(String.Format(Properties.Resources.UnableToReopenJob, ex.Message), Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
		}

		public override bool Enabled
		{
            get
            {
                // Both the view type and the cached privilege must hold before the selection is
                // examined.
                if (m_pApplication.CurrentView is IJTXJobView && m_bCanReopenClosedJobs)
                {
                    List<IJTXJob> slctJobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;

                    // The command is enabled only for exactly one selected job whose stage is
                    // closed and whose UnavailableBy value is empty.
                    if (slctJobs != null && slctJobs.Count == 1)
                    {
                        IJTXJob job = slctJobs[0];

                        //Check if job is not held by another user and the stage is closed
                        if (job.Stage == jtxJobStage.jtxJobStageClosed &&
                            String.IsNullOrEmpty(((IJTXJob5) job).UnavailableBy))
                        {
                            return true;
                        }
                    }
                }
                return false;
            }
		}
		#endregion
    }
}
