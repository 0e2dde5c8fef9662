/*
 * Opens a job relationship viewer window for the single job selected in the current job view, and
 * shows any failure in an error message box. The command starts disabled. Its Enabled property
 * re-checks the selection every time it is read. OnClick closes a still-visible earlier viewer
 * before opening a new one. The latest viewer is kept in a field so that Dispose can release it.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// A command that will launch the job relationship viewer for a selected job.
    /// </summary>
    internal sealed class ViewJobRelationshipsCommand : BaseCommand, IDisposable
    {
        /// <summary>
        /// Holds the viewer opened by the latest click; each click replaces it and Dispose releases
        /// it.
        /// </summary>
        private JobRelationshipViewer relationViewer = null;

        public ViewJobRelationshipsCommand()
        {
            m_strName = this.GetType().FullName;
            m_strCaption = Properties.Resources.CaptionViewRelationships;
            m_strToolTip = Properties.Resources.TipViewRelationships;
            m_bEnabled = false;

            SetIcon(Properties.Resources.DisplayRelationshipViewer16);
        }

        public override void OnClick()
        {
            try
            {
                List<IJTXJob> selectedJobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;
                // Nothing happens unless exactly one job is selected, so zero or several selected
                // jobs leave any open viewer as it is.
                if (selectedJobs == null || selectedJobs.Count != 1)
                    return;

                IJTXJob selectedJob = selectedJobs[0];
                // Only one viewer stays visible at a time, because a visible earlier viewer is
                // closed first.
                if (relationViewer != null && relationViewer.Visible)
                    relationViewer.Close();

                relationViewer = new JobRelationshipViewer();
                relationViewer.ShowJobRelationships(m_pApplication, m_pApplication.CurrentDatabase, selectedJob);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        public override bool Enabled
        {
            get
            {
                // The type check guards the cast below, so the command is enabled only in a job
                // view with exactly one selected job.
                if (m_pApplication.CurrentView is IJTXJobView)
                {
                    List<IJTXJob> selectedJobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;
                    if (selectedJobs != null && selectedJobs.Count == 1)
                        return true;
                }

                return false;
            }
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        private void Dispose(bool disposing)
        {
            // The viewer form is disposed only on an explicit Dispose call and never from the
            // finalizer path.
            if (disposing && relationViewer != null)
                relationViewer.Dispose();

            relationViewer = null;
        }

        ~ViewJobRelationshipsCommand()
        {
            Dispose(false);
        }
    }
}
