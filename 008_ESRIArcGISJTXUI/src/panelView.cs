/*
 * Hosts dockable job panels and job-results panels inside a sub-view manager and keeps them in
 * step. AttachProperties builds the layout from configuration XML or, when allowed, from a
 * per-user file under application data. That XML is either a DOCKAREAS tree of areas, groups and
 * panes, or an older PANELS list. Each panel control is loaded by reflection from a file or GAC
 * assembly and attached to the application; if it reports IsVisible it is tracked and its events
 * are hooked. A selection change in a results panel fans out to all job panels and the other
 * results panels, and an update in one job panel refreshes the others. Attach must run before
 * AttachProperties because loading logs through m_ipApplication.CurrentDatabase.
 */
using System;
using System.IO;
using System.Drawing;
using System.Windows.Forms;
using System.Collections.Generic;

using System.Xml;
using System.Xml.XPath;

// ESRI namespaces
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.SystemUI;
using ESRI.ArcGIS.DataSourcesGDB;

// JTX Namespaces
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTX.CommonUtilities;

using ReflectionUtilities = ESRI.ArcGIS.JTX.CommonUtilities.ReflectionUtilities;
using TextUtilities = ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities;
namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Summary description for panelView.
	/// </summary>
	public class panelView : System.Windows.Forms.UserControl,
												 IJTXViewPanel,
												 IJTXJobViewPanelPS,
												 IJTXJobViewPanel,
												 IJTXTabbedView,
												 IJTXDockableWindowView,
												 IJTXViewVisibility
	{
		#region Members

		private IJTXApplication m_ipApplication;
		/// <summary>
		/// The owning view, stored by Attach.
		/// </summary>
		private IJTXView m_ipCurrentView;
		/// <summary>
		/// Owns the dock areas, groups and panes, and reports the active control used by
		/// CurrentJobPanel.
		/// </summary>
		private IJTXSubViewManager m_subViewManager;
		/// <summary>
		/// Job panels that reported IsVisible when loaded; only these receive SetJob/SetJobs, take
		/// part in IsDirty and have their events hooked.
		/// </summary>
		private List<IJTXJobPanel> m_jobPanels;
		/// <summary>
		/// Results panels that reported IsVisible when loaded; only these receive query results and
		/// selection syncs.
		/// </summary>
		private List<IJTXJobResultsPanel> m_jobResultPanels;
		/// <summary>
		/// Last results passed to SetJobResultsWithOrderBy; used to look up invalidated jobs and,
		/// for newly created jobs, to reuse their job set.
		/// </summary>
		private IJTXQueryResults m_ipCurrentQueryResults;
		/// <summary>
		/// Null until the first selection change; once set, a later selection change may prompt to
		/// save dirty panels.
		/// </summary>
		private List<IJTXJob> m_ipCurrentSelectedJobs;
		/// <summary>
		/// Created lazily by the first GetLockStatus call; ReloadViewVisiblility expects it to
		/// exist already.
		/// </summary>
		private TabVisibility m_tabVisibility;
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// Ticks every 300 ms to refresh the active pane's caption and dirty marker.
		/// </summary>
		private System.Windows.Forms.Timer timerRefresh;

		#endregion

		#region Construction

		/// <summary>
		/// The panel lists are created before any configuration can be loaded. The timer starts at
		/// once, and its tick handler does nothing while no job panel is active.
		/// </summary>
		public panelView()
		{
			// This call is required by the Windows Form Designer.
			InitializeComponent();

			m_jobPanels = new List<IJTXJobPanel>();
			m_jobResultPanels = new List<IJTXJobResultsPanel>();

			m_subViewManager = new JTXSubViewManager(this, true, false, true);

			this.timerRefresh.Enabled = true;
		}

        #endregion

        #region IJTXViewPanel Implementations

        /// <summary>
        /// Entry point for layout configuration, called by JTXJobView after Attach.
        /// </summary>
        public void AttachProperties(string strPropertiesXML, bool allowOverride)
		{
			LoadXMLConfiguration(strPropertiesXML, allowOverride);
        }

        #endregion

        #region Configuration Implementation

        /// <summary>
        /// Resolves to ApplicationData\&lt;APPDATA_FOLDER&gt;\jtxuiconfig.xml, the same path that
        /// SaveDockConfiguration() builds when writing.
        /// </summary>
        internal static string DockConfgurationFile
        {
            get
            {
                return Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ESRI.ArcGIS.JTX.CommonUtilities.Constants.APPDATA_FOLDER), "jtxuiconfig.xml");
            }
        }

        /// <summary>
        /// Creates the per-user folder if it is absent, then writes the layout to jtxuiconfig.xml
        /// inside it.
        /// </summary>
        internal void SaveDockConfiguration()
        {
            string appSubFolder = Path.Combine(
                Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
                ESRI.ArcGIS.JTX.CommonUtilities.Constants.APPDATA_FOLDER);

            string filePathName = Path.Combine(appSubFolder, "jtxuiconfig.xml");

            if (!Directory.Exists(appSubFolder))
            {
                Directory.CreateDirectory(appSubFolder);
            }

            // does not differentiate between user/admin mode
            SaveDockConfiguration(filePathName);
        }

        /// <summary>
        /// Writes a CONFIGURATION/DOCKAREAS document with one DOCKAREA per area that has panes,
        /// each holding its pane tree. Any exception is caught and ignored, so a failed save raises
        /// nothing to the caller.
        /// </summary>
        private void SaveDockConfiguration(string fileName)
		{
			try
			{
				if (m_subViewManager != null)
				{
					IJTXSubViewArea [] objAreas = m_subViewManager.Areas;

					XmlDocument xmlDoc = new XmlDocument();
					xmlDoc.LoadXml("<CONFIGURATION></CONFIGURATION>");
		
					XmlElement dockArea = xmlDoc.CreateElement("DOCKAREAS");
					xmlDoc.DocumentElement.AppendChild(dockArea);

                    XmlElement docoRoot = xmlDoc.DocumentElement;

                    foreach (IJTXSubViewArea objArea in objAreas)
					{
						int width = objArea.Size.Width;
						int height = objArea.Size.Height;

						// Dock location and group style are written as strings through Globals,
						// and read back by ConvertDockLocation and ConvertChildPaneStyle.
						string strDockLocation = Globals.ConvertDockLocationToString(objArea.DockLocation);
						string strGroupStyle = Globals.ConvertChildPaneStyle(objArea.PaneStyle);
						
						XmlElement areaElement = xmlDoc.CreateElement("DOCKAREA");
						
						areaElement.SetAttribute("dock_location", strDockLocation);
						areaElement.SetAttribute("group_style", strGroupStyle);						
						areaElement.SetAttribute("area_width", width.ToString());
						areaElement.SetAttribute("area_height", height.ToString());

						// Only floating areas store a screen position; docked areas are placed by
						// their dock location.
						if (objArea.DockLocation == IJTXSubViewManagerDockLocation.eFloating)
						{
							areaElement.SetAttribute("location_x", objArea.Location.X.ToString());
							areaElement.SetAttribute("location_y", objArea.Location.Y.ToString());
						}

						// An area with no panes is never appended, so a reload does not recreate
						// empty areas.
						if (objArea.Panes.Length > 0)
						{
							dockArea.AppendChild(areaElement);
							SavePaneCollection(xmlDoc, areaElement, objArea.Panes);
                        }
					}
					// Overwrites the whole file on each save.
					xmlDoc.Save(fileName);
                }
            }
            catch (Exception)
			{
            }
        }

        /// <summary>
        /// Recurses through the pane tree. A control pane's stored ConfigXML element is copied in
        /// and given pinned, visible and size attributes. A group becomes a GROUP_PANE element that
        /// holds its children. Pane types that are neither are skipped.
        /// </summary>
        private void SavePaneCollection(XmlDocument xmlDoc, XmlElement parentElement, IJTXSubViewPane[] panes)
		{
			foreach (IJTXSubViewPane objPane in panes)
			{
				if (objPane is IJTXSubViewControlPane)
				{
					IJTXSubViewControlPane controlPane = (IJTXSubViewControlPane) objPane;

					string strConfigXml = controlPane.ConfigXML;
					
					// get the XMLElement and add it to the full XML
					XmlDocument tempDoc = new XmlDocument();
					// With no resolver, no external DTDs or entities are fetched while parsing the
					// pane's XML.
					tempDoc.XmlResolver = null;
					tempDoc.LoadXml(strConfigXml);

					// ImportNode is needed because the element belongs to tempDoc; true copies its
					// whole subtree, including panel-specific settings.
					XmlElement resultElement = (XmlElement) xmlDoc.ImportNode(tempDoc.DocumentElement, true);

					resultElement.SetAttribute("pinned", controlPane.Pinned ? "true" : "false");
					resultElement.SetAttribute("visible", controlPane.Visible ? "true" : "false");

					resultElement.SetAttribute("area_width", controlPane.Size.Width.ToString());
					resultElement.SetAttribute("area_height", controlPane.Size.Height.ToString());

					parentElement.AppendChild(resultElement);
				}
				else if (objPane is IJTXSubViewGroup)
				{
					IJTXSubViewGroup groupPane = (IJTXSubViewGroup) objPane;

					string strGroupStyle = Globals.ConvertChildPaneStyle(groupPane.PaneStyle);
					
					XmlElement groupElement = xmlDoc.CreateElement("GROUP_PANE");

					groupElement.SetAttribute("group_style", strGroupStyle);
					groupElement.SetAttribute("area_width", groupPane.Size.Width.ToString());
					groupElement.SetAttribute("area_height", groupPane.Size.Height.ToString());

					parentElement.AppendChild(groupElement);

					SavePaneCollection(xmlDoc, groupElement, groupPane.Panes);
				}
			}
		}

        /// <summary>
        /// Chooses the XML source and then the parser. The persisted file wins only when override
        /// is allowed and the file exists; otherwise the supplied configuration is used. Content
        /// with any DOCKAREA goes to ParseDockAreasFromXML, anything else to ParsePanelsFromXML.
        /// </summary>
        private void LoadXMLConfiguration(string strXMLConfiguration, bool allowOverride)
        {
            // check for JTXUIConfig in Application Data for this user
            // 2/21/13 added AllowDockConfgurationOverride to disable override
            string strDockedXMLConfiguration = strXMLConfiguration;

            string jtxUIConfigFile = panelView.DockConfgurationFile;

            // override the configured panels with the persisted properties, if present
            if (allowOverride && File.Exists(jtxUIConfigFile))
            {
                using (System.IO.TextReader textReader = new StreamReader(jtxUIConfigFile))
                {
                    strDockedXMLConfiguration = textReader.ReadToEnd();
                }
            }

            // default panels defined in config file, overridden on exit
            using (XmlTextReader xmlReader = new XmlTextReader(TextUtilities.ConvertUTF8StringToStream(strDockedXMLConfiguration)))
            {
                // With no resolver, the configuration cannot pull in external resources while it
                // is read.
                xmlReader.XmlResolver = null;

                // override parsing based on persisted configuration type
                if (IsDockAreaFormat(strDockedXMLConfiguration))
                {
                    // persisted format = dock areas
                    m_ipApplication.CurrentDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 1000, "Loading panels from persisted JTXUIConfig");
                    ParseDockAreasFromXML(xmlReader);

                }
                else
                {
                    // original configuration options, before persistence was added
                    m_ipApplication.CurrentDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 1000, "Loading panels from default JTXUIConfig");
                    ParsePanelsFromXML(xmlReader);
                }
            }
        }

        /// <summary>
        /// True only if at least one DOCKAREA exists under CONFIGURATION/DOCKAREAS. XML that fails
        /// to parse returns false, which sends the caller down the older PANELS path.
        /// </summary>
        private bool IsDockAreaFormat(string xml)
        {
            int count = 0;

            using (XmlTextReader reader = new XmlTextReader(TextUtilities.ConvertUTF8StringToStream(xml)))
            {
                reader.XmlResolver = null;

                XPathDocument xpathDoc = null;
                try
                {
                    xpathDoc = new XPathDocument(reader);
                }
                catch (Exception ex)
                {
                    var annoyJ = ex.Message;

                    // err, not sure this is every reached
                    return false;
                }

                XPathNavigator xpathNav = xpathDoc.CreateNavigator();
                // The leading // matches CONFIGURATION at any depth.
                XPathNodeIterator xpathIter = xpathNav.Select("//CONFIGURATION/DOCKAREAS/DOCKAREA");
                count = xpathIter.Count;
            }

            return (count > 0);
        }

        private void ParseDockAreasFromXML(XmlTextReader xmlReader)
		{
			IJTXDatabase ipDatabase = null;

			if (m_ipApplication != null)
				ipDatabase = m_ipApplication.CurrentDatabase;

			XPathDocument xpathDoc = new XPathDocument(xmlReader);
			XPathNavigator xpathNav = xpathDoc.CreateNavigator();
			XPathNodeIterator xpathIter = xpathNav.Select("//CONFIGURATION/DOCKAREAS/DOCKAREA");

			if (ipDatabase != null)
				ipDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 500,
					"Working directory is " + ((IJTXApplicationAdmin)m_ipApplication).ApplicationWorkingDir + " at JTX panelView begin. ");

			// Each DOCKAREA becomes one area, in document order.
			while (xpathIter.MoveNext())
				ParseDockArea(ipDatabase, xpathIter.Current);

			if (ipDatabase != null)
				ipDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 500,
					"Working directory is " + ((IJTXApplicationAdmin)m_ipApplication).ApplicationWorkingDir + " at JTX panelView end. ");

			ipDatabase = null;
		}

		/// <summary>
		/// Creates one area from a DOCKAREA element and fills it with its children. Missing or
		/// non-numeric sizes fall back to 500x250; for example, area_width="abc" with
		/// area_height="300" gives 500x300. An unknown dock location becomes bottom and an unknown
		/// group style becomes horizontal.
		/// </summary>
		private void ParseDockArea(IJTXDatabase ipDatabase, XPathNavigator xmlNode)
		{
			string strDockLocation	= xmlNode.GetAttribute("dock_location", "");
			string strWidth			= xmlNode.GetAttribute("area_width", "");
			string strHeight		= xmlNode.GetAttribute("area_height", "");
			string strGroupStyle	= xmlNode.GetAttribute("group_style", "");

			int intWidth = 500;
			int intHeight = 250;
			int iTemp;

			if (int.TryParse(strWidth, out iTemp))
				intWidth = iTemp;

			if (int.TryParse(strHeight, out iTemp))
				intHeight = iTemp;

			IJTXSubViewManagerDockLocation dockLocation = ConvertDockLocation(strDockLocation);

			IJTXSubViewArea newArea = m_subViewManager.AddArea(dockLocation);
			newArea.Size = new Size(intWidth, intHeight);
			newArea.PaneStyle = ConvertChildPaneStyle(strGroupStyle);

			if (dockLocation == IJTXSubViewManagerDockLocation.eFloating)
			{
				string strLocationX = xmlNode.GetAttribute("location_x", "");
				string strLocationY = xmlNode.GetAttribute("location_y", "");

				// see if its valid
                int x;
                int y;
				// The position is applied only if both coordinates parse; otherwise the manager's
				// default location stays.
				if (strLocationX != "" && strLocationY != "" && 
					int.TryParse(strLocationX, out x) && int.TryParse(strLocationY, out y) )
					newArea.Location = new Point(x, y);
			}

			ParseCollection(ipDatabase, xmlNode, newArea);
		}

		/// <summary>
		/// Returns true when a panel should stay unloaded and hidden. If the class is not yet known
		/// to tab visibility and an assembly path is given, the type's GUID is read by loading the
		/// assembly and the panel is registered. If the user cannot change visibility for the
		/// class, the result is false; otherwise it is the inverse of the user's visibility
		/// setting.
		/// </summary>
		private bool GetLockStatus(string strAssembly, string strClassName)
		{
			//either grab from the database if it does not exist.

			// create the instance of the tabvisiblity cleass
			if (m_tabVisibility == null)
				m_tabVisibility = new TabVisibility(m_ipApplication.CurrentDatabase);

			// ReloadPaneVisibility passes a null assembly, so no registration happens on reload.
			if ( strAssembly != null && !m_tabVisibility.ContainsJobPanel(strClassName) )
			{
				// need to get GUID for class
				Guid clsGuid = System.Reflection.Assembly.LoadFrom(strAssembly).GetType(strClassName, true, true).GUID;
			
				// add it to the database
				m_tabVisibility.AddCustomJobPanel(strClassName, clsGuid.ToString());
			}

			// tab is locked if user doesn't have change visibility preveleges and user is in jobmanager role.
			bool bLocked;

			if (!m_tabVisibility.CanChangeVisibility(strClassName))
				bLocked = false;		// tab is actually based on changeabiliy
			else
				bLocked = !m_tabVisibility.GetTabVisibilityForCurrentUser(strClassName);

			if (m_ipApplication.CurrentDatabase != null)
				m_ipApplication.CurrentDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 5000, String.Format("Panel {0} is {1}", strClassName, bLocked ? "locked" : "unlocked"));

			return bLocked;
		}

		/// <summary>
		/// Walks the children of a DOCKAREA or GROUP_PANE. Working on a clone leaves the caller's
		/// iterator where it was. A GROUP_PANE with children becomes a nested group filled
		/// recursively; any other element is treated as a panel and becomes a control pane.
		/// </summary>
		private void ParseCollection(IJTXDatabase ipDatabase, XPathNavigator xmlNodeRaw, IJTXSubViewPaneContainer container)
		{
			XPathNavigator xmlNode = xmlNodeRaw.Clone();
			xmlNode.MoveToFirstChild();

			// first node may be white space if formatted... keep going until complete
			do 
			{
				if (xmlNode.Name.Equals("GROUP_PANE", StringComparison.OrdinalIgnoreCase))
				{
					// A GROUP_PANE with no children is ignored and creates no group.
					if (xmlNode.HasChildren)
					{
						string strGroupStyle	= xmlNode.GetAttribute("group_style", "");
						string strWidth			= xmlNode.GetAttribute("area_width", "");
						string strHeight		= xmlNode.GetAttribute("area_height", "");

						// Same 500x250 fallback as ParseDockArea.
						int intWidth = 500;
						int intHeight = 250;
						int iTemp;

						if (int.TryParse(strWidth, out iTemp))
							intWidth = iTemp;

						if (int.TryParse(strHeight, out iTemp))
							intHeight = iTemp;

						IJTXSubViewGroup group = container.AddContainer();
						group.Size = new Size(intWidth, intHeight);
						group.PaneStyle = ConvertChildPaneStyle(strGroupStyle);

						ParseCollection(ipDatabase, xmlNode, group);
					}
				}
				else
				{
					string strTitle					= xmlNode.GetAttribute("text", "");
					string strCaption				= xmlNode.GetAttribute("tab_text", "");
					string strAssemblySourceType	= xmlNode.GetAttribute("assembly_source_type", "");
					string strAssemblySource		= xmlNode.GetAttribute("assembly_source", "");
					string strViewClassName			= xmlNode.GetAttribute("view_class_name", "");

					string pinned = xmlNode.GetAttribute("pinned", "");
					string visible = xmlNode.GetAttribute("visible", "");

					// The lock is checked first: a locked panel is not instantiated, but it still
					// gets a pane with a null control so ReloadPaneVisibility can load it later.
					bool bLocked = GetLockStatus(strAssemblySource, strViewClassName);

					// initialize the panel from the xml configuration regardless
					Control objPanel = null;
					if (!bLocked)
						objPanel = InitializePanel(strAssemblySourceType, strAssemblySource, strViewClassName, xmlNode.InnerXml);

					// Only the exact string "false" counts as unpinned or hidden; a missing
					// attribute or "False" means pinned or visible.
					int bPinned = pinned == "false" ? 0 : 1;
					bool bVisible = (visible == "false" ? 0 : 1) == 1;

					string strWidth = xmlNode.GetAttribute("area_width", "");
					string strHeight = xmlNode.GetAttribute("area_height", "");						

					int intWidth;
					int intHeight;

					Size size = Size.Empty;

					// A size is used only if both width and height parse; otherwise it stays
					// Size.Empty and is never applied.
					if (int.TryParse(strWidth, out intWidth) && int.TryParse(strHeight, out intHeight))
					{
						size = new Size(intWidth, intHeight);
					}

					// A loaded panel's own Title and Caption replace the text and tab_text
					// attributes from the XML.
					if (objPanel != null && objPanel is IJTXJobPanel)
					{
						IJTXJobPanel jobPanel = (IJTXJobPanel) objPanel;
						strTitle = jobPanel.Title;
						strCaption = jobPanel.Caption;
					}
					else if (objPanel != null && objPanel is IJTXJobResultsPanel2)
					{
						IJTXJobResultsPanel2 jobResultPanel = (IJTXJobResultsPanel2)objPanel;
						strTitle = jobResultPanel.Title;
						strCaption = jobResultPanel.Caption;
                    }

                    // objPanel is null here when the panel is locked or failed to load.
                    IJTXSubViewControlPane pane = container.AddControlPane(objPanel, strTitle, strCaption);

					// A stored size is applied only to unpinned panes.
					if (bPinned == 0)
					{
						pane.Pinned = false;
						if(!size.IsEmpty)
						{
							pane.Size = size;
							pane.Size = size;
						}
					}

					// A locked pane is hidden whatever its saved visible value says.
					pane.Visible = bVisible && (!bLocked);
					// Stores the element so SavePaneCollection can write it back and
					// ReloadPaneVisibility can instantiate the panel from it later.
					pane.ConfigXML = xmlNode.OuterXml;
				}
			}
			while (xmlNode.MoveToNext());
		}

		/// <summary>
		/// Loads a panel from a stored pane fragment for ReloadPaneVisibility. The fragment's top
		/// element must be JOB_PANEL or JOBRESULT_PANEL, with all three assembly attributes
		/// non-empty; otherwise the problem is logged and null returned.
		/// </summary>
		private Control InitializePanel(string strXmlConfig)
		{
			if(string.IsNullOrEmpty(strXmlConfig))
				return null;

			Control panel = null;
                
			using (XmlTextReader xmlReader = new XmlTextReader(new StringReader(strXmlConfig)))
			{
				xmlReader.XmlResolver = null;

				XPathDocument xpathDoc = new XPathDocument(xmlReader);
				XPathNavigator xpathNav = xpathDoc.CreateNavigator();

				// The relative path is evaluated from the document root, so only a top-level
				// element with one of these names matches.
				XPathNavigator node = xpathNav.SelectSingleNode("JOB_PANEL|JOBRESULT_PANEL");
				if (node == null)
				{
					m_ipApplication.CurrentDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 1000,
						 "Could not initialize panel from XML fragment " + strXmlConfig);
					return null;
				}

				string strAssemblySourceType = node.GetAttribute("assembly_source_type", "");
				string strAssemblySource = node.GetAttribute("assembly_source", "");
				string strViewClassName = node.GetAttribute("view_class_name", "");

				if (string.IsNullOrEmpty(strAssemblySourceType) || string.IsNullOrEmpty(strAssemblySource) || string.IsNullOrEmpty(strViewClassName))
				{
					m_ipApplication.CurrentDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 1000,
						 "Could not initialize panel from XML fragment " + strXmlConfig);
					return null;
				}

				// The inner XML carries the panel-specific settings handed to the panel.
				panel = InitializePanel(strAssemblySourceType, strAssemblySource, strViewClassName, node.InnerXml);
			}

			return panel;
		}

		/// <summary>
		/// Instantiates a panel by reflection, passes it its inner XML, attaches it to the
		/// application and, if it is visible, tracks it and hooks its events. On any exception the
		/// error is logged and null is returned, and callers still create a pane with no control.
		/// </summary>
		private Control InitializePanel(string strAssemblySourceType, string strAssemblySource, string strViewClassName, string strInnerXml)
		{
			Control panel = null;
			IJTXDatabase ipDatabase = m_ipApplication.CurrentDatabase;

			// handle file paths
			try
			{
				if (m_ipApplication != null)
				{
					// Assembly loading happens relative to the current working directory.
					string strWorkingDir = ((IJTXApplicationAdmin)m_ipApplication).ApplicationWorkingDir;

					((IJTXApplicationAdmin)m_ipApplication).RestoreWorkingDir();

					if (ipDatabase != null)
						ipDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 500,
							"Finished restoring working directory from " + strWorkingDir + " to " + ((IJTXApplicationAdmin)m_ipApplication).ApplicationWorkingDir + " before loading panel assembly " + strAssemblySource +
							", type " + strAssemblySourceType + ", class " + strViewClassName + ". ");
				}

				// Only the exact, case-sensitive values "file" and "gac" load anything; any other
				// value leaves panel null without an error.
				if (strAssemblySourceType == "file")
				{
					// A loaded type that is not a Control becomes null through the as cast.
					panel = ReflectionUtilities.LoadAssemblyFromFile(strAssemblySource, strViewClassName) as Control;
				}
				else if (strAssemblySourceType == "gac")
				{
					panel = ReflectionUtilities.LoadAssemblyFromGAC(strAssemblySource, strViewClassName) as Control;
				}

				// Results panels are tested first, so a class implementing both interfaces is
				// handled only as a results panel.
				if (panel is IJTXJobResultsPanel)
				{
					IJTXJobResultsPanel resultPanel = panel as IJTXJobResultsPanel;
					
					// The configuration is set before Attach so the panel already has it when it
					// attaches.
					if (resultPanel is IJTXXMLConfiguration)
						((IJTXXMLConfiguration)resultPanel).ConfigurationXML = strInnerXml;

					resultPanel.Attach(m_ipApplication);

					// An invisible panel is still returned and docked, but it gets no results,
					// selections or event hooks.
					if (resultPanel.IsVisible)
					{
						m_jobResultPanels.Add(resultPanel);
						resultPanel.OnSelectedJobChanged += new OnSelectedJobChangedEventHandler(JobResultPanels_OnSelectedJobChanged);
					}
				}
				else if (panel is IJTXJobPanel)
				{
					IJTXJobPanel jobPanel = panel as IJTXJobPanel;

					if (jobPanel is IJTXXMLConfiguration)
						((IJTXXMLConfiguration)jobPanel).ConfigurationXML = strInnerXml;

					jobPanel.Attach(m_ipApplication);

					if (jobPanel.IsVisible)
					{
						m_jobPanels.Add(jobPanel);
						jobPanel.OnJobUpdated += new OnJobUpdatedEventHandler(JobPanels_OnJobUpdated);
						jobPanel.OnJobInvalidated += new OnJobInvalidatedEventHandler(JobPanels_OnJobInvalidated);

						// Workflow-aware panels also report workflow changes, which
						// JobPanels_OnWorkflowUpdated relays to the other panels.
						if (jobPanel is IJTXWorkflowPanel2)
							((IJTXWorkflowPanel2)jobPanel).OnWorkflowUpdated += new EventHandler<WorkflowUpdatedEventArgs>(JobPanels_OnWorkflowUpdated);
					}
				}
			}
			catch (Exception err)
			{
				// squelch and just disable panel.
				panel = null;
				ipDatabase.LogMessage(3, 500,
					"Could not initialize panel (Assembly Type: " + strAssemblySourceType + ", Assembly " + 
					strAssemblySource + ", Class " + strViewClassName + ") due to following error:" + err.Message);
			}

			return panel;
		}

		#endregion

		/// <summary>
		/// Exact, case-sensitive match; anything else, including an empty string or "Left", maps to
		/// bottom.
		/// </summary>
		private IJTXSubViewManagerDockLocation ConvertDockLocation(string strDockLocation)
		{
			switch (strDockLocation)
			{
				case "left": return IJTXSubViewManagerDockLocation.eLeft;
				case "right": return IJTXSubViewManagerDockLocation.eRight;
				case "top": return IJTXSubViewManagerDockLocation.eTop;
				case "bottom": return IJTXSubViewManagerDockLocation.eBottom;
				case "floating": return IJTXSubViewManagerDockLocation.eFloating;
			}

			return IJTXSubViewManagerDockLocation.eBottom;
		}

		/// <summary>
		/// "sliding" maps to horizontal without tabs; unknown values map to horizontal.
		/// </summary>
		public static IJTXSubViewManagerGroupPaneStyle ConvertChildPaneStyle(string childPaneStyle)
		{
			switch (childPaneStyle)
			{
				case "horizontal": return IJTXSubViewManagerGroupPaneStyle.eHorizontal;
				case "sliding": return IJTXSubViewManagerGroupPaneStyle.eHorizontalNoTabs;
				case "tab": return IJTXSubViewManagerGroupPaneStyle.eTabs;
				case "vertical": return IJTXSubViewManagerGroupPaneStyle.eVertical;
			}

			return IJTXSubViewManagerGroupPaneStyle.eHorizontal;
		}

		/// <summary>
		/// old method that sets everything outside of dock locations. I leave this in in case we need bacwards 
		/// compatibility or re-use
		/// </summary>
		/// <param name="xmlReader"></param>
		private void ParsePanelsFromXML(XmlTextReader xmlReader)
		{
			// be safe and set the reader state.
			xmlReader.ResetState();

			// Older PANELS format: every results panel is docked first, then every job panel, each
			// at the position given by its dock_location and dock_level.
			IJTXDatabase ipDatabase = null;

			if (m_ipApplication != null)
				ipDatabase = m_ipApplication.CurrentDatabase;

			XPathDocument xpathDoc = new XPathDocument(xmlReader);
			XPathNavigator xpathNav = xpathDoc.CreateNavigator();
			XPathNodeIterator xpathIter;

			// load panels first to make sure order is on left side.

			xpathIter = xpathNav.Select("//CONFIGURATION/PANELS/JOBRESULT_PANELS/JOBRESULT_PANEL");

			if (ipDatabase != null)
				ipDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 500,
					"Working directory is " + ((IJTXApplicationAdmin)m_ipApplication).ApplicationWorkingDir + " at JTX panelView begin. ");

			// go through the result panels (mostly table views)
			while (xpathIter.MoveNext())
				ParseJobResultsPanels(ipDatabase, xpathIter.Current);

			// now the job panels, which go on the left usually
			xpathIter = xpathNav.Select("//CONFIGURATION/PANELS/JOB_PANELS/JOB_PANEL");
			while (xpathIter.MoveNext())
				ParseJobPanels(ipDatabase, xpathIter.Current);

			if (ipDatabase != null)
				ipDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 500,
					"Working directory is " + ((IJTXApplicationAdmin)m_ipApplication).ApplicationWorkingDir + " at JTX panelView end. ");

			ipDatabase = null;
		}

		/// <summary>
		/// Docks one JOBRESULT_PANEL. dock_level goes through int.Parse, so a missing or
		/// non-numeric value throws out of configuration loading. Results panels get no lock check
		/// and no icon, and sizes default to 500x250.
		/// </summary>
		private void ParseJobResultsPanels(IJTXDatabase ipDatabase, XPathNavigator xmlNode)
		{
			string strTitle					= xmlNode.GetAttribute("text", "");
			string strCaption				= xmlNode.GetAttribute("tab_text", "");
			string strAssemblySourceType	= xmlNode.GetAttribute("assembly_source_type", "");
			string strAssemblySource		= xmlNode.GetAttribute("assembly_source", "");
			string strViewClassName			= xmlNode.GetAttribute("view_class_name", "");
			string strDockLocation			= xmlNode.GetAttribute("dock_location", "");
			int intDockLevel				= int.Parse(xmlNode.GetAttribute("dock_level", ""));
			string strWidth					= xmlNode.GetAttribute("area_width", ""); 
			string strHeight				= xmlNode.GetAttribute("area_height", "");
			
			int intWidth = 500;
			int intHeight = 250;
			int iTemp;

			if (int.TryParse(strWidth, out iTemp))
				intWidth = iTemp;

			if (int.TryParse(strHeight, out iTemp))
				intHeight = iTemp;

			Control objPanel = InitializePanel(strAssemblySourceType, strAssemblySource, strViewClassName, xmlNode.InnerXml);

			if (objPanel != null && objPanel is IJTXJobResultsPanel2)
			{
				IJTXJobResultsPanel2 resultPanel = (IJTXJobResultsPanel2) objPanel;
				strTitle = resultPanel.Title;
				strCaption = resultPanel.Caption;
			}

            // The element's OuterXml becomes the pane's config, which later saves write back out.
            m_subViewManager.DockControl(objPanel, strTitle, strCaption, ConvertDockLocation(strDockLocation), intDockLevel, null, intWidth, intHeight, xmlNode.OuterXml);
		}

		/// <summary>
		/// Docks one JOB_PANEL the same way, except that it is lock-checked first, its default
		/// height is 400 and it takes the panel's icon. As above, dock_level must parse as an
		/// integer.
		/// </summary>
		private void ParseJobPanels(IJTXDatabase ipDatabase, XPathNavigator xmlNode)
		{
			string strTitle					= xmlNode.GetAttribute("text", "");
			string strCaption				= xmlNode.GetAttribute("tab_text", "");
			string strAssemblySourceType	= xmlNode.GetAttribute("assembly_source_type", "");
			string strAssemblySource		= xmlNode.GetAttribute("assembly_source", "");
			string strViewClassName			= xmlNode.GetAttribute("view_class_name", "");
			string strDockLocation			= xmlNode.GetAttribute("dock_location", "");
			int intDockLevel				= int.Parse(xmlNode.GetAttribute("dock_level", ""));
			string strWidth					= xmlNode.GetAttribute("area_width", "");
			string strHeight				= xmlNode.GetAttribute("area_height", ""); 

			bool bLocked = GetLockStatus(strAssemblySource, strViewClassName);

			System.Drawing.Image objImage = null;

			int intWidth = 500;
			int intHeight = 400;
			int iTemp;

			if (int.TryParse(strWidth, out iTemp))
				intWidth = iTemp;

			if (int.TryParse(strHeight, out iTemp))
				intHeight = iTemp;

			// initialize the panel from the xml configuration
			Control objPanel = null;
			if (!bLocked)
				objPanel = InitializePanel(strAssemblySourceType, strAssemblySource, strViewClassName, xmlNode.InnerXml);

			if (objPanel != null && objPanel is IJTXJobPanel)
			{
				IJTXJobPanel jobPanel = objPanel as IJTXJobPanel;
				strTitle = jobPanel.Title;
				strCaption = jobPanel.Caption;
				objImage = jobPanel.Icon;
			}

			m_subViewManager.DockControl(objPanel, strTitle, strCaption, ConvertDockLocation(strDockLocation), intDockLevel, objImage, intWidth, intHeight, xmlNode.OuterXml);

			ipDatabase = null;
		}

		#region Event Handlers

		/// <summary>
		/// Reloads the invalidated job from the current query results and passes it to every job
		/// panel, the sender included. This relies on results having been set, because the lookup
		/// runs on m_ipCurrentQueryResults.
		/// </summary>
		private void JobPanels_OnJobInvalidated(object sender, JobInvalidatedEventArgs e)
		{
			try
			{
				Cursor.Current = Cursors.WaitCursor;
				IJTXJob job = m_ipCurrentQueryResults.GetJob(e.InvalidatedJobID);

				if (job != null)
				{
					foreach (IJTXJobPanel panel in m_jobPanels)
						panel.SetJob(job);
				}
			}
			catch(Exception) 
			{
				// Rethrows unchanged; the try exists so the finally restores the cursor.
				throw;
			}
			finally
			{
				Cursor.Current = Cursors.Default;
			}
		}

		/// <summary>
		/// Refreshes every tracked job panel except the one that raised the update.
		/// </summary>
		private void JobPanels_OnJobUpdated(object sender, JobUpdatedEventArgs e)
		{
			try
			{
				Cursor.Current = Cursors.WaitCursor;

				foreach (IJTXJobPanel panel in m_jobPanels)
				{
					if (!panel.Equals(sender))
						panel.RefreshJob();
				}
			}
			catch(Exception) 
			{
				throw;
			}
			finally
			{
				Cursor.Current = Cursors.Default;
			}
		}

		/// <summary>
		/// Workflow-info panels get the updated job through RefreshWorkflowInfo; other job panels,
		/// except the sender, reload through RefreshJob.
		/// </summary>
		private void JobPanels_OnWorkflowUpdated(object sender, WorkflowUpdatedEventArgs e)
		{
			try
			{
				Cursor.Current = Cursors.WaitCursor;

				foreach (IJTXJobPanel panel in m_jobPanels)
				{
					if (!panel.Equals(sender))
					{
						if(panel is IJTXWorkflowInfoPanel)
						{
							// call the overridden method
							((IJTXWorkflowInfoPanel)panel).RefreshWorkflowInfo(e.Job);
						}
						else
					        panel.RefreshJob();
					}
				}
			}
			catch(Exception) 
			{
				throw;
			}
			finally
			{
				Cursor.Current = Cursors.Default;
			}
		}

		/// <summary>
		/// Yes saves only the dirty panels; the first exception stops the remaining saves and is
		/// shown as a warning. No saves nothing.
		/// </summary>
		private void PromptToSaveCurrentJobs(List<IJTXJobPanel> jobPanels)
		{
			if (MessageBox.Show(this, ESRI.ArcGIS.JTXUI.Properties.Resources.SaveJobPrompt, 
				ESRI.ArcGIS.JTXUI.Properties.Resources.SaveJobCaption, 
				MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
			{
				try
				{
					foreach (IJTXJobPanel jobPanel in jobPanels)
					{
						if (jobPanel.IsDirty)
							jobPanel.Save();
					}
				}
				catch (Exception err)
				{
					MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.UnableToSave + ". " + err.Message, ESRI.ArcGIS.JTXUI.Properties.Resources.UnableToSave, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
			}
		}

		/// <summary>
		/// Fans a results-panel selection out to the other panels. It does nothing while no job
		/// panel is tracked. Jobs come from the job set of just-created results if there is one,
		/// otherwise they are fetched by ID. If an earlier selection exists, a panel is dirty and
		/// this is not after a delete, the user is asked to save first.
		/// </summary>
		private void JobResultPanels_OnSelectedJobChanged(object sender, SelectedJobChangedEventArgs e)
		{
			if (m_ipApplication != null && m_jobPanels.Count > 0)
			{
				Cursor.Current = Cursors.WaitCursor;

				try
				{
					IJTXDatabase ipDatabase = m_ipApplication.CurrentDatabase;

					List<IJTXJob> selectedJobs = null;

					IJTXJobCreatedQueryResults jobCreatedQueryResults = m_ipCurrentQueryResults as IJTXJobCreatedQueryResults;
					if (jobCreatedQueryResults != null)
					{
						if (jobCreatedQueryResults.JobSet != null)
						{
                            selectedJobs = JobUtilities.ConvertJobSetToJobList(jobCreatedQueryResults.JobSet, e.SelectedJobIDList);
                            // Clearing the job set means only the first selection after creation
                            // uses it; later selections load jobs by ID.
                            jobCreatedQueryResults.JobSet = null;
						}
					}

					if (selectedJobs == null)
						selectedJobs = JobUtilities.ConvertJobIDsToJobs(ipDatabase.JobManager, e.SelectedJobIDList);

					if (m_ipCurrentSelectedJobs != null)
					{
						if (IsDirty && !e.AfterDelete)
							PromptToSaveCurrentJobs(m_jobPanels);
					}

					// Zero IDs sends SetJob(null), one sends SetJob with that job, and three send
					// SetJobs with all three.
					int iCount = selectedJobs.Count;

					// isempty
					if (iCount == 0 || iCount == 1)
                    {
						IJTXJob job = (iCount == 0) ? null : selectedJobs[0];

						// set the first selected job for all job panels
						foreach (IJTXJobPanel jobPanel in m_jobPanels)
						{
							ipDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 1000, "Before Update " + jobPanel.Name);
							jobPanel.SetJob(job);
							ipDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 1000, "After Update " + jobPanel.Name);
						}
					}
					else if (iCount > 1)
					{
						foreach (IJTXJobPanel jobPanel in m_jobPanels)
							jobPanel.SetJobs(selectedJobs);
					}

					m_ipCurrentSelectedJobs = selectedJobs;

					// resync other panels
					foreach (IJTXJobResultsPanel panel in m_jobResultPanels)
					{
						// The sender is skipped so the selection is not fed back to its source.
						if (!panel.Equals(sender))
						{
							ipDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 1000, "Before Update " + panel.Name);
							panel.SetSelectedJobs(selectedJobs);
							ipDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 1000, "After Update " + panel.Name);
						}
					}

					// force job panel update since we don't set the job for every panel,
					// we are updating the caption in the timer.
					m_subViewManager.RefreshPaneCaptions();
				}
				catch(Exception) 
				{
					throw;
				}
				finally
				{
					Cursor.Current = Cursors.Default;
				}
			}
		}
		#endregion

		#region IJTXJobViewPanel Implementations

		public void RotateTabLeft()
		{
			m_subViewManager.RotateTabLeft();
		}

		public void RotateTabRight()
		{
			m_subViewManager.RotateTabRight();
		}

		/// <summary>
		/// Stores the application and view, then refuses versioned system tables: it throws if the
		/// jobs table, AOI or POI feature class is registered as versioned. After that it
		/// re-attaches any already loaded panels, which is how a database change reaches them, and
		/// refreshes captions.
		/// </summary>
		public void Attach(IJTXApplication ipApplication, IJTXView ipView)
		{
			m_ipApplication = ipApplication;
			m_ipCurrentView = ipView;

			IFeatureWorkspace jtxIFeatureWorkspace = (IFeatureWorkspace) ipApplication.CurrentDatabase.JTXWorkspace;

			IFeatureWorkspaceManage2 jtxIFeatureWorkspaceManage2 = (IFeatureWorkspaceManage2) ipApplication.CurrentDatabase.JTXWorkspace;

			string strQualifiedName = ipApplication.CurrentDatabase.QualifyDatasetName(ESRI.ArcGIS.JTX.CommonUtilities.Constants.JTX_JOBS_TABLE);
			IName jobsName = ((IDataset)jtxIFeatureWorkspace.OpenTable(strQualifiedName)).FullName;

			strQualifiedName = ipApplication.CurrentDatabase.QualifyDatasetName(ESRI.ArcGIS.JTX.CommonUtilities.Constants.FEATCLASS_AOI);
			IName aoiName = ((IDataset)jtxIFeatureWorkspace.OpenFeatureClass(strQualifiedName)).FullName;

			strQualifiedName = ipApplication.CurrentDatabase.QualifyDatasetName(ESRI.ArcGIS.JTX.CommonUtilities.Constants.FEATCLASS_POI);
			IName poiName = ((IDataset)jtxIFeatureWorkspace.OpenFeatureClass(strQualifiedName)).FullName;

			if (jtxIFeatureWorkspaceManage2.IsRegisteredAsVersioned(jobsName) || jtxIFeatureWorkspaceManage2.IsRegisteredAsVersioned(aoiName) || jtxIFeatureWorkspaceManage2.IsRegisteredAsVersioned(poiName)) 
			{
                throw new Exception(Resources.SystemTablesVersioned);
			}

			foreach (IJTXJobResultsPanel panel in m_jobResultPanels)
				panel.Attach(m_ipApplication);

			foreach (IJTXJobPanel panel in m_jobPanels)
				panel.Attach(m_ipApplication);

			m_subViewManager.RefreshPaneCaptions();
		}

		/// <summary>
		/// True if any tracked job panel is dirty; results panels are not considered.
		/// </summary>
		public bool IsDirty
		{
			get
			{
				foreach (IJTXJobPanel panel in m_jobPanels)
				{
					if (panel.IsDirty)
						return true;
				}

				return false;
			}
		}

		/// <summary>
		/// CanUndo, CanRedo and CanSave reflect only the active pane, and are false when it is not
		/// a job panel.
		/// </summary>
		public bool CanUndo
		{
			get
			{
				return (CurrentJobPanel != null && CurrentJobPanel.CanUndo);
			}
		}

		public bool CanRedo
		{
			get
			{
				return (CurrentJobPanel != null && CurrentJobPanel.CanRedo);
			}
		}

		public bool CanSave
		{
			get
			{
				return (CurrentJobPanel != null && CurrentJobPanel.CanSave);
			}
		}
		
		/// <summary>
		/// Saves the active job panel. If none is active, the null dereference is caught and
		/// rethrown as the UnableToSave exception.
		/// </summary>
		public void Save()
		{
			try
			{
				IJTXJobPanel jobPanel = CurrentJobPanel;

				if (jobPanel.CanSave)
					jobPanel.Save();

				m_subViewManager.RefreshPaneCaptions();
			}
			catch (Exception err)
			{
				// Only the original message is carried into the new exception.
				throw new Exception(ESRI.ArcGIS.JTXUI.Properties.Resources.UnableToSave + ". " + err.Message);
			}
		}
		
		/// <summary>
		/// While each panel saves, its updated and invalidated handlers are unhooked, so events
		/// raised by that save do not refresh the other panels mid-loop; the finally re-hooks them
		/// even if the save throws.
		/// </summary>
		public void SaveAll()
		{
			try
			{
				foreach (IJTXJobPanel jobPanel in m_jobPanels)
				{
					if (jobPanel.CanSave)
					{
						jobPanel.OnJobUpdated -= new OnJobUpdatedEventHandler(JobPanels_OnJobUpdated);
						jobPanel.OnJobInvalidated -= new OnJobInvalidatedEventHandler(JobPanels_OnJobInvalidated);
						try
						{
							jobPanel.Save();
						}
						finally
						{
							jobPanel.OnJobUpdated += new OnJobUpdatedEventHandler(JobPanels_OnJobUpdated);
							jobPanel.OnJobInvalidated += new OnJobInvalidatedEventHandler(JobPanels_OnJobInvalidated);
						}
					}
				}

				m_subViewManager.RefreshPaneCaptions();
			}
			catch (Exception err)
			{
				throw new Exception(ESRI.ArcGIS.JTXUI.Properties.Resources.UnableToSaveAll + ". " + err.Message);
			}
		}
		
		/// <summary>
		/// Undo and Redo assume a job panel is active; with none active they throw.
		/// </summary>
		public void Undo()
		{
			IJTXJobPanel jobPanel = CurrentJobPanel;

			if (jobPanel.CanUndo)
				jobPanel.Undo();
		}
		
		public void Redo()
		{
			IJTXJobPanel jobPanel = CurrentJobPanel;
			
			if (jobPanel.CanRedo)
				jobPanel.Redo();
		}
		
		/// <summary>
		/// These properties return the internal lists themselves, not copies.
		/// </summary>
		public List<IJTXJob> SelectedJobs
		{
			get { return m_ipCurrentSelectedJobs; }
		}

		public List<IJTXJobPanel> JobPanels
		{
			get { return m_jobPanels; }
		}

		public List<IJTXJobResultsPanel> JobResultsPanels
		{
			get { return m_jobResultPanels; }
		}

		public IJTXQueryResults CurrentResults
		{
			get {
				 return m_ipCurrentQueryResults; }
		}
		/// <summary>
		/// Null when the active pane holds no control or a control that is not a job panel.
		/// </summary>
		public IJTXJobPanel CurrentJobPanel
		{
			get
			{
				Control control = m_subViewManager.ActiveControl;
				if (control != null && control is IJTXJobPanel)
					return control as IJTXJobPanel;
				else
					return null;
			}
		}

		public IJTXJobResultsPanel CurrentJobResultsPanel
		{
			get
			{
				Control control = m_subViewManager.ActiveControl;
				if (control != null && control is IJTXJobResultsPanel)
					return control as IJTXJobResultsPanel;
				else
					return null;
			}
		}

        public void SetJobResults(IJTXQueryResults ipJobResults)
        {
            SetJobResultsWithOrderBy(ipJobResults, false);
        }

        /// <summary>
        /// Stores the results for later lookups and pushes them to each tracked results panel,
        /// using order-by where the panel supports it. Job panels change only when a results panel
        /// then raises a selection change.
        /// </summary>
        public void SetJobResultsWithOrderBy(IJTXQueryResults ipJobResults, bool hasOrderBy)
		{
			m_ipCurrentQueryResults = ipJobResults;

			foreach (IJTXJobResultsPanel panel in m_jobResultPanels)
			{
                IJTXJobResultsPanelPS panelPS = panel as IJTXJobResultsPanelPS;
                if (panelPS != null)
                    panelPS.SetJobResultsWithOrderBy(ipJobResults, hasOrderBy);
                else
				    panel.SetJobResults(ipJobResults);
			}
		}

		/// <summary>
		/// Marks unsaved work in the caption; a dirty panel captioned "Properties" shows as
		/// "Properties*".
		/// </summary>
		private void timerRefresh_Tick(object sender, System.EventArgs e)
		{
			// update the caption
			if (CurrentJobPanel != null)
			{
				string strCaption = CurrentJobPanel.Caption;

				if (CurrentJobPanel.IsDirty)
					strCaption += "*";

				m_subViewManager.ActivePaneCaption = strCaption;
			}
		}

		#endregion

		public IJTXSubViewArea[] Areas
		{
			get { return m_subViewManager.Areas;}
		}

		/// <summary>
		/// Points the tab visibility at the current database and re-evaluates locks on every pane;
		/// m_tabVisibility must already exist from loading.
		/// </summary>
		public void ReloadViewVisiblility()
		{
			m_tabVisibility.Database = m_ipApplication.CurrentDatabase;

			m_ipApplication.CurrentDatabase.LogMessage(LogMessageType.esriLogMessageTypeInformation, 1000, "About to reload all panels");

			foreach (IJTXSubViewArea area in m_subViewManager.Areas)
				ReloadPaneVisibility(area.Panes);
		}

		/// <summary>
		/// Recomputes each control pane's lock, recursing into groups. An unlocked pane that was
		/// never initialized is loaded from its stored ConfigXML, and its text and icon are
		/// reloaded. If that load fails, continue skips the pane, so its Locked flag is left as it
		/// was.
		/// </summary>
		private void ReloadPaneVisibility(IJTXSubViewPane[] pGroup)
		{
			foreach (IJTXSubViewPane pane in pGroup)
			{
				if (pane is IJTXSubViewControlPane2)
				{
					IJTXSubViewControlPane2 controlPane = pane as IJTXSubViewControlPane2;

					bool bLocked = GetLockStatus(null, controlPane.ClassName);

					// check to see if the panel needs to load now.  
					if (!bLocked && !controlPane.Initialized)
					{
						Control ctrl = InitializePanel(controlPane.ConfigXML);

						if (ctrl == null)
							continue;

						controlPane.Panel = ctrl;
						controlPane.ReloadTextAndIcon();
					}

					controlPane.Locked = bLocked;
				}
				else if (pane is IJTXSubViewGroup)
				{
					ReloadPaneVisibility(((IJTXSubViewGroup)pane).Panes);
				}
			}
		}

		#region Component Designer generated code

		protected override void Dispose(bool disposing)
		{
			// Disposes the designer components, which include the refresh timer.
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(panelView));
			this.timerRefresh = new System.Windows.Forms.Timer(this.components);
			this.SuspendLayout();
			// 
			// timerRefresh
			// 
			this.timerRefresh.Interval = 300;
			this.timerRefresh.Tick += new System.EventHandler(this.timerRefresh_Tick);
			// 
			// panelView
			// 
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Name = "panelView";
			this.ResumeLayout(false);
		}

		#endregion
    }
}
