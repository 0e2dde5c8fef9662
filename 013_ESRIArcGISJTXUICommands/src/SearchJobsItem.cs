/*
 * Toolbar text box that runs a free-text job search when the user presses Return. The host stores
 * the typed text through UserText and passes the application through Attach. KeyPressed hands the
 * text to the job manager's search and loads the returned XML into the job view panel. It then
 * shows the count in the status bar and adds the generated query to the contents panel as a
 * temporary search. Nothing happens before Attach supplies an application or while the text is
 * empty.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// Textbox override used in the standard JobView implementation
    /// </summary>
    internal class SearchJobsItem : IJTXToolbarTextBox
    {
        #region Data Members
        protected IJTXApplication m_pApplication;
        private string m_pValue;
        #endregion

        #region IJTXToolbarTextBox members
        public int MaxLength
        {
            get
            {
                // Limits the text box input to 100 characters.
                return 100;
            }
        }

        public void KeyPressed(Keys k)
        {
            if (k == Keys.Return && m_pApplication != null)
            {
                if (string.IsNullOrEmpty(m_pValue))
                {
                    return;
                }

                IJTXQueryResults ipJobResults = new JTXQueryResults(m_pApplication);

                IJTXDatabase database = m_pApplication.CurrentDatabase;

                // Filled by the out parameter of SearchJobs and used again below to add the search
                // to the contents panel.
                ESRI.ArcGIS.JTX.IJTXQuery queryResults = null;
                try
                {
                    // The as-cast yields null when the job manager lacks this interface, and that
                    // failure is caught below. Every search failure surfaces as the generic
                    // invalid-query exception, and the original exception is not kept.
                    ESRI.ArcGIS.JTX.IJTXJobManager2 jobManager = database.JobManager as ESRI.ArcGIS.JTX.IJTXJobManager2;
                    ipJobResults.XML = jobManager.SearchJobs(m_pValue, out queryResults);
                }
                catch (Exception)
                {
                    throw new Exception(Properties.Resources.InvalidQuery);
                }

                // Results are only shown when the current view panel is a job view panel;
                // otherwise the search result is discarded.
                if (m_pApplication.CurrentView.ViewPanel is IJTXJobViewPanel)
                {
                    IJTXJobViewPanel viewPanel = (IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel;
                    viewPanel.SetJobResults(ipJobResults);

                    m_pApplication.StatusMessage = String.Format(Properties.Resources.NumJobsFound, ipJobResults.JobIDs.Count);

                    IJTXJobContentsPanel contentsPanel = m_pApplication.CurrentView.ContentsPanel as IJTXJobContentsPanel;

                    if (contentsPanel != null)
                    {
                        // Wraps the query the search produced as a temporary query and adds it to
                        // the contents panel with an empty name argument.
                        TempJobQuery tjq = new TempJobQuery(queryResults, true);
                        contentsPanel.AddSearchQuery(tjq, "");
                    }
                }
            }
        }

        public string UserText
        {
            get
            {
                return m_pValue;
            }
            set
            {
                m_pValue = value;
            }
        }
        #endregion

        #region IJTXToolbarItem members

        public void Attach(object initData)
        {
            // Any other kind of init data is ignored, which leaves m_pApplication null so
            // KeyPressed does nothing.
            if (initData is IJTXApplication)
            {
                m_pApplication = (IJTXApplication)initData;
            }
        }

        public string Name
        {
            get { return "ESRI.ArcGIS.JTXUI.Commands.SearchJobsItem"; }
        }

        public string Caption
        {
            get { return Properties.Resources.CaptionSearchJobs; }
        }

        public string ToolTip
        {
            get { return Properties.Resources.CaptionSearchJobs; }
        }

        public bool Enabled
        {
            get
            {
                // Reads m_pApplication without a null check, so it relies on Attach having
                // received an application.
                return m_pApplication.CurrentView is IJTXJobView;
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public Image Icon
        {
            get { return null; }
        }
        #endregion
    }
}
