/*
 * Reads a UI configuration XML file, creates each configured view by loading its class from an
 * assembly file or the GAC, and keeps the views in a list with one current view.
 * LoadXMLConfiguration must run first, because it creates the list that AddView, ClearAllViews and
 * ReloadViewVisiblility use. Before parsing, it compares the file's last-write time with a time
 * stored under the current user's registry key, to decide whether job views may apply persisted
 * settings. Subscribers learn about added views and view switches through four events.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.XPath;
using System.Windows.Forms;
using System.IO;
using Microsoft.Win32;
using System.Globalization;

using Infragistics.Win.UltraWinExplorerBar;
using Infragistics.Win;


using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// View Manager is responsible for parsing the UI Configuration XML and
	/// Registry entries, which configure the application container.  The configuration
	/// will load user controls and attach them to the application container using the
	/// Explorer bar and dockable panel metaphor.
	/// </summary>
	internal sealed class JTXViewManager
    {
        /// <summary>
        /// Registry value holding the config file's last-write time as a "u"-formatted UTC string,
        /// used as the baseline for detecting later edits to the file.
        /// </summary>
        private const string lastModKeyName = "ConfigLastModTime";

		public event OnAddViewEventHandler OnAddView;
		public event OnViewChangedEventHandler OnViewChangedEventHandler;
		public event OnViewClosingEventHandler OnViewClosingEventHandler;
		public event OnViewClosedEventHandler OnViewClosedEventHandler;

		/// <summary>
		/// Created anew by each LoadXMLConfiguration call and null before the first call.
		/// </summary>
		private List<IJTXView> m_views;
		/// <summary>
		/// Set to the first loaded view, then changed only by RequestCurrentViewChange or
		/// ClearAllViews.
		/// </summary>
		private IJTXView m_ipCurrentView;

		private IJTXApplication m_ipApplication;
		
		#region JTXViewManager Constructors and Destructor.
		/// <summary>
		/// JTXViewManager constructor.
		/// </summary>
		/// <param name="ipApplication">Reference to the IJTXApplication.</param>
		public JTXViewManager(IJTXApplication ipApplication)
		{
			// A null application is rejected here, because loading logs through
			// m_ipApplication.CurrentDatabase without checking it.
			if(ipApplication != null)
			{
				m_ipApplication = ipApplication;
			}
			else
			{
				//throw an exception.
				throw(new Exception(Properties.Resources.JTXViewManagerNullPointer));
			}
		}
		#endregion

		public void LoadXMLConfiguration(string strXMLConfigurationFile)
		{
			if (File.Exists(strXMLConfigurationFile))
			{
				Queue<IJTXView> viewQueue = null;
				// Replacing the list drops views from an earlier load without raising closing
				// events for them.
				m_views = new List<IJTXView>();
                // The stored "u" string has no fractional seconds, so the file time is cut to
                // whole seconds; 12:00:05.7 becomes 12:00:05, which equals the re-parsed stored
                // value, so an unchanged file is not treated as newer.
                DateTime configFileLastModTime = File.GetLastWriteTimeUtc(strXMLConfigurationFile);
                //Remove fractional seconds.  File system has a resolution of 100ns
                configFileLastModTime = new DateTime(configFileLastModTime.Ticks - configFileLastModTime.Ticks % (long)1e7,
                                                        configFileLastModTime.Kind);

                // The key is opened writable so SetValue can later record the new time; if it is
                // missing, it is created.
                RegistryKey jtxUserKey = Registry.CurrentUser.OpenSubKey(Constants.CURRENT_USER_JTX_KEY, true);

                if (jtxUserKey == null)
                    jtxUserKey = Registry.CurrentUser.CreateSubKey(Constants.CURRENT_USER_JTX_KEY);

                m_ipApplication.CurrentDatabase.LogMessage(LogSeverity.Debug, 1000, "Detecting last change to config file");
                string lastRecordedConfigFileModTime = null;
                if (jtxUserKey != null)
                {
                    lastRecordedConfigFileModTime = jtxUserKey.GetValue(lastModKeyName) as string;
                }

                // Stays true on a first run with no recorded time, or when the file is not newer;
                // becomes false only when the file was written after the recorded time.
                bool loadSettings = true;
                //If our last-write time stamp is present in the registry, use it.
                if (lastRecordedConfigFileModTime != null)
                {
                    // The stored text ends in Z and is converted back to UTC for comparison; for
                    // example, with a stored 12:00:05Z and a file written at 12:10:00 UTC, the
                    // file counts as newer.
                    DateTime lastRecordedConfigFileModTimeConverted =
                        DateTime.Parse(lastRecordedConfigFileModTime, CultureInfo.InvariantCulture).ToUniversalTime();
                    if (configFileLastModTime > lastRecordedConfigFileModTimeConverted)
                    {
                        m_ipApplication.CurrentDatabase.LogMessage(LogSeverity.Debug, 1000, "Change to config file detected.  Skipping load of persisted UI");
                        loadSettings = false;
                    }
                }

                //Either the settings did not exist, or they did and the config file had been updated
                if (lastRecordedConfigFileModTime == null || !loadSettings)
                {
                    // The time is rewritten only when it is missing or stale, so it always marks
                    // the last config version seen.
                    if (jtxUserKey != null)
                    {
                        lastRecordedConfigFileModTime = configFileLastModTime.ToString("u", CultureInfo.InvariantCulture);
                        jtxUserKey.SetValue(lastModKeyName, lastRecordedConfigFileModTime);
                    }
                }

				using(XmlTextReader xmlReader = new XmlTextReader(strXMLConfigurationFile))
				{
					// With no resolver, the reader does not fetch external resources such as DTDs.
					xmlReader.XmlResolver = null;
					viewQueue = this.ParseViewsFromXML(xmlReader, loadSettings);
				}

				if(viewQueue != null)
				{
					// Views are added in document order, and each one raises OnAddView.
					while(viewQueue.Count > 0)
					{
						this.AddView(viewQueue.Dequeue());
					}

					//For now just take the first...
					if(m_views != null && m_views.Count > 0 && m_views[0] != null)
					{
						// The first view becomes current, and the changed event reports null as
						// the previous view.
						m_ipCurrentView = m_views[0];

						if(OnViewChangedEventHandler != null)
							OnViewChangedEventHandler(new ViewEventBinaryArgs(null, m_ipCurrentView));							
					}
				}
			}
			else
			{
				// A missing file is an error, reported with its path.
				throw new Exception(String.Format(Properties.Resources.CannotFindJTXConfigFile, strXMLConfigurationFile));
			}
		}

		/// <summary>
		/// allowConfigOverride is handed to every created view that implements IJTXJobView2.
		/// </summary>
		private Queue<IJTXView> ParseViewsFromXML(XmlTextReader xmlReader, bool allowConfigOverride)
		{
			IJTXDatabase ipJTXDBLog = null;
			Queue<IJTXView> viewQueue = new Queue<IJTXView>();

			// Create an XPathDocument from an XmlTextReader
			XPathDocument myXPathDoc = new XPathDocument(xmlReader);

			//Use the CreateNavigator method to get an XPathNavigator object.
			XPathNavigator myXPathNavigator = myXPathDoc.CreateNavigator();

			// Matches VIEW elements directly under VIEWS, which must be directly under a
			// JTXUICONFIG element at any depth.
			XPathNodeIterator nodeIterator = myXPathNavigator.Select("//JTXUICONFIG/VIEWS/VIEW");

			if (m_ipApplication != null)
			{
				ipJTXDBLog = m_ipApplication.CurrentDatabase;
			}

            if (ipJTXDBLog != null)
            {
                ipJTXDBLog.LogMessage(LogSeverity.Debug, 500, string.Format("Working directory is {0} at JTXViewManager begin. ", ((IJTXApplicationAdmin)m_ipApplication).ApplicationWorkingDir));
            }

            while (nodeIterator.MoveNext())
			{
				XPathNavigator searchResult = nodeIterator.Current;

				string strViewName = searchResult.GetAttribute("name", "");
				string strAssemblySourceType = searchResult.GetAttribute("assembly_source_type", "");
				string strAssemblySource = searchResult.GetAttribute("assembly_source", "");
				string strViewClassName = searchResult.GetAttribute("view_class_name", "");
				// The VIEW element's inner XML becomes the view's own configuration.
				string strViewCustomConfigurationXML = searchResult.InnerXml;

				IJTXView ipJTXView = null;

				//The loaded assemblies may move the active directory.  
				//This is both undesirable and rather difficult.
				//So, we should set the working directory before
				//loading assemblies, otherwise they might be loaded from the C:\Program Files
				//directory
                if (m_ipApplication != null)
                {
                    ((IJTXApplicationAdmin)m_ipApplication).RestoreWorkingDir();
                }

				// Source types are compared exactly. Any other value leaves ipJTXView null, so the
				// element is skipped, as is a loaded object that is not an IJTXView.
				if(strAssemblySourceType == "file")
				{
					if(ipJTXDBLog != null)
					{
						ipJTXDBLog.LogMessage(LogSeverity.Debug, 500, string.Format("Finished restoring working directory to {0} before loading file assembly {1}, class {2}. ",((IJTXApplicationAdmin)m_ipApplication).ApplicationWorkingDir, strAssemblySource, strViewClassName));
					}
					ipJTXView = ReflectionUtilities.LoadAssemblyFromFile(
						strAssemblySource, strViewClassName) as IJTXView;
				}
				else if(strAssemblySourceType == "gac")
				{
					if(ipJTXDBLog != null)
					{
						ipJTXDBLog.LogMessage(LogSeverity.Debug, 500, string.Format("Finished restoring working directory to {0} before loading gac assembly {1}, class {2}. ",((IJTXApplicationAdmin)m_ipApplication).ApplicationWorkingDir, strAssemblySource, strViewClassName));
					}
					ipJTXView = ReflectionUtilities.LoadAssemblyFromGAC(
						strAssemblySource, strViewClassName) as IJTXView;
				}
				if(ipJTXDBLog != null)
				{
					ipJTXDBLog.LogMessage(LogSeverity.Debug, 500, string.Format("Working directory is {0} after loading assembly {1}, class {2}. ", ((IJTXApplicationAdmin)m_ipApplication).ApplicationWorkingDir, strAssemblySource, strViewClassName));
				}
				if (ipJTXView != null)
				{
					// A missing attribute reads as an empty string, so the view keeps its own
					// name.
					if (strViewName.Length > 0)
					{
						ipJTXView.Name = strViewName;
					}

					if (strViewCustomConfigurationXML.Length > 0)
					{
						ipJTXView.ConfigurationXML = strViewCustomConfigurationXML;
					}

                    if (ipJTXView is IJTXJobView2)
                    {
                        ((IJTXJobView2)ipJTXView).AllowConfigOverride = allowConfigOverride;
                    }

					// OnCreate runs after the name, configuration and override flag are set, so
					// the view sees them during creation.
					ipJTXView.OnCreate(m_ipApplication);

					viewQueue.Enqueue(ipJTXView);
				}
			}

			if (ipJTXDBLog != null)
			{
				ipJTXDBLog.LogMessage(LogSeverity.Debug, 500, string.Format("Working directory is {0} at JTXViewManager end. ",((IJTXApplicationAdmin)m_ipApplication).ApplicationWorkingDir));
			}
			return viewQueue;
		}

		/// <summary>
		/// Null views are ignored, so no event fires for them.
		/// </summary>
		private void AddView(IJTXView ipJTXView)
		{
			if(ipJTXView != null)
			{
				m_views.Add(ipJTXView);
				if(OnAddView != null)
					OnAddView(new ViewEventUnaryArgs(ipJTXView));
			}
		}

		#region public JTXViewManager interface.
		/// <summary>
		/// Property describing the current view.
		/// </summary>
		public IJTXView CurrentView
		{
			get
			{
				return m_ipCurrentView;
			}
		}
		#endregion

		#region Event Handling and Helper Methods.

		/// <summary>
		/// Subscribers see closing for the old view, then changed with old and new, then closed for
		/// the old view. The old view is null when nothing was current. Switching to the view that
		/// is already current still raises all three events.
		/// </summary>
		public void RequestCurrentViewChange(IJTXView ipViewToChangeTo)
		{
			if(ipViewToChangeTo != null)
			{
				IJTXView ipJTXView = m_ipCurrentView;
				if(OnViewClosingEventHandler != null)
					OnViewClosingEventHandler(new ViewEventUnaryArgs(ipJTXView));
				m_ipCurrentView = ipViewToChangeTo;
				if(OnViewChangedEventHandler != null)
					OnViewChangedEventHandler(new ViewEventBinaryArgs(ipJTXView, m_ipCurrentView));	
				if(OnViewClosedEventHandler != null)
					OnViewClosedEventHandler(new ViewEventUnaryArgs(ipJTXView));	
			}
		}

		/// <summary>
		/// The current view is cleared before the events fire. Each view gets a closing and then a
		/// closed event, and no changed event is raised.
		/// </summary>
		public void ClearAllViews()
		{
			m_ipCurrentView = null;
			foreach(IJTXView ipJTXView in m_views)
			{
				if(OnViewClosingEventHandler != null)
					OnViewClosingEventHandler(new ViewEventUnaryArgs(ipJTXView));
				if(OnViewClosedEventHandler != null)
					OnViewClosedEventHandler(new ViewEventUnaryArgs(ipJTXView));
			}
			m_views.Clear();
		}
		#endregion

        /// <summary>
        /// Only views whose panel implements IJTXViewVisibility are asked to reload; all others are
        /// skipped.
        /// </summary>
        public void ReloadViewVisiblility()
        {
            foreach (IJTXView ipJTXView in m_views)
            {
                IJTXViewVisibility treeViewVisibleControl =
                    ipJTXView.ViewPanel as IJTXViewVisibility;

                if (treeViewVisibleControl != null)
                {
                    treeViewVisibleControl.ReloadViewVisiblility();
                }
            }
        }
    }
}
