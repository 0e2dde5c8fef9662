/*
 * Pairs a contents panel that produces job query results with a view panel that displays them.
 * OnCreate builds the view panel and applies any configuration XML to it. It then builds the
 * contents panel, subscribes to its query-changed event before attaching it, and hooks the
 * application's database-change and shutdown events. A query change flows from the contents panel
 * through JTXJobView_OnJobQueryChanged into the view panel, and the job count goes to the status
 * message. A database change re-attaches both panels, and shutdown saves the view panel's dock
 * layout.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.CatalogUI;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.SystemUI;

using Infragistics.Win;
using Infragistics.Win.UltraWinListView;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTXUI.Controls;
using ESRI.ArcGIS.JTX;
using Infragistics.Win.Misc;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Event data raised by panelContents when its query changes: the results, which may be null,
    /// and whether the query had an order-by field.
    /// </summary>
    public class JobQueryChangedArgs : EventArgs
    {
        private readonly IJTXQueryResults m_ipQueryResults;

        public JobQueryChangedArgs(IJTXQueryResults ipQueryResults, bool hasOrderByField)
        {
            m_ipQueryResults = ipQueryResults;
            // HasOrderBy has a private setter, so it is fixed once the args are constructed.
            HasOrderBy = hasOrderByField;
        }

        public IJTXQueryResults QueryResults
        {
            get { return m_ipQueryResults; }
        }

        public bool HasOrderBy { get; private set; }
    }
    

    /// <summary>
    /// Job view holding the job query contents panel and the job results view panel.
    /// </summary>
	public sealed class JTXJobView : ESRI.ArcGIS.JTXUI.IJTXView, ESRI.ArcGIS.JTXUI.IJTXJobView2, ESRI.ArcGIS.JTXUI.IJTXJobView, IDisposable
	{

		private string m_strName = "Jobs";

		private IJTXApplication m_ipApplication; 

		private IJTXContentsPanel m_ipContentsPanel;
		
		/// <summary>
		/// Only a non-empty value is passed to the view panel in OnCreate; the default empty string
		/// means no configuration is applied.
		/// </summary>
		private string m_strConfigurationXML = "";

		/// <summary>
		/// Forwarded to panelView.AttachProperties; when true, a per-user persisted layout file, if
		/// present, replaces ConfigurationXML.
		/// </summary>
		private bool m_allowConfigOverride = true;

		private IJTXViewPanel m_ipViewPanel;

		#region IJTXJobView Members

		public string Name
		{
			get { return m_strName; }
			set	{	m_strName = value;	}
		}
		
		/// <summary>
		/// Write-only, and read once in OnCreate, so it must be set before OnCreate to take effect;
		/// the same holds for AllowConfigOverride.
		/// </summary>
		public string ConfigurationXML
		{
			set	{ m_strConfigurationXML = value; }
		}

		public bool AllowConfigOverride
		{
			set { m_allowConfigOverride = value; }
		}
		
		public IJTXContentsPanel ContentsPanel
		{
			get{return m_ipContentsPanel;}
		}

		public IJTXViewPanel ViewPanel
		{
			get{return m_ipViewPanel;}
		}

		/// <summary>
		/// Each call takes the bitmap resource and makes the colour of its top-left pixel
		/// transparent before returning it.
		/// </summary>
		public System.Drawing.Image Icon
		{
			get 
			{
				Bitmap icon = ESRI.ArcGIS.JTXUI.Properties.Resources.view_job;
				if(icon != null)
				{
					icon.MakeTransparent(icon.GetPixel(0, 0));
					return icon;
				}
				return null;	
			}
		}

		public void OnCreate(ESRI.ArcGIS.JTXUI.IJTXApplication ipApplication)
		{
			if (ipApplication != null)
			{
				m_ipApplication = ipApplication;

				// The view panel is attached to the application before any configuration is
				// applied, because loading panels logs through the application's current database.
				m_ipViewPanel = new panelView();
				m_ipViewPanel.Attach(ipApplication, this);
				// The cast assumes the view panel is a panelView, which the line above guarantees.
				if(m_strConfigurationXML.Length > 0)
				{
                    ((m_ipViewPanel as panelView)).AttachProperties(m_strConfigurationXML, m_allowConfigOverride);
				}

				m_ipContentsPanel = new panelContents();
                (m_ipContentsPanel as panelContents).OnJobQueryChanged += JTXJobView_OnJobQueryChanged;

				m_ipContentsPanel.Attach(ipApplication, this);
				
				ipApplication.OnDatabaseChanged += ipApplication_OnDatabaseChanged;
				ipApplication.OnApplicationShutdown += ipApplication_OnApplicationShutdown;
			}
			else
			{
				// A null application creates no panels and hooks no events.
				throw new Exception(Resources.JTXJobViewOnCreatePointer);
			}
		}

        /// <summary>
        /// Persists the current dock layout to the per-user file, which a later OnCreate can load
        /// when config override is allowed.
        /// </summary>
        void ipApplication_OnApplicationShutdown(EventArgs e)
        {
            (((panelView) m_ipViewPanel)).SaveDockConfiguration();
        }

		/// <summary>
		/// Re-attaching both panels makes them pick up the application's new current database;
		/// panelView.Attach also re-checks the system tables there.
		/// </summary>
		private void ipApplication_OnDatabaseChanged(ESRI.ArcGIS.JTXUI.DatabaseEventArgs e)
		{
			
			m_ipViewPanel.Attach(m_ipApplication, this);
			m_ipContentsPanel.Attach(m_ipApplication, this);
		
		}

        private void JTXJobView_OnJobQueryChanged(object sender, JobQueryChangedArgs e)
        {
            IJTXJobViewPanel viewPanel = m_ipViewPanel as IJTXJobViewPanel;
            if (viewPanel != null)
            {
                try
                {
                    // Set the cursor to be a wait cursor to indicate that sever side processing is proceeding.
                    Cursor.Current = Cursors.WaitCursor;
                    // Null args are treated as an empty result, so the status message reports zero
                    // jobs.
                    IJTXQueryResults queryResults = e != null ? e.QueryResults : null;
                    bool hasOrderByField = e != null ? e.HasOrderBy : false;
                    
                    // Prefers the order-by-aware interface, which panelView implements; other
                    // panels get the plain SetJobResults.
                    IJTXJobViewPanelPS viewPS = viewPanel as IJTXJobViewPanelPS;
                    if (viewPS != null)
                    {
                        
                        viewPS.SetJobResultsWithOrderBy(queryResults, hasOrderByField);
                    }
                    else
                    {
                        viewPanel.SetJobResults(queryResults);
                    }
                    if (queryResults != null)
                    {
                        m_ipApplication.StatusMessage = String.Format(Resources.NumJobsFound, queryResults.JobIDs.Count);
                    }
                    else
                    {
                        m_ipApplication.StatusMessage = String.Format(Resources.NumJobsFound, 0);
                    }
                            
                }
                finally
                {
                    // Restores the cursor even if setting the results or the status message
                    // throws.
                    Cursor.Current = Cursors.Default;
                }
            }
        }

        /// <summary>
        /// Proper way to clean up all resources used by the job view. 
        /// This method will tell the user controls to clean up their resources also.
        /// </summary>
        public void Dispose() 
        {
             // Only panels that are UserControls are disposed.
             if (m_ipViewPanel is UserControl)
             {
                 ((UserControl)m_ipViewPanel).Dispose();
             }

             if (m_ipContentsPanel is UserControl)
             {
                 ((UserControl)m_ipContentsPanel).Dispose();    
             }
        }

		#endregion
	}		
	
}
