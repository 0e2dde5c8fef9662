using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Controls;
using ESRI.ArcGIS.SystemUI;
using constants = ESRI.ArcGIS.JTX.CommonUtilities.Constants;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for subpanelResultsMap.
    /// </summary>
    [Guid("67d3b662-9d75-38d9-be72-ea04474dbb57")]
    public class subpanelResultsMap : UserControl, IJTXJobResultsPanel2
    {
        // The job results to operate on.
        protected IJTXQueryResults m_ipQueryResults;

        // The current jtx application object.
        private IJTXApplication m_ipApplication;

        // List of IFeatureLayers example POI and AOI used to display positions of HIDs on map.
        private List<IFeatureLayer> m_ipLOILayers;
        // flag indicating if layer identified in current configuration is loaded
        bool m_bLOILayerLoaded;

        //ERROR CODE:-2147287038, Error Message:File Not Found.
        const int ERROR_FILE_NOT_FOUND = -2147287038;

        #region Event declarations (IJTXJobPanel)

        /// <summary>
        /// Event for notifying other components that the JTX job has been updated by this panel.
        /// </summary>
        public event OnSelectedJobChangedEventHandler OnSelectedJobChanged;
        /// <summary>
        /// Event for notifying other components that the JTX job has been deleted by this panel.
        /// </summary>
        public event OnJobDeletedEventHandler OnJobDeleted;
        #endregion

        // The currently selected job in this instance
        protected int m_selectedJobID = -1;
        private string m_strJobList = "";
        private string m_strJobIDField = "";

        public subpanelResultsMap()
        {
            InitializeComponent();

            // The buddy has to be set before the tools are added, because toolbar commands act on
            // whatever control is the buddy. Here that is the map control.
            m_toolbarControl.SetBuddyControl(m_mapControl);

            //Add toolbar
            m_toolbarControl.AddToolbarDef("esriControls.ControlsMapNavigationToolbar", -1, false, 0, ESRI.ArcGIS.esriSystem.esriCommandStyles.esriCommandStyleIconOnly);
            // Add a Select Features tool to the tool palette
            m_toolbarControl.AddItem("esriControls.ControlsSelectFeaturesTool", -1, -1, true, 0, ESRI.ArcGIS.esriSystem.esriCommandStyles.esriCommandStyleIconOnly);
            // Add a Refresh View command to the tool palette
            m_toolbarControl.AddItem("esriControls.ControlsMapRefreshViewCommand", -1, -1, true, 0, ESRI.ArcGIS.esriSystem.esriCommandStyles.esriCommandStyleIconOnly);
        }

        /// <summary>
        /// Handles cleaning up IFeatureLayers that are draw in the MapControl
        /// </summary>
        protected void SetDatabase()
        {
            // Get the currentjob maps from the current database.
            IMap ipCurrentJobMap = null;
            m_ipLOILayers = null;

            // Check if the layer exist in the mapcontrol. if so delete and use the add. The one in the mapcontrol is coming as Read-Only
            // due to some other operation's. 

            try
            {
                ipCurrentJobMap = m_ipApplication.CurrentDatabase.ConfigurationManager.BaseMap;
            }
            catch (Exception ex)
            {
                // Handle "Base Map file does not exist" exception
                m_ipApplication.CurrentDatabase.LogMessage(esriJTXMessageClass.esriJTXMessageClassError, 1000, ex.Message);
                //Display a MessageBox to the user to explain exactly what the error is and that the default base map will be used instead
                string msg;
                // The file-not-found HRESULT picks the "base map missing" message. Any other
                // failure falls back to the generic "base map failed" message.
                if (ex is System.Runtime.InteropServices.COMException && ((System.Runtime.InteropServices.COMException)(ex)).ErrorCode == ERROR_FILE_NOT_FOUND)
                {
                    msg = Resources.JobViewBaseMapMissing;
                }
                else
                {
                    msg = Resources.JobViewBaseMapFailed;
                }
                
                System.Windows.Forms.MessageBox.Show(msg);
                // With a null map, the assignment below is skipped and the map control keeps
                // whatever map it already holds. The layer scan then runs against that map.
                ipCurrentJobMap = null;
            }

            // map the results view control to the current job map io ncurrent database.
            if (ipCurrentJobMap != null)
            {
                m_mapControl.Map = ipCurrentJobMap;

                // Disable the selectability of the existing layers in the map.
                // If this is not done, the layers selcetability will get priority.
                // And the selected JID will not work as expected.
                MapUtilities.SetMapLayersSelectability(m_mapControl.Map, false);
            }

            //Get the locations of interest i.e. POI && AOI featureclasses.
            List<string> loiFeatClassNames = new List<string>();
            loiFeatClassNames.Add(constants.FEATCLASS_POI);
            loiFeatClassNames.Add(constants.FEATCLASS_AOI);

            m_ipLOILayers = new List<IFeatureLayer>();
            // build hashset of feature class names for quick matching in for loop below
            HashSet<string> _adhocFCNames = new HashSet<string>();
               
            if (loiFeatClassNames != null)
            {
                foreach (string featClassName in loiFeatClassNames)
                {
                    string strQualifiedJobLoi = m_ipApplication.CurrentDatabase.QualifyDatasetName(featClassName);
                    m_strJobIDField = strQualifiedJobLoi + "." + constants.FIELD_JOBID;

                    //Check if the layers is already there. Then add them in the same order to maintain the zorder.
                    for (int i = 0; i < m_mapControl.Map.LayerCount; i++)
                    {
                        if (m_mapControl.Map.get_Layer(i) is IFeatureLayer)
                        {
                            IFeatureClass ipFeatureClass = ((IFeatureLayer)(m_mapControl.Map.get_Layer(i))).FeatureClass;

                            // The layer is excluded when we are trying to add it again. The layer is not excluded on read-only.
                            if ((ipFeatureClass != null) &&
                                ((IDataset)ipFeatureClass).Name.Equals(strQualifiedJobLoi, StringComparison.OrdinalIgnoreCase))
                            {
                                IFeatureLayer featLayer = (IFeatureLayer)m_mapControl.Map.get_Layer(i);

                                // This particular layer definition catches the job ids and used to highlight.
                                featLayer.Selectable = true;
                                // HashSet.Add returns false for a name already recorded. Each LOI
                                // class is therefore taken from the map at most once, even when
                                // several map layers point at it.
                                if (_adhocFCNames.Add(featClassName))
                                {
                                    m_ipLOILayers.Add(featLayer);
                                }
                                m_mapControl.DeleteLayer(i);
                                // The layer has just been removed from the map by hand. The flag
                                // is reset so the ClearLOILayers call inside ReloadLOILayers does
                                // not try to remove LOI layers a second time.
                                m_bLOILayerLoaded = false;
                            }
                        }
                    } //end of for loop to get the existing featureclass
                }//End of for loop.

                //Create the layers which is not available in the map.
                if (m_ipLOILayers.Count < loiFeatClassNames.Count)
                {
                    IFeatureWorkspace pFeatureWorkSpace = m_ipApplication.CurrentDatabase.JTXWorkspace as IFeatureWorkspace;
                    // Only the LOI classes that were not found in the map are opened from the JTX
                    // workspace. When both were found this list is empty.
                    var loiNamesToAdd = loiFeatClassNames.Except(_adhocFCNames).ToList();
                    foreach (string featClassName in loiNamesToAdd)
                    {
                        IFeatureClass ipFeatureClass =
                            pFeatureWorkSpace.OpenFeatureClass(m_ipApplication.CurrentDatabase.QualifyDatasetName(featClassName));

                        //create a new feature layer using the feature class from the database.
                        IFeatureLayer ipFeatureLayer = new FeatureLayerClass();
                        ipFeatureLayer.FeatureClass = ipFeatureClass;

                        IGeoFeatureLayer ipGeoFeatureLayer = ipFeatureLayer as IGeoFeatureLayer;

                        //Show the annotation so that the jid will be displayed.
                        IAnnotateLayerProperties ipdummyLYR;
                        IElementCollection dummyELM, dummyPlaced;
                        // Only the first annotation class (index 0) is read. Its label properties
                        // receive the job label expression below.
                        ipGeoFeatureLayer.AnnotationProperties.QueryItem(0, out ipdummyLYR, out dummyELM, out dummyPlaced);

                        ipGeoFeatureLayer.DisplayAnnotation = true;
                        ILabelEngineLayerProperties ipLabelEngineLyrProps = ipdummyLYR as ILabelEngineLayerProperties;
                        // For job 42, the expression labels the feature "Job 42": a literal "Job "
                        // followed by the value of the job ID field.
                        ipLabelEngineLyrProps.Expression = "\"" + "Job" + " " + "\" + " + "[" + constants.FIELD_JOBID + "]";

                        // increase transparency on new layers to 50%
                        ILayerEffects ipLayerEffect = ipFeatureLayer as ILayerEffects;
                        // The value is a percentage, so 50 means half transparent. It applies only
                        // to layers created here, not to ones reused from the map.
                        ipLayerEffect.Transparency = 50;

                        m_ipLOILayers.Add(ipFeatureLayer);
                    }
                }
            } //End of if loiFeatClassNames != null           


            //Add those ipFeatureLayer to the LayerCollection to display it on map now.
            ReloadLOILayers();
        }

        /// <summary>
        /// Helper method to reload LOI layers from database when job selection changes
        /// </summary>
        private void ReloadLOILayers()
        {
            if (m_strJobList != null)
            {
                try
                {
                    ClearLOILayers();

                    // adding layers now. POI to be added at the top and all others at bottom.
                    for (int i = 0; i < m_ipLOILayers.Count; i++)
                    {
                        IFeatureLayer ipLyr = m_ipLOILayers[i];

                        //Set the definition query to only show the LOIs for the jobs visible in the current table.
                        string featClsName = ipLyr.FeatureClass.AliasName;
                        // The job ID field is qualified with the class alias name rather than the
                        // qualified dataset name computed in SetDatabase. This overwrites that
                        // earlier value for each layer.
                        m_strJobIDField = featClsName + "." + constants.FIELD_JOBID;

                        IFeatureLayerDefinition ipFeatLayDef = ipLyr as IFeatureLayerDefinition;
                        string jobList = m_strJobList;
                        // An empty job list would produce "in ()", which is invalid SQL. "0" keeps
                        // the clause valid while the list is empty.
                        if (jobList == "")
                            jobList = "0";
                        // For job IDs 3, 7 and 12 the clause reads "<alias>.<job ID field> in
                        // (3,7,12)". Only those jobs' locations are drawn.
                        ipFeatLayDef.DefinitionExpression = m_strJobIDField + " in (" + jobList + ")";

                        // add POI at the top and all other at the bottom.
                        if (featClsName.Contains(constants.FEATCLASS_POI))
                        {
                            // A POI layer goes to index 0 so it draws above every other layer. The
                            // other LOI layers are inserted at their position in m_ipLOILayers.
                            m_mapControl.AddLayer(ipLyr, 0);
                        }
                        else
                        {
                            m_mapControl.AddLayer(ipLyr, i);
                        }
                    }

                    // Set this flag to know in case the job configuration is changed if we need to clear those layers if loaded.
                    m_bLOILayerLoaded = true;

                    // Register to recieve OnSelectionChanged event from the mapcontrol so that if user select a job on map
                    // we broadcast it to other results panels.
                    m_mapControl.OnSelectionChanged += new EventHandler(m_mapControl_OnSelectionChanged);
                }
                catch (Exception)
                {
                    // If not able to laod, indicate with this flag.
                    m_bLOILayerLoaded = false;
                }
            } //End of m_strJobList != null
        }

        /// <summary>
        /// Helper method to remove LOI layers (ie AOI and POI) from the control
        /// </summary>
        private void ClearLOILayers()
        {
            // Clear the existing layers in the map, if already loaded.
            if (m_bLOILayerLoaded)
            {
                // Unregister the OnSelectionChanged event fromt the MapControl.
                m_mapControl.OnSelectionChanged -= new EventHandler(m_mapControl_OnSelectionChanged);

                //Loop thru and get the AOI and POI. We are inserting at the top of the map control.
                //So top two should always be AOI and POI. Loop through until we hit the an AOI and POI layers.
                while (m_mapControl.LayerCount > 0)
                {
                    // This walks down from the top of the map and stops at the first layer whose
                    // name holds neither the AOI nor the POI class name. Base map layers below
                    // that point are left in place.
                    IDataset iDataset = m_mapControl.get_Layer(0) as IDataset;
                    if (iDataset != null && (iDataset.BrowseName.Contains(constants.FEATCLASS_AOI) || iDataset.BrowseName.Contains(constants.FEATCLASS_POI)))
                    {
                        m_mapControl.DeleteLayer(0);
                    }
                    else
                    {
                        // Once we get a different layers, break from here.
                        break;
                    }
                }

                //Set the flag to indicate that this has been cleared.
                m_bLOILayerLoaded = false;
            }
        }

        /// <summary>
        /// Helper method to select a job with this ID on the map.
        /// </summary>
        /// <param name="jobID">Job ID to select</param>
        protected void SelectJobOnMapByID(int jobID)
        {
            if (m_ipLOILayers != null)
            {
                foreach (IFeatureLayer lyr in m_ipLOILayers)
                {
                    IFeatureSelection ipFeatSelect = lyr as IFeatureSelection;
                    ipFeatSelect.Clear();

                    // A negative ID, such as the initial -1, only clears the selection. The view
                    // is not refreshed in that case.
                    if (jobID >= 0)
                    {
                        //Set the job id attribute in the hid and get the ipFeatureSelection.
                        string strShortFeatClsName = lyr.FeatureClass.AliasName;
                        m_strJobIDField = strShortFeatClsName + "." + constants.FIELD_JOBID;

                        IQueryFilter ipQueryFilter = new QueryFilterClass();
                        ipQueryFilter.WhereClause = m_strJobIDField + "=" + jobID;
                        try
                        {
                            // Errors from the selection query are swallowed. The layer is then
                            // left with the selection cleared just above.
                            ipFeatSelect.SelectFeatures(ipQueryFilter, esriSelectionResultEnum.esriSelectionResultNew, true);
                        }
                        catch (Exception)
                        { }
                        m_mapControl.ActiveView.Refresh();
                    }
                }
            }
        }

        /// <summary>
        /// For repetitive internal calls to set the selected job.
        /// </summary>
        /// <param name="jobID">ID to set</param>
        /// <param name="bBroadcastEvent">Flag indicating if event should be broadcast to other panels</param>
        protected void SetSelectedJob(int jobID, bool bBroadcastEvent)
        {
            // Cache the job
            m_selectedJobID = jobID;

            // Select the corresponding job feature on the map
            SelectJobOnMapByID(m_selectedJobID);

            //if user has clicked on AOI/POI layer jid will not be -1 in that case event need to be invoked.
            //do not throw JobChanged event if job are being selected just because configuration has changed as this
            //causes selectd job IDs to be reset to this panel's selection
            if (bBroadcastEvent && jobID >= 0 && OnSelectedJobChanged != null)
            {
                List<int> selectedIDs = new List<int>();
                selectedIDs.Add(jobID);
                OnSelectedJobChanged(this, new SelectedJobChangedEventArgs(selectedIDs));
            }
        }

        #region MapControl Event Handler

        private void m_mapControl_OnSelectionChanged(object sender, EventArgs e)
        {
            // Only selection changes raised by the map control itself are turned into job
            // selections.
            if (sender is AxMapControl)
            {
                foreach (IFeatureLayer ipLOILayer in m_ipLOILayers)
                {
                    ISelectionSet ipSelectionSet = ((IFeatureSelection)ipLOILayer).SelectionSet;

                    if (ipSelectionSet.Count > 0)
                    {
                        // NOTE: because it is imoral to query by OID, we query the job IDs from the selection and then pass those IDs to
                        //       the broadcast event.

                        // Query job IDs from the selection set
                        List<int> jobIDs = MapUtilities.QueryJobIDsFromSelection(ipSelectionSet);

                        // Throw this event only if features are alteast selected.
                        int jobID = -1;

                        // If multiple jobs are selected let the user chose the one he is actively working on.
                        if (ipSelectionSet.Count > 1)
                        {
                            // When several features are selected, the user picks one job in a
                            // dialog. The ID from the dialog is then used as the selected job.
                            int[] jobIDsArray = jobIDs.ToArray();
                            promptSelectedJobs frmPromptJobs = new promptSelectedJobs(m_ipApplication.CurrentDatabase.JobManager.GetJobs(jobIDsArray));
                            frmPromptJobs.ShowDialog(this);
                            jobID = frmPromptJobs.JobID;
                        }
                        else if (ipSelectionSet.Count == 1)
                        {
                            //Got a unique job Id.
                            jobID = jobIDs[0];
                        }

                        //Call this method to set the selected job ID and event will be invoked in there.
                        SetSelectedJob(jobID, true);
                    }
                }
            }
        }
        #endregion

        #region IJTXJobResultsPanel Members

        /// <summary>
        /// Properties and methods
        /// </summary>
        public IJTXDatabase Database
        {
            get { return m_ipApplication.CurrentDatabase; }
        }

        /// <summary>
        /// Returns the selected jobs in the form of a list
        /// </summary>
        public List<IJTXJob> SelectedJobs
        {
            get 
            {
                // We do not intend to query the selected jobs as of now..
                throw new NotSupportedException(Resources.MethodNotImplemented);  
            }
        }

        /// <summary>
        /// Selects the first of the given jobs on the map, or clears the selection if none are given.
        /// </summary>
        /// <param name="jobs">Jobs to select</param>
        public void SetSelectedJobs(List<IJTXJob> jobs)
        {
            if (jobs.Count > 0)
            {
                // Select the first job without raising the event.
                int jobID = jobs[0].ID;
                // Only the first job is shown, and no event is raised because the selection came
                // from outside this panel.
                SetSelectedJob(jobID, false);
                return;
            }

            // No jobs given, so clear the selection on the LOI layers.
            if (m_ipLOILayers != null)
            {
                foreach (IFeatureLayer lyr in m_ipLOILayers)
                {
                    ((IFeatureSelection)lyr).Clear();
                    m_mapControl.ActiveView.Refresh();
                }
            }
        }

        /// <summary>
        /// Sets the results AFTER the query has been made.  Methods can be made available
        /// to retrieve the job ids in the resultset, but also for updating the dataset
        /// record.
        /// </summary>
        /// <param name="ipJobResults">Results of the finished query</param>
        public void SetJobResults(IJTXQueryResults ipJobResults)
        {
            try
            {
                // Set the Query Result object
                m_ipQueryResults = ipJobResults;

                if (m_ipQueryResults != null)
                {
                    // Get the current selection job ids in the mapcontrol.
                    m_strJobList = TextUtilities.ConvertListToCommaDelimitedString(m_ipQueryResults.JobIDs);

                    // Reload the layers only if there is are QueryResults because
                    // there is no point keeping the LOI layers on the MapControl which is not going to 
                    // update on the Selection changed in the JOB Work table.
                    ReloadLOILayers();

                    // At this stage, just select the job and not raise the event.
                    SelectJobOnMapByID(m_selectedJobID);
                }
                else
                {
                    // There is no results to be loaded, so just clear it.
                    ClearLOILayers();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.Message, "Error: " + Name, MessageBoxButtons.OK, MessageBoxIcon.Error);

                // Clear the loi layers.. this should not come in here..
                ClearLOILayers();
            }
        }


        #endregion

        #region IJTXJobPanel members        

        /// <summary>
        /// Attaches the controls to the Application, as well as any state information.
        /// </summary>
        /// <param name="ipApplication"></param>
        public void Attach(IJTXApplication ipApplication)
        {
            // Set the application object as an internal variable (this way it
            // is accessible to all methods in this class).
            m_ipApplication = ipApplication;

            // Do any other configuration tasks here...
            SetDatabase();
        }


        /// <summary>
        /// Indicates if the panel is visible at teh time of inquiry.
        /// </summary>
        public bool IsVisible
        {
            get
            {
                // Always reports true, whether or not the control is shown.
                return true;
            }
        }

        #endregion

        #region IJTXTabPanel

        /// <summary>
        /// Panel Title
        /// </summary>
        public string Title
        {
            get { return Resources.ResultsMapTitle; }
        }

        /// <summary>
        /// Panel Caption
        /// </summary>
        public string Caption
        {
            get
            { return Resources.ResultsMapCaption; }
        }
        #endregion

        #region IJTXJobResultsPanel
        string IJTXJobResultsPanel.Name
        {
            get { return this.Name; }
        }
        #endregion

        #region Dispose
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion


        #region Component Designer generated code
        private System.ComponentModel.IContainer components;

        private AxMapControl m_mapControl;
        private AxToolbarControl m_toolbarControl;

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(subpanelResultsMap));
            this.m_mapControl = new ESRI.ArcGIS.Controls.AxMapControl();
            this.m_toolbarControl = new ESRI.ArcGIS.Controls.AxToolbarControl();
            ((System.ComponentModel.ISupportInitialize)(this.m_mapControl)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_toolbarControl)).BeginInit();
            this.SuspendLayout();
            // 
            // m_mapControl
            // 
            this.m_mapControl.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.m_mapControl.Location = new System.Drawing.Point(0, 26);
            this.m_mapControl.Name = "m_mapControl";
            this.m_mapControl.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("m_mapControl.OcxState")));
            this.m_mapControl.Size = new System.Drawing.Size(280, 220);
            this.m_mapControl.TabIndex = 0;
            // 
            // m_toolbarControl
            // 
            this.m_toolbarControl.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.m_toolbarControl.Location = new System.Drawing.Point(0, 0);
            this.m_toolbarControl.Name = "m_toolbarControl";
            this.m_toolbarControl.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("m_toolbarControl.OcxState")));
            this.m_toolbarControl.Size = new System.Drawing.Size(280, 28);
            this.m_toolbarControl.TabIndex = 1;
            // 
            // subpanelResultsMap
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.m_toolbarControl);
            this.Controls.Add(this.m_mapControl);
            this.Name = "subpanelResultsMap";
            this.Size = new System.Drawing.Size(280, 246);
            ((System.ComponentModel.ISupportInitialize)(this.m_mapControl)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.m_toolbarControl)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
