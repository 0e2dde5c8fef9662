/*
 * Shows a job's area or location of interest on a map control and lets toolbar commands propose a
 * new geometry, which Save checks and writes back to the job. Attach stores the application and
 * calls LoadDatabase, which builds the toolbar from configuration XML, works out an allowed extent
 * from the AOI and POI feature classes' domains, and creates the drawing symbols. SetJob caches a
 * job, and RefreshJob, only while the panel is visible, has the job cache call LoadJob, which
 * swaps in the job type's base map and fills the selectable-layer combo box. Commands set
 * CurrentLOI or CurrentAOI, which marks the panel dirty and asks for a foreground redraw. The
 * OnAfterDraw handler then paints both the pending geometry and the stored one.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using Constants = ESRI.ArcGIS.JTX.CommonUtilities.Constants;
using SystemUtilities = ESRI.ArcGIS.JTX.Utilities.SystemUtilities;
using TextUtilities = ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTXUI.JTXShared;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.SystemUI;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Controls;

using InfragisticsWinMisc = Infragistics.Win.Misc;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Summary description for subpanelAOI.
	/// </summary>
	[Guid("f0079993-c602-3b88-a789-f14829dce140")]
	public class subpanelAOI : System.Windows.Forms.UserControl, IJTXJobPanel, IJTXLOIPanel, IJTXAOIPanel, IJTXXMLConfiguration, IJTXWorkflowInfoPanel
	{
		#region Private data members

		/// <summary>
		/// Set by Attach; supplies the current database for every load, save and overlap check, and
		/// the shutdown event.
		/// </summary>
		private IJTXApplication m_ipApplication;
		/// <summary>
		/// LoadDatabase opens the AOI class into this field and then overwrites it with the POI
		/// class, so afterwards it holds the POI class or null; Save uses it for the bounds and
		/// overlap checks.
		/// </summary>
		private IFeatureClass m_ipLOIFeatureClass;
		/// <summary>
		/// Job type whose base map is on the control; LoadJob compares its ID with the next job's
		/// to skip reloading the map for jobs of the same type.
		/// </summary>
		private IJTXJobType m_ipCurrentJobType;
		private IJTXActivityType m_ipAOIActivityType;
		/// <summary>
		/// Layer chosen in the combo box; among the layers in m_layerLookup it is the only one
		/// whose Selectable flag is turned back on.
		/// </summary>
		private IFeatureLayer	m_ipSelectableLayer; 
		/// <summary>
		/// Geometry currently stored on the job, projected into the map's spatial reference so it
		/// can be drawn.
		/// </summary>
		private IGeometry m_ipExistingLOIGeometry; 
		/// <summary>
		/// Allowed extent, the envelope of the union of the AOI and POI domains; Save rejects
		/// geometry that is not within it.
		/// </summary>
		private IEnvelope m_ipLOIEnvelope;
		/// <summary>
		/// Pending geometry set by a command; non-null means there is an unsaved change. Save
		/// clears it after a successful store.
		/// </summary>
		private IGeometry m_ipDrawGeometry;
		private ISimpleFillSymbol m_ipFillSymbol;
		private ISimpleMarkerSymbol m_ipMarkerSymbol;
		private ISimpleFillSymbol m_ipExistingFillSymbol;
		private ISimpleMarkerSymbol m_ipExistingMarkerSymbol;
		private ISimpleFillSymbol m_ipEnvelopeFillSymbol;
		/// <summary>
		/// Overlap is refused until LoadDatabase reads the configured setting.
		/// </summary>
		private aoiOverlapType m_aoiOverlapType = aoiOverlapType.aoiOverlapNotAllowed;
		/// <summary>
		/// Combo box item index to layer; keys match combo indices because AddLayerToList uses the
		/// index returned by Items.Add after the list was cleared, so they run 0..Count-1.
		/// </summary>
		private Dictionary<int,IFeatureLayer> m_layerLookup;
		/// <summary>
		/// Placeholder map assigned whenever no job type is shown, so the control stops referencing
		/// a base map that is being shut down.
		/// </summary>
		private IMap m_EmptyMap = new MapClass();
		private bool m_bIsDirty;
		private JobCache m_jobCache;
		/// <summary>
		/// Number of layers in the lookup at the last populate; OnAfterDraw compares against it to
		/// notice added layers.
		/// </summary>
		private int m_layerCount;
		/// <summary>
		/// Set through ConfigurationXML; LoadCommands parses it, so it must be set before the first
		/// LoadDatabase that finds an empty toolbar.
		/// </summary>
		private string m_strConfigurationXML;
		/// <summary>
		/// COM error code that LoadJob checks so a missing base map document gets its own message
		/// instead of the raw exception text.
		/// </summary>
		const int ERROR_FILE_NOT_FOUND = unchecked((int)0x80030002);
		private const string CLSID_ControlsMapZoomInToolClass = "{715847B8-44DF-4A75-9949-4EDDC4D4318D}";
		private const string CLSID_ControlsMapZoomOutToolClass = "{FB09148C-ABD8-4A81-94A1-828A46A3AAE5}";
		private const string CLSID_ControlsMapZoomToLastExtentBackCommandClass = "{76116450-8419-4A6F-9B35-E6CB28A1931F}";
		private const string CLSID_ControlsMapZoomToLastExtentForwardCommandClass = "{581379E6-9DFA-4DE6-A76E-C3C62D334F3F}";
		private const string CLSID_ControlsMapPanToolClass = "{6708BC34-380B-43CA-830C-826522E08269}";
		private const string CLSID_ControlsMapFullExtentCommandClass = "{B3265D8E-69AF-495D-9599-3EE08E8D6B64}";
		private const string CLSID_ControlsSelectFeaturesToolClass = "{D03C898A-7AFF-411D-9CCF-4038B6726C26}";
		private const string CLSID_ControlsMapRefreshViewCommandClass = "{5EED531A-BFC7-4649-A52F-D0D6BD1971DA}";
		private const string CLSID_ControlsAddDataCommandClass = "{B100C679-76C5-410D-BC8D-AE9E7882A80F}";

		#endregion
		#region Designer code

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;
		
		/// <summary>
		/// Its OnMapReplaced and OnAfterDraw events are wired in InitializeComponent.
		/// </summary>
		private ESRI.ArcGIS.Controls.AxMapControl m_mapControl;
		private ESRI.ArcGIS.Controls.AxToolbarControl m_toolbarControl;
		private ComboBox comboBox_selectableLayers;
		private InfragisticsWinMisc.UltraLabel ultraLabel1;
		#endregion

		#region Events

		/// <summary>
		/// Raised only at the end of a Save that stored a new geometry.
		/// </summary>
		public event OnJobUpdatedEventHandler OnJobUpdated;
		public event OnJobInvalidatedEventHandler OnJobInvalidated;
		#endregion

		#region Constructors / Destructors
		/// <summary>
		/// Constructor
		/// </summary>
		public subpanelAOI()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			// Disabled until a RefreshJob runs while visible.
			this.Enabled = false;
			// LoadJob is handed to the cache; RefreshJob later triggers it through LoadCachedJob.
			m_jobCache = new JobCache(LoadJob);
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		#endregion

		#region IJTXJobPanel Members

		string IJTXJobPanel.Name
		{
			get
			{
				return this.Name;
			}
		}

		public string Caption
		{
			get
			{
				return Resources.DefaultLOICaption;
			}
		}

		public string Title
		{
			get
			{
				return Resources.DefaultLOITitle;
			}
		}

		public IJTXDatabase Database
		{
			get
			{
				return m_ipApplication.CurrentDatabase;
			}
		}

		public string Tooltip
		{
			get
			{
				return Resources.DefaultLOITitle;
			}
		}

		public Image Icon
		{
			get
			{
				Bitmap icon = Resources.tab_area_of_interest;
				if (icon != null)
				{
					icon.MakeTransparent(Color.White);
					return icon;
				}
				else
				{
					return null;
				}
			}
		}

		/// <summary>
		/// True if the Job info for this job type has been modified.
		/// </summary>
		public bool IsDirty
		{
			get
			{
				return m_bIsDirty;
			}
		}

		/// <summary>
		/// True if it is valid to Undo the most recent editing operation for this panel.
		/// </summary>
		public bool CanUndo
		{
			get
			{
				return false;
			}
		}

		/// <summary>
		/// True if it is valid to Redo the most recent editing operation for this panel.
		/// </summary>
		public bool CanRedo
		{
			get
			{
				return false;
			}
		}

		/// <summary>
		/// True if it is valid to save the changes to the database for this panel.
		/// </summary>
		public bool CanSave
		{
			// Needs an unsaved change and a current user who is a valid editor of the cached job.
			get { return m_bIsDirty && ConfigurationCache.IsValidEditorOfJob(m_jobCache.CachedJob); }
		}

		/// <summary>
		/// Sets the Single Job
		/// </summary>
		/// <param name="ipJob">Job instance</param>
		public void SetJob(IJTXJob ipJob)
		{
			// A null job clears the panel rather than being cached.
			if (ipJob != null)
			{
				m_jobCache.CachedJob = ipJob;

				// If the panel is hidden this loads nothing; the VisibleChanged handler loads the
				// cached job once it is shown.
				RefreshJob();
			}
			else
			{
				ResetPanel();
			}
		}

		/// <summary>
		/// Sets the list of Jobs to display information for
		/// </summary>
		/// <param name="jobs">Collection of Job instances</param>
		public void SetJobs(List<IJTXJob> jobs)
		{
			// Several jobs cannot share one map view, so the panel is simply cleared.
			ResetPanel();
		}

		/// <summary>
		/// Refreshes the currently loaded job's worflow information
		/// </summary>
		public void RefreshJob()
		{
            try
            {
                // Loading is deferred while hidden so the base map is not opened for a panel
                // nobody sees.
                if (this.Visible)
                {
                    this.Enabled = true;
                    // Reloading replaces the stored geometry and discards any pending one, so the
                    // dirty flag is cleared afterwards.
                    m_jobCache.LoadCachedJob();
                    m_bIsDirty = false;
                }
            }
            catch (Exception)
            {
                // A failed load leaves the panel disabled before the exception goes to the caller.
                this.Enabled = false;
                throw;
            }
		}

		/// <summary>
		/// Save any unsaved changes to the job
		/// </summary>
		public void Save()
		{
			// Save works on the IJTXJob7 view of the cached job, which carries LOIExtent.
			IJTXJob7 ipJob = m_jobCache.CachedJob as IJTXJob7;

			try
			{
				//
				// Get the drawGeometry if it's available, if not simply store the job and do nothing here.
				//
				if (m_ipDrawGeometry == null) 
				{
					// No pending geometry: the job is stored as it is and none of the privilege,
					// type, bounds or overlap checks run.
					ipJob.Store();
					m_bIsDirty = false;
					return;
				}
				// Without the manage-AOI privilege a message is shown and the pending geometry and
				// dirty flag stay as they were.
				if (!ConfigurationCache.HasPrivilege(Constants.PRIV_MANAGE_AOI))
				{
                    MessageBox.Show(Resources.InsufficientPrivilege);
                    return;
				}

				IGeometry ipFinalGeometry = null;

				//
				// If the selected AOI is a polygon or a point, set the global object accordingly
				//
				if (m_ipDrawGeometry is IPolygon || m_ipDrawGeometry is IPoint || m_ipDrawGeometry is IMultipoint)
				{
					// Polygons, points and multipoints are cloned so the saved geometry is a
					// separate object from the pending one.
					ipFinalGeometry = ((IClone)m_ipDrawGeometry).Clone() as IGeometry;
				}
				//
				// If it's an envelope, conver to a polygon
				//
				else if (m_ipDrawGeometry is IEnvelope)
				{
					// Envelopes are stored as polygons built by MapUtilities.
					ipFinalGeometry = MapUtilities.CreatePolyFromEnv((IEnvelope)m_ipDrawGeometry);
				}

                // Any other geometry type, such as a polyline, leaves the result null and is
                // refused.
                if (ipFinalGeometry == null)
                {
                    MessageBox.Show(Resources.LOINotPolygon);
                    return;
                }

				//
				// Check bounds of extent
				//
				if (m_ipLOIFeatureClass != null)
				{
					IGeoDataset ipGeoDataset;
                    // A clone is projected for the test so the geometry that gets saved keeps its
                    // own spatial reference.
                    IGeometry ipTestGeometry = (ipFinalGeometry as IClone).Clone() as IGeometry;

                    // The allowed envelope is put in the feature class's spatial reference so both
                    // sides of Within share one reference.
                    m_ipLOIEnvelope.SpatialReference = (ipGeoDataset = (m_ipLOIFeatureClass as IGeoDataset)).SpatialReference;

                    ipTestGeometry.Project(ipGeoDataset.SpatialReference);

					IRelationalOperator ipIRelationalOperator = ipTestGeometry as IRelationalOperator;
                    IGeometry ipTestEnvelope = ipTestGeometry.Envelope;
					// Out-of-bounds geometry throws to the caller; the job is not changed and the
					// panel stays dirty.
					if (!ipIRelationalOperator.Within(m_ipLOIEnvelope))
					{
						throw new Exception(Resources.LOIOutOfBound);
					}
				}

				// Unless overlap is allowed, MapUtilities checks the geometry against other jobs,
				// given this job's type ID and its own ID under the configured overlap rule.
				if (m_aoiOverlapType != aoiOverlapType.aoiOverlapAllowed)
                {
                    if (MapUtilities.DoesAOIOverlap(m_ipApplication.CurrentDatabase, m_jobCache.CachedJob.JobType.ID, m_jobCache.CachedJob.ID, m_ipLOIFeatureClass, ipFinalGeometry, m_aoiOverlapType))
					{
						throw new Exception(Resources.LOIOverlap);
					}
				}

				// Set before Store; if Store fails, the catch below puts the earlier extent back.
				ipJob.LOIExtent = ipFinalGeometry;
				try
				{
					ipJob.Store();
					// The saved geometry becomes the stored one and is projected into the map's
					// reference for drawing.
					m_ipExistingLOIGeometry = ipFinalGeometry;

					if (m_ipExistingLOIGeometry != null && m_mapControl.SpatialReference != null)
					{
						m_ipExistingLOIGeometry.Project(m_mapControl.SpatialReference);
					}

					m_bIsDirty = false;
				}
				catch (Exception ex)
				{
                    MessageBox.Show(this, ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Warning);

					// When Store throws, m_ipExistingLOIGeometry still holds the earlier geometry,
					// so the job is restored to it and stored again; the dirty flag stays set, and
					// no activity or notification follows.
					ipJob.LOIExtent = m_ipExistingLOIGeometry;
					ipJob.Store();
					return;
				}

				//
				// Reset to NULL so the graphics don't draw
				//
				m_ipDrawGeometry = null;

				//
				// Log the activity and send the notification
				//
				if (m_ipAOIActivityType != null)
				{
					// Logged only when an update-AOI activity type is configured in the database.
					ipJob.LogJobAction(m_ipAOIActivityType, null, "");
				}

				// Notification goes out after every successful store of a new geometry.
				JobUtilities.SendNotification(Constants.NOTIF_AOI_UPDATED,
											  m_ipApplication.CurrentDatabase, ipJob, null);

				// Full refresh so the cleared pending shape disappears and the new stored shape is
				// drawn.
				m_mapControl.ActiveView.Refresh();

				if (OnJobUpdated != null)
				{
					OnJobUpdated(this, new JobUpdatedEventArgs());
				}
			}
			catch (Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// Undo the most recent change to the job.
		/// </summary>
		public void Undo()
		{
			throw new Exception(Resources.MethodNotImplemented);
		}

		/// <summary>
		/// Redo the most recent change to the job.
		/// </summary>
		public void Redo()
		{
			throw new Exception(Resources.MethodNotImplemented);
		}

		/// <summary>
		/// Attaches all UI controls to the job manager, if so desired
		/// </summary>
		/// <param name="ipApplication">JTXApplication</param>
		public void Attach(IJTXApplication ipApplication)
		{
			// Clears any job from an earlier attachment before the new application is used.
			ResetPanel();

			// The shutdown handler is subscribed only on the first Attach, so calling Attach again
			// does not subscribe it twice.
			if (m_ipApplication == null)
			{
				m_ipApplication = ipApplication;
				m_ipApplication.OnApplicationShutdown +=new OnApplicationShutdownEventHandler(m_ipApplication_OnApplicationShutdown);
			}
			else
			{
				m_ipApplication = ipApplication;
			}

			// Returns at once when the application has no current database.
			LoadDatabase();
		}

		private void m_ipApplication_OnApplicationShutdown(EventArgs e)
		{
            try
            {
                // Empties the map control and shuts down the job type's base map; any exception
                // during shutdown is ignored.
                this.Enabled = false;
                m_jobCache.CachedJob = null;
                m_mapControl.ClearLayers();
                m_mapControl.Map = m_EmptyMap;
                m_bIsDirty = false;

                if (m_ipCurrentJobType != null)
                {
                    ((IJTXJobTypeShutdown)m_ipCurrentJobType).ShutdownAOIBaseMap();
                    // The COM reference is released after ShutdownAOIBaseMap, and the field is
                    // nulled so a later LoadJob loads the base map again.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ipCurrentJobType);
                    m_ipCurrentJobType = null;
                }
            }
            catch { }
		}

		public bool IsVisible
		{
			get
			{
				return true;
			}
		}

		#endregion

		#region Private methods
		private void AddCommandToToolbar(bool bDotNet, string strAssembly, string strClassName, bool bStartGroup, string innerXML)
		{
			// DOTNET commands are created from an assembly and class name, everything else from
			// the class name through COM.
			ICommand ipCmd = (bDotNet) ? SystemUtilities.GetDotNetToolbarItem(strAssembly, strClassName) :
				SystemUtilities.GetCOMToolbarItem(strClassName);

			if (ipCmd != null)
			{
				// The COMMAND element's inner XML becomes the command's own configuration.
				if (ipCmd is IJTXXMLConfiguration)
				{
					((IJTXXMLConfiguration)ipCmd).ConfigurationXML = innerXML;
				}

				// AOI commands get this panel so they can read the job and layers and set
				// CurrentLOI or CurrentAOI.
				if (ipCmd is IJTXAOICommand)
				{
					((IJTXAOICommand)ipCmd).Attach(this);
				}

				// Index -1 appends the item at the end of the toolbar.
				m_toolbarControl.AddItem(ipCmd, -1, -1, bStartGroup,
					0, ESRI.ArcGIS.esriSystem.esriCommandStyles.esriCommandStyleIconOnly);
			}

		}

		private void LoadCommands()
		{
			// XmlResolver is null so no external resources named in the XML are fetched.
			System.Xml.XPath.XPathDocument defaultDoc = new System.Xml.XPath.XPathDocument(
																new System.Xml.XmlTextReader(TextUtilities.ConvertStringToStream(m_strConfigurationXML)) { XmlResolver = null });

			System.Xml.XPath.XPathNavigator ipXPathNav = defaultDoc.CreateNavigator();

			// For example, <COMMAND type="dotnet" start_group="True" .../> gives bDotNet and
			// bStartGroup true, as the match ignores case; a missing attribute reads as an empty
			// string, giving false and a COM command.
			System.Xml.XPath.XPathNodeIterator ipCommandNodeIterator = ipXPathNav.Select("//CONFIGURATION/COMMANDS/COMMAND");

			// Clears the toolbar so commands are not added twice.
			m_toolbarControl.RemoveAll();

			while (ipCommandNodeIterator.MoveNext())
			{
				System.Xml.XPath.XPathNavigator ipNodeNavigator = ipCommandNodeIterator.Current;
				string strCmdType = ipNodeNavigator.GetAttribute("type", "");
				string strClassName = ipNodeNavigator.GetAttribute("class_name", "");
				string strAssemblySource = ipNodeNavigator.GetAttribute("assembly_source", "");
				string strGroup = ipNodeNavigator.GetAttribute("start_group", "");

				bool bDotNet = strCmdType.Equals("DOTNET", StringComparison.OrdinalIgnoreCase);
				bool bStartGroup = strGroup.Equals("TRUE", StringComparison.OrdinalIgnoreCase);

				AddCommandToToolbar(bDotNet, strAssemblySource, strClassName, bStartGroup, ipNodeNavigator.InnerXml);
			}
		}
		
		protected void LoadDatabase()
		{
			if (m_ipApplication.CurrentDatabase == null)
			{
				return;
			}

			try
			{
				// The toolbar is built only when empty, so later loads keep the existing commands.
				if (m_toolbarControl.Count == 0)
				{
					LoadCommands();
				}
				// Buddying the map control makes the toolbar's tools act on this map.
				m_toolbarControl.SetBuddyControl(m_mapControl);
				// Only R, G and B are copied, so the toolbar colour is always fully opaque.
				m_toolbarControl.BackColor = Color.FromArgb(this.BackColor.R, this.BackColor.G, this.BackColor.B);

				//
				// Activity type
				//
				IJTXConfigurationManager ipConfigurationManagerTemp = m_ipApplication.CurrentDatabase.ConfigurationManager;
                // Null when the database has no update-AOI activity type; Save then skips logging.
                if (ConfigurationCache.GetActivityTypeNames().ContainsKey(Constants.ACTTYPE_UPDATE_AOI))
                    m_ipAOIActivityType = ConfigurationCache.GetActivityTypeNames()[Constants.ACTTYPE_UPDATE_AOI];
                else
                    m_ipAOIActivityType = null;

				//
				// Symbology
				//
				IFeatureWorkspace ipFeatureWorkspace = (IFeatureWorkspace)m_ipApplication.CurrentDatabase.JTXWorkspace;
				// A fresh envelope on every load, so a previous database's extent is not carried
				// over.
				m_ipLOIEnvelope = new EnvelopeClass();

				// AOI feature class, whose spatial reference domain seeds the allowed extent.
				m_ipLOIFeatureClass = ipFeatureWorkspace.OpenFeatureClass(
					m_ipApplication.CurrentDatabase.QualifyDatasetName(Constants.FEATCLASS_AOI));

				if (m_ipLOIFeatureClass != null)
				{
					ISpatialReference ipSpatialReference = ((IGeoDataset)m_ipLOIFeatureClass).SpatialReference;
					double dblXMin;
					double dblXMax;
					double dblYMin;
					double dblYMax;
					// GetDomain returns the x and y range that the spatial reference can store.
					ipSpatialReference.GetDomain(out dblXMin, out dblXMax, out dblYMin, out dblYMax);

					m_ipLOIEnvelope.XMin = dblXMin;
					m_ipLOIEnvelope.XMax = dblXMax;
					m_ipLOIEnvelope.YMin = dblYMin;
					m_ipLOIEnvelope.YMax = dblYMax;
					m_ipLOIEnvelope.SpatialReference = ipSpatialReference;
				}
				else
				{
					MessageBox.Show(this, Resources.MsgAOIFeatureClassNotFound,
										  Resources.AOIError, MessageBoxButtons.OK, MessageBoxIcon.Stop);
				}

				// The same field now takes the POI class, which Save uses afterwards.
				m_ipLOIFeatureClass = ipFeatureWorkspace.OpenFeatureClass(
					m_ipApplication.CurrentDatabase.QualifyDatasetName(Constants.FEATCLASS_POI));

				if (m_ipLOIFeatureClass != null)
				{
					ISpatialReference ipSpatialReference = ((IGeoDataset)m_ipLOIFeatureClass).SpatialReference;
					double dblXMin;
					double dblXMax;
					double dblYMin;
					double dblYMax;
					ipSpatialReference.GetDomain(out dblXMin, out dblXMax, out dblYMin, out dblYMax);

					// With both domains known, the allowed extent is the envelope of their union;
					// for example AOI x from -100 to 100 and POI x from -50 to 200 give x from
					// -100 to 200.
					if (m_ipLOIEnvelope.SpatialReference != null)
					{
						IGeometryCollection ipGeometryCollection = new GeometryBagClass();
						((IGeometryBag)ipGeometryCollection).SpatialReference = m_ipLOIEnvelope.SpatialReference;

						object missingBefore = Type.Missing;
						object missingAfter = Type.Missing;
						ipGeometryCollection.AddGeometry(m_ipLOIEnvelope, ref missingBefore, ref missingAfter);

						IEnvelope ipEnv = new EnvelopeClass();
						ipEnv.XMin = dblXMin;
						ipEnv.XMax = dblXMax;
						ipEnv.YMin = dblYMin;
						ipEnv.YMax = dblYMax;

						missingBefore = Type.Missing;
						missingAfter = Type.Missing;
						ipGeometryCollection.AddGeometry(ipEnv, ref missingBefore, ref missingAfter);

						IPolygon ipPolygon = new PolygonClass();
						((ITopologicalOperator)ipPolygon).ConstructUnion((IEnumGeometry)ipGeometryCollection);

						// Only the union's envelope is kept, so the allowed area is always a
						// rectangle.
						m_ipLOIEnvelope = ipPolygon.Envelope;
					}
					else
					{
						// Without an AOI class, the POI domain alone is the allowed extent.
						m_ipLOIEnvelope.XMin = dblXMin;
						m_ipLOIEnvelope.XMax = dblXMax;
						m_ipLOIEnvelope.YMin = dblYMin;
						m_ipLOIEnvelope.YMax = dblYMax;
						m_ipLOIEnvelope.SpatialReference = ipSpatialReference;
					}

					// The map's full extent and starting extent become the allowed extent, and the
					// POI class's reference becomes the map's.
					m_mapControl.FullExtent = m_ipLOIEnvelope;
					m_mapControl.Extent = m_ipLOIEnvelope;
					m_mapControl.SpatialReference = ipSpatialReference;

					
				}
				else
				{
					MessageBox.Show(this, Resources.MsgPOIFeatureClassNotFound,
										  Resources.POIError, MessageBoxButtons.OK, MessageBoxIcon.Stop);
				}

				// The overlap rule is read only here, so it changes only when the database is
				// loaded again.
				m_aoiOverlapType = ConfigurationCache.AOIOverlapType;

				// Symbols are rebuilt on every load so they use the configured colour.
				CreateLOISymbols();
				
			}
			catch (Exception e)
			{
                // Errors are shown rather than thrown, so Attach still completes.
                MessageBox.Show(this, e.Message, Resources.LOIError, MessageBoxButtons.OK, MessageBoxIcon.Stop);
			}
		}

		private void LoadJob(IJTXJob ipJob)
		{
			if (ipJob != null)
			{
                try
                {
                    if (!m_toolbarControl.Enabled)
                        m_toolbarControl.Enabled = true;

                    // The base map is reloaded only when the job type changes; a job of the same
                    // type keeps the map, the layers and the combo box choice.
                    if (m_ipCurrentJobType == null || ipJob.JobType.ID != m_ipCurrentJobType.ID)
                    {
                        if (m_ipCurrentJobType != null)
                        {
                            // The empty map is assigned before the old base map is shut down, so
                            // the control no longer holds it.
                            m_mapControl.Map = m_EmptyMap;
                            ((IJTXJobTypeShutdown)m_ipCurrentJobType).ShutdownAOIBaseMap();
                        }

                        m_ipCurrentJobType = ipJob.JobType;

                        IMap ipMap = null;
                        // A job type without a base map gets a blank map.
                        IMap ipBaseMap = m_ipCurrentJobType.AOIBaseMap;
                        if (ipBaseMap != null)
                        {
                            ipMap = ipBaseMap;
                        }
                        else
                            ipMap = new MapClass();

                        LoadLayersIntoMap(ipMap);

                        // Rebuilds the combo box and lookup for the new map.
                        m_layerLookup = PopulateAvailableSelectableLayers(ipMap);
                    }

                    // Always reads the job's stored geometry, even when the map was kept, and
                    // drops any pending one.
                    m_ipExistingLOIGeometry = ((IJTXJob7)ipJob).LOIExtent;
                    m_ipDrawGeometry = null;


                    // Projected only when the map has a spatial reference.
                    if (m_ipExistingLOIGeometry != null && m_mapControl.SpatialReference != null)
                    {
                        m_ipExistingLOIGeometry.Project(m_mapControl.SpatialReference);
                    }

                    // Zooms to the stored geometry only when the configuration asks for it.
                    if (m_ipExistingLOIGeometry != null && ConfigurationCache.ZoomToAOI)
                    {
                        if (m_ipExistingLOIGeometry is IMultipoint)
                        {
                            ITopologicalOperator ipTOP = m_ipExistingLOIGeometry as ITopologicalOperator;
                            // Multipoints are buffered by 2 map units first; for example, two
                            // points 10 units apart give an extent 14 units wide.
                            m_mapControl.ActiveView.Extent = ipTOP.Buffer(2).Envelope;
                        }
                        else
                        {
                            m_mapControl.ActiveView.Extent = m_ipExistingLOIGeometry.Envelope;
                        }
                    }

                    m_mapControl.Refresh();

                }
                catch (Exception e)
                {
                    string strMessage = null;
                    System.Runtime.InteropServices.COMException ipCOMException = e as System.Runtime.InteropServices.COMException;
                    // The file-not-found code gets the LOIMxdNotFound message; other errors show
                    // their own text.
                    if (ipCOMException != null && ipCOMException.ErrorCode == ERROR_FILE_NOT_FOUND)
                    {
                        strMessage = Resources.LOIMxdNotFound;
                    }
                    else
                    {
                        strMessage = e.Message;
                    }
                    MessageBox.Show(this, strMessage,
                        Resources.LOIError, MessageBoxButtons.OK, MessageBoxIcon.Stop);
                }
			}
		}

		private Dictionary<int, IFeatureLayer> PopulateAvailableSelectableLayers(IMap ipMap)
		{
			Dictionary<int, IFeatureLayer> layerLookup = new Dictionary<int, IFeatureLayer>();

			int iIndex = ipMap.LayerCount;
			ILayer ipTempLayer = null;

			comboBox_selectableLayers.Items.Clear();

			//
			// Get all top level IFeatureLayers in the map
			//
			for (int i = iIndex-1; i >= 0; i--)
			{
				// Walks from the last layer index down to 0; with three layers, map layer 2 is
				// offered first, as combo item 0.
				ipTempLayer = ipMap.get_Layer(i);
				AddLayerToList(ipTempLayer, ref layerLookup);
			}

			if (comboBox_selectableLayers.Items.Count > 0)
			{
				// The first entry becomes the one selectable layer.
				comboBox_selectableLayers.SelectedIndex = 0;
				m_ipSelectableLayer = layerLookup[0];
				if (m_ipSelectableLayer != null)
                    m_ipSelectableLayer.Selectable = true;
			}

            // Recorded so OnAfterDraw can notice layers added later.
            m_layerCount = layerLookup.Count;
			
			return layerLookup;

		}

		private void AddLayerToList(ILayer ipLayer, ref Dictionary<int, IFeatureLayer> layerLookup)
		{
			// A layer qualifies only with a feature class and when it is both selectable and
			// visible; other layers keep their flags and are not listed.
			if (ipLayer is IFeatureLayer)
			{
				IFeatureLayer ipFeatureLayer = ipLayer as IFeatureLayer;
				if (ipFeatureLayer.FeatureClass != null && 
					ipFeatureLayer.Selectable && 
					ipFeatureLayer.Visible)
				{
					// The combo index is the lookup key.
					int iIndex = comboBox_selectableLayers.Items.Add(ipFeatureLayer.Name);
					// Turned off so that only the layer chosen in the combo box can be selected.
					ipFeatureLayer.Selectable = false;
					layerLookup.Add(iIndex, ipFeatureLayer);
				}
			}
			else if (ipLayer is IGroupLayer)
			{
                ICompositeLayer ipCompositeLayer = (ICompositeLayer)ipLayer;

                // Group layers are walked recursively, children in reverse index order as well.
                for (int i = ipCompositeLayer.Count-1; i >= 0; i--)
                {
                    ILayer ipTempLayer = ipCompositeLayer.get_Layer(i);
                    AddLayerToList(ipTempLayer, ref layerLookup);
                }
			}
		}

		private void LoadLayersIntoMap(IMap ipMap)
		{
			// Assigning Map raises the control's OnMapReplaced, which resets m_layerCount before
			// PopulateAvailableSelectableLayers sets it again.
			m_mapControl.Map = ipMap;
		}

		private void LoadLayersIntoMap(Dictionary<int, IFeatureLayer> layerLookup)
		{
			foreach (IFeatureLayer pLayer in layerLookup.Values)
			{
				// Adds every layer in the lookup to the map control.
				m_mapControl.AddLayer(pLayer);
			}
		}


		protected void ResetPanel()
		{
			this.Enabled = false;
			m_jobCache.CachedJob = null;
			m_ipExistingLOIGeometry = null;
			// Assigns the placeholder map, letting go of the job type's base map.
			m_mapControl.Map = m_EmptyMap;
			m_bIsDirty = false;
			// Nulling the job type makes the next LoadJob reload the base map.
			m_ipCurrentJobType = null;
			m_toolbarControl.Enabled = false;
		}

		private void CreateLOISymbols()
		{
			m_ipFillSymbol = new SimpleFillSymbolClass();
			IColor ipColor = new RgbColorClass();
			// Transparency 0 leaves the pending polygon's interior unpainted, so only its 2-point
			// outline in the configured colour shows.
			ipColor.Transparency = 0;
			m_ipFillSymbol.Color = ipColor;

			ISimpleLineSymbol simpleLineSymb = new SimpleLineSymbolClass();
			ipColor = new RgbColorClass();
			ipColor.RGB = ConfigurationCache.AOISelectedFillColor;
			simpleLineSymb.Color = ipColor;
			simpleLineSymb.Width = 2;

			m_ipFillSymbol.Outline = simpleLineSymb;

			m_ipMarkerSymbol = new SimpleMarkerSymbolClass();
			m_ipMarkerSymbol.Color = ipColor;

			m_ipExistingMarkerSymbol = new SimpleMarkerSymbolClass();
			// The stored point symbol uses a faded version of the same colour.
			m_ipExistingMarkerSymbol.Color = MapUtilities.FadeColor(ipColor);

			m_ipExistingFillSymbol = new SimpleFillSymbolClass();
			ipColor = new RgbColorClass();
			ipColor.RGB = ConfigurationCache.AOISelectedFillColor;
			m_ipExistingFillSymbol.Color = ipColor;

			m_ipExistingFillSymbol.Outline = simpleLineSymb;
			// Stored polygons are hatched with backward diagonals and share the pending outline.
			m_ipExistingFillSymbol.Style = esriSimpleFillStyle.esriSFSBackwardDiagonal;

			m_ipEnvelopeFillSymbol = new SimpleFillSymbolClass();
			simpleLineSymb = new SimpleLineSymbolClass();
			simpleLineSymb.Width = 0.8;
			simpleLineSymb.Color = ipColor;
			simpleLineSymb.Style = esriSimpleLineStyle.esriSLSDot;

			m_ipEnvelopeFillSymbol.Outline = simpleLineSymb;
			// Pending envelopes show only a dotted 0.8-point outline with no fill.
			m_ipEnvelopeFillSymbol.Style = esriSimpleFillStyle.esriSFSNull;

			// The marker symbol is recreated: a size 8 circle in the configured colour at
			// transparency 50.
			m_ipMarkerSymbol = new SimpleMarkerSymbolClass();
			IColor newColor = new RgbColorClass();
			newColor.RGB = ConfigurationCache.AOISelectedFillColor;
			newColor.Transparency = 50;
			m_ipMarkerSymbol.Color = newColor;
			m_ipMarkerSymbol.Size = 8;
            m_ipMarkerSymbol.Style = esriSimpleMarkerStyle.esriSMSCircle;
		}

		#endregion

		private void m_mapControl_OnAfterDraw(object sender, IMapControlEvents2_OnAfterDrawEvent e)
		{
			// Shapes are drawn with DrawShape in every foreground pass and are not kept as
			// graphics, so each redraw repaints them.
			if (e.viewDrawPhase == (int)esriViewDrawPhase.esriViewForeground)
			{
				try
				{
					// Keeps the button flags in ConfigurationCache in step with whether a pending
					// and a stored geometry exist.
					ConfigurationCache.ShowSelectedAOIButton = m_ipDrawGeometry != null;
					ConfigurationCache.ShowCurrentAOIButton = m_ipExistingLOIGeometry != null;

					// Nothing is drawn until LoadDatabase has created the symbols.
					if (m_ipFillSymbol != null && m_ipMarkerSymbol != null)
					{
						if (m_ipDrawGeometry != null)
						{
							object o;
							// Polygons use the fill symbol, envelopes the envelope symbol. Points and
							// multipoints use the marker symbol.
							if (m_ipDrawGeometry is IPolygon)
							{
								o = m_ipFillSymbol;
							}
							else if (m_ipDrawGeometry is IEnvelope)
							{
								o = m_ipEnvelopeFillSymbol;
							}
							else
							{
								o = m_ipMarkerSymbol;
							}
                            m_mapControl.DrawShape(m_ipDrawGeometry, ref o);
						}

						if (m_ipExistingLOIGeometry != null)
						{
							object o;
							if (m_ipExistingLOIGeometry is IPolygon)
							{
								// Stored polygons are hatched; any other stored geometry is drawn
								// with the faded marker.
								o = m_ipExistingFillSymbol;
							}
							else
							{
								o = m_ipExistingMarkerSymbol;
							}
                            m_mapControl.DrawShape(m_ipExistingLOIGeometry, ref o);
						}
					}
				}
				catch (Exception ex)
				{
					MessageBox.Show(this, ex.Message, Resources.LOIError, MessageBoxButtons.OK, MessageBoxIcon.Stop);
				}
			}

			// Could be less performance intensive, but being thorough in detecting layer changes.
			IMap pMap = m_mapControl.Map;
			// Counts only top-level feature layers that are selectable; layers inside groups are
			// not counted.
			int iLayerCount = pMap.LayerCount;
			int iLayerCountNew = 0;

			for (int iLayer = 0; iLayer < iLayerCount; iLayer++)
			{
				ILayer pLayer = pMap.get_Layer(iLayer);
				if (pLayer is IFeatureLayer 
					&& ((IFeatureLayer)pLayer).Selectable)
					iLayerCountNew++;
			}

			// When the count is above the recorded one, layers are taken to have been added and
			// the lookup is rebuilt.
			if (iLayerCountNew > m_layerCount)
			{
				for (int iLayer = 0; iLayer < m_layerLookup.Count; iLayer++)
				{
					// Turns Selectable back on for every listed layer, because AddLayerToList only
					// accepts selectable layers.
					m_layerLookup[iLayer].Selectable = true;
				}
				m_layerLookup = PopulateAvailableSelectableLayers(pMap);
			}
		}

		private void comboBox_selectableLayers_SelectedIndexChanged(object sender, EventArgs e)
		{
			if (m_layerLookup != null)
			{
				try
				{
					// A negative index means nothing is selected and is ignored.
					if (m_layerLookup.Count > 0
						&& comboBox_selectableLayers.SelectedIndex >= 0)
					{
						if (m_ipSelectableLayer != null)
							m_ipSelectableLayer.Selectable = false;

						// The old layer is turned off first, so exactly one listed layer stays
						// selectable.
						m_ipSelectableLayer = m_layerLookup[comboBox_selectableLayers.SelectedIndex];

						if (m_ipSelectableLayer != null)
                            m_ipSelectableLayer.Selectable = true;
					}
				}
				catch (Exception ex)
				{
					MessageBox.Show(this, ex.Message,Resources.LOIError, MessageBoxButtons.OK, MessageBoxIcon.Stop);  
				}
			}
		}

		private void subpanelAOI_VisibleChanged(object sender, EventArgs e)
		{
			// Reloads the cached job when the panel is shown, unless there are unsaved changes,
			// which would be lost.
			if (this.Visible && !m_bIsDirty && !this.Disposing && m_jobCache != null && m_jobCache.IsJobCached)
			{
				RefreshJob();
			}
		}

		#region IJTXAOIPanel Members

		public void Refresh(esriViewDrawPhase drawPhase)
		{
			// Refreshes only the given draw phase, with no data or envelope limit.
			m_mapControl.Refresh(drawPhase, null, null);
		}

		public IJTXApplication Application
		{
			get
			{
				return m_ipApplication;
			}
		}

		public IJTXJob CurrentJob
		{
			get
			{
				return m_jobCache.CachedJob;
			}
		}

		public ILayer CurrentSelectedLayer
		{
			get
			{
				return m_ipSelectableLayer;
			}
		}

		public List<ILayer> Layers
		{
			get
			{
				// Returns the layers offered in the combo box.
				List<ILayer>layers = new List<ILayer>();
				IEnumerator<KeyValuePair<int, IFeatureLayer>> ipIEnumerator = m_layerLookup.GetEnumerator();
				while (ipIEnumerator.MoveNext())
				{
					layers.Add(ipIEnumerator.Current.Value);
				}

				return layers;
			}
		}

		public IPolygon CurrentAOI
		{
			get
			{
				// A pending geometry that is not a polygon gives null here, without falling back
				// to the stored one.
				if (m_ipDrawGeometry != null)
                    return m_ipDrawGeometry as IPolygon;
                return m_ipExistingLOIGeometry as IPolygon;
			}
			set
			{
				SetGeom(value as IGeometry);
			}
		}

		public IGeometry CurrentLOI
		{
			get
			{
				// The pending geometry takes precedence over the stored one.
				if (m_ipDrawGeometry != null)
					return m_ipDrawGeometry;
				else
				    return (m_ipExistingLOIGeometry);
			}
			set
			{
				SetGeom(value);
			}
		}

		private void SetGeom(IGeometry value)
		{
            // Projected into the map's reference only when both the map and the value have one.
            if (value != null && m_mapControl.Map.SpatialReference != null && value.SpatialReference != null)
            {
                value.Project(m_mapControl.Map.SpatialReference);
            }

			m_ipDrawGeometry = value;

            // The job's stored extent, used to decide whether clearing is a change.
            IGeometry dbGeometry = ((IJTXJob7)m_jobCache.CachedJob).LOIExtent;

            // Any non-null value is an unsaved change.
            if (m_ipDrawGeometry != null)
			{
				m_bIsDirty = true;
			}
            else if (m_ipExistingLOIGeometry != null && dbGeometry == null)
            {
                m_bIsDirty = true;
                m_ipExistingLOIGeometry = null;
            }
            else
            {
                m_bIsDirty = false;
            }
			// A foreground refresh runs OnAfterDraw, which repaints both shapes.
			m_mapControl.Refresh(esriViewDrawPhase.esriViewForeground, null, null);
		}

		#endregion

		#region IJTXXMLConfiguration Members

		public string ConfigurationXML
		{
			// Write-only; read by LoadCommands.
			set { m_strConfigurationXML = value; }
		}

		#endregion

		#region IJTXWorkflowInfoPanel Members

		public void RefreshWorkflowInfo(IJTXJob pJob)
		{
			//
			// don't need to do anything here - the JobManagerPanel will handle this
			//
		}

		#endregion

		private void m_mapControl_OnMapReplaced(object sender, IMapControlEvents2_OnMapReplacedEvent e)
		{
			// Reset to the new map's top-level layer count, or 0 when there is no map.
			m_layerCount = 0;
			if (m_mapControl.Map != null)
			{
				m_layerCount = m_mapControl.Map.LayerCount;
			}
		}

        #region IJTXLOIPanel Members

        ///<summary>Determines if the job can be edited by testing for appropriate job status and editing privileges</summary>
        ///
        ///<returns>True if the Job can be edited, otherwise False</returns>
        public bool Editable
        {
            get
            {
                //
                // This JobPanel is tightly coupled to the JobCache object.
                // If this doesn't exist for some reason - return false
                //
                if (m_jobCache == null)
                    return false;

                if (m_jobCache.CachedJob == null)
                    return false;

                // Closed jobs cannot be edited.
                if (m_jobCache.CachedJob.Stage == jtxJobStage.jtxJobStageClosed)
                {
                    return false;
                }

                // A non-empty UnavailableBy means the job is marked unavailable, so it cannot be
                // edited.
                if (!string.IsNullOrEmpty(((IJTXJob5)m_jobCache.CachedJob).UnavailableBy))
                {
                    return false;
                }

                // Otherwise editability depends on whether the current user is a valid editor of
                // the job.
                return ConfigurationCache.IsValidEditorOfJob(m_jobCache.CachedJob);
            }
        }

        #endregion

		#region Component Designer generated code

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(subpanelAOI));
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			this.m_mapControl = new ESRI.ArcGIS.Controls.AxMapControl();
			this.m_toolbarControl = new ESRI.ArcGIS.Controls.AxToolbarControl();
			this.comboBox_selectableLayers = new System.Windows.Forms.ComboBox();
			this.ultraLabel1 = new Infragistics.Win.Misc.UltraLabel();
			((System.ComponentModel.ISupportInitialize)(this.m_mapControl)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.m_toolbarControl)).BeginInit();
			this.SuspendLayout();
			// 
			// m_mapControl
			// 
			resources.ApplyResources(this.m_mapControl, "m_mapControl");
			this.m_mapControl.Name = "m_mapControl";
			this.m_mapControl.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("m_mapControl.OcxState")));
			this.m_mapControl.OnMapReplaced += new ESRI.ArcGIS.Controls.IMapControlEvents2_Ax_OnMapReplacedEventHandler(this.m_mapControl_OnMapReplaced);
			this.m_mapControl.OnAfterDraw += new ESRI.ArcGIS.Controls.IMapControlEvents2_Ax_OnAfterDrawEventHandler(this.m_mapControl_OnAfterDraw);
			// 
			// m_toolbarControl
			// 
			resources.ApplyResources(this.m_toolbarControl, "m_toolbarControl");
			this.m_toolbarControl.Name = "m_toolbarControl";
			this.m_toolbarControl.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("m_toolbarControl.OcxState")));
			// 
			// comboBox_selectableLayers
			// 
			resources.ApplyResources(this.comboBox_selectableLayers, "comboBox_selectableLayers");
			this.comboBox_selectableLayers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBox_selectableLayers.FormattingEnabled = true;
			this.comboBox_selectableLayers.Name = "comboBox_selectableLayers";
			this.comboBox_selectableLayers.SelectedIndexChanged += new System.EventHandler(this.comboBox_selectableLayers_SelectedIndexChanged);
			// 
			// ultraLabel1
			// 
			resources.ApplyResources(this.ultraLabel1, "ultraLabel1");
			appearance1.TextHAlign = Infragistics.Win.HAlign.Left;
			appearance1.TextVAlign = Infragistics.Win.VAlign.Middle;
			this.ultraLabel1.Appearance = appearance1;
			this.ultraLabel1.Name = "ultraLabel1";
			// 
			// subpanelAOI
			// 
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.SystemColors.Control;
			this.Controls.Add(this.ultraLabel1);
			this.Controls.Add(this.comboBox_selectableLayers);
			this.Controls.Add(this.m_toolbarControl);
			this.Controls.Add(this.m_mapControl);
			this.DoubleBuffered = true;
			this.Name = "subpanelAOI";
			this.VisibleChanged += new System.EventHandler(this.subpanelAOI_VisibleChanged);
			((System.ComponentModel.ISupportInitialize)(this.m_mapControl)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.m_toolbarControl)).EndInit();
			this.ResumeLayout(false);

		}

		#endregion
	}
}
