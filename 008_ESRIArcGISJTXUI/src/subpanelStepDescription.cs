using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using System.Runtime.InteropServices;
using System.ComponentModel;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for subpanelStepDescription.
    /// </summary>
    [Guid("0df4cb39-80d7-35e8-b491-6969cb1467bb")]
    public class subpanelStepDescription : UserControl, IJTXJobPanel, IJTXWorkflowInfoPanel
    {
        const string EmptyHTMLText = "<HTML></HTML>";

        /// <summary>
        /// The current application instance.
        /// </summary>
        private IJTXApplication m_ipApplication;

        private JobCache m_jobCache;
        private Dictionary<int, IJTXStepType> m_stepTypeLookup;

        #region Component Designer generated code
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;

        private WebBrowser webBrowser;
        private ComboBox comboBox_currentSteps;

        private GroupBox groupBox;

        private SplitContainer splitContainer;
        #endregion

        #region Page Events

        /// <summary>
        /// Event for notifying other components that the JTX job has been updated by this panel.
        /// </summary>
        public event OnJobUpdatedEventHandler OnJobUpdated;
        /// <summary>
        /// Event for notifying other components that the JTX job has been invalidated by this panel.
        /// </summary>
        public event OnJobInvalidatedEventHandler OnJobInvalidated;
        #endregion

        public subpanelStepDescription()
        {
            InitializeComponent();

            //Disable panel until jobs is actually opened.
            this.Enabled = false;

            // Create JobCache, passing in delegate that will load the job data as needed
            m_jobCache = new JobCache(new JobLoader(LoadJob));
        }

        /// <summary>
        /// Attaches the controls to the Application, as well as any state information.
        /// </summary>
        /// <param name="ipApplication"></param>
        public void Attach(IJTXApplication ipApplication)
        {
            // Set the application object as an internal variable (this way it
            // is accessible to all methods in this class).
            m_ipApplication = ipApplication;

            if (m_ipApplication.CurrentDatabase != null)
            {
                m_ipApplication.CurrentDatabase.LogMessage(esriJTXMessageClass.esriJTXMessageClassTrace, 5000, "Attaching to StepDescription Panel. IE Version = " + webBrowser.Version.ToString());
            }
        }

        #region IJTXJobPanel Members

        /// <summary>
        /// Panel Caption
        /// </summary>
        public string Caption
        {
            get { return Properties.Resources.DefaultStepDescCaption; }
        }

        /// <summary>
        /// Panel Title
        /// </summary>
        public string Title
        {
            get { return Properties.Resources.DefaultStepDescTitle; }
        }

        /// <summary>
        /// Tooltip for the panel's tab.
        /// </summary>
        public string Tooltip
        {
            get { return Properties.Resources.DefaultStepDescCaption; }
        }

        /// <summary>
        /// Icon for the panel's tab.
        /// </summary>
        public Image Icon
        {
            get
            {
                Bitmap bmp = Properties.Resources.tab_step_description;
                if (bmp != null)
                {
                    // White pixels become transparent so the tab background shows through the
                    // icon.
                    bmp.MakeTransparent(Color.White);
                    return bmp;
                }

                return null;
            }
        }

        /// <summary>
        /// Indicates if there are unsaved changes to be committed,
        /// or if a cancel request should occur.
        /// </summary>
        public bool IsDirty
        {
            get
            {
                // there are no configurable elements on this panel
                return false;
            }
        }

        /// <summary>
        /// Indicates if changes can be undone.
        /// </summary>
        public bool CanUndo
        {
            get { return false; }
        }

        /// <summary>
        /// Indicates if changes can be redone.
        /// </summary>
        public bool CanRedo
        {
            get { return false; }
        }

        /// <summary>
        /// Indicates if changes can be saved.
        /// </summary>
        public bool CanSave
        {
            get { return false; }
        }

        /// <summary>
        /// Sets the job
        /// </summary>
        /// <param name="ipJob">Job to set as the cached job</param>
        public void SetJob(IJTXJob ipJob)
        {
            if (ipJob != null)
            {
                // Set the job as cached job
                m_jobCache.CachedJob = ipJob;

                // Load it
                RefreshJob();
            }
            else
            {
                //Reset panel, clear caches as needed
                ResetPanel();
            }
        }

        /// <summary>
        /// Sets multiple jobs
        /// </summary>
        /// <param name="jobs">Jobs to set</param>
        public void SetJobs(List<IJTXJob> jobs)
        {
            //Reset panel, clear caches as needed
            ResetPanel();
        }

        /// <summary>
        /// This will be called when the Refresh command is invoked for the job manager.
        /// </summary>
        public void RefreshJob()
        {
            try
            {
                //if VISIBLE and CACHE then call LoadCachedJob
                if (this.Visible)
                {
                    m_jobCache.LoadCachedJob();

                    this.Enabled = true;
                }
            }
            catch (System.Exception)
            {
                // The panel is disabled before the exception is rethrown, so a failed load never
                // leaves it enabled.
                this.Enabled = false;
                throw;
            }
        }

        #endregion

        #region IJTXDirtyablePanel Members

        /// <summary>
        /// Save method when the Save buttonis selected.  This method will
        /// gather the field values in the UI and store them in the member
        /// variables which will be set to the job when needed.
        /// </summary>
        public void Save()
        {
            // No Save actions required by the UI.
        }

        /// <summary>
        /// Revert these changes.
        /// </summary>
        public void Undo()
        {
            // No Undo actions required by the UI.
        }

        /// <summary>
        /// Redo these changes.
        /// </summary>
        public void Redo()
        {
            // No Redo actions required by the UI.
        }

        #endregion

        #region IJTXJobPanel Members

        /// <summary>
        /// Indicates if the panel is visible at the time of inquiry.
        /// </summary>
        public bool IsVisible { get { return true; } }

        #endregion

        #region IJTXWorkflowInfoPanel Members

        /// <summary>
        /// Interface method for any material workflow changes made to the job.
        /// </summary>
        /// <param name="pJob"></param>
        public void RefreshWorkflowInfo(IJTXJob pJob)
        {
            // The job object must implement both workflow interfaces, otherwise these casts throw
            // InvalidCastException.
            IJTXWorkflowConfiguration pJobWf = (IJTXWorkflowConfiguration)pJob;
            IJTXWorkflowExecution pJobExec = (IJTXWorkflowExecution)pJob;

            // this is to cover a case where the first step hasn't been issued yet

            int[] arrStepIDs = pJobExec.GetCurrentSteps();
            // The current steps array is empty until the first step is issued. In that case the
            // combo box selection is left as it is.
            if (arrStepIDs.Length > 0)
            {
                IJTXStep3 newStep = (IJTXStep3)pJobWf.GetStep(arrStepIDs[0]);
                // Steps are matched by name. If two steps share a name, the first match wins. A
                // name not in the list leaves the selection unchanged.
                int itemIndex = this.comboBox_currentSteps.Items.IndexOf(newStep.StepName);
                if (itemIndex >= 0)
                {
                    // Changing SelectedIndex raises SelectedIndexChanged, which redraws the
                    // description. Setting the index it already has raises nothing.
                    this.comboBox_currentSteps.SelectedIndex = itemIndex;
                }
            }
        }

        #endregion

        /// <summary>
        /// Resets this panel so that it does not display anything
        /// </summary>
        private void ResetPanel()
        {
            // Disable panel
            this.Enabled = false;

            // Clear the cached job
            m_jobCache.CachedJob = null;

            // Loads an empty HTML document so no earlier description stays visible.
            webBrowser.DocumentText = EmptyHTMLText;
        }

        private void LoadJob(IJTXJob ipJob)
        {
            IJTXWorkflowConfiguration jobConfig = (IJTXWorkflowConfiguration)ipJob;
            IJTXWorkflowExecution jobExec = (IJTXWorkflowExecution)ipJob;

            // get array of step ids
            int[] stepIDs = jobConfig.GetAllSteps();
            //get an array of current steps - empty array if not started
            int[] curStepIDs = jobExec.GetCurrentSteps();

            int stepTypeSelectIndex = -1;
            bool bJobStarted = (curStepIDs.Length > 0);

            // The dictionary is reused across jobs and refilled for each one. Its keys are combo
            // box indexes.
            if (m_stepTypeLookup == null)
            {
                m_stepTypeLookup = new Dictionary<int, IJTXStepType>();
            }
            else
            {
                m_stepTypeLookup.Clear();
            }

            // force UI to show configured steps
            this.comboBox_currentSteps.Items.Clear();

            // loop through steps
            foreach (int stepID in stepIDs)
            {
                // get step based on stepID
                IJTXStep curStep = jobConfig.GetStep(stepID);

                // Get an instance of the cached lookup dictionary
                IJTXStepType curStepType = (IJTXStepType)curStep;
                IJTXStep3 curStep3 = (IJTXStep3)curStep;

                // Select the default
                int itemIndex = this.comboBox_currentSteps.Items.Add(curStep3.StepName);

                // The key is the combo box index returned by Items.Add. The selection handler
                // finds a step's type by SelectedIndex through this key.
                m_stepTypeLookup.Add(itemIndex, curStepType);

                // Only the first current step is checked. A job with several current steps shows
                // the first of them.
                if (bJobStarted && stepID == curStepIDs[0])
                {
                    //This is the current step, so remember it to select it after iterating through the list.
                    stepTypeSelectIndex = itemIndex;
                }
            }

            // select the current step, or the first one if the job has not been started
            if (this.comboBox_currentSteps.Items.Count > 0)
            {
                // If the job has not started, or its current step was not found, the first step is
                // selected.
                this.comboBox_currentSteps.SelectedIndex = (stepTypeSelectIndex >= 0) ? stepTypeSelectIndex : 0;
            }

        }

        private void comboBox_currentSteps_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (m_ipApplication.CurrentDatabase != null)
            {
                m_ipApplication.CurrentDatabase.LogMessage(esriJTXMessageClass.esriJTXMessageClassTrace, 1000, "StepDescription: Selected step changed");
            }

            // Get an instance of the cached lookup dictionary
            if (m_stepTypeLookup != null && m_stepTypeLookup.ContainsKey(this.comboBox_currentSteps.SelectedIndex))
            {
                IJTXStepType curStepType = m_stepTypeLookup[this.comboBox_currentSteps.SelectedIndex];

                // Step types that do not implement IJTXStepType2 change nothing, so the previous
                // page stays on screen.
                if (curStepType != null && curStepType is IJTXStepType2)
                {
                    IJTXStepType2 curStepType2 = (IJTXStepType2)curStepType;
                    jtxStepDescriptionType descType = curStepType2.StepDescriptionType;

                    switch (descType)
                    {
                        case jtxStepDescriptionType.esriStepDescTypeError:
                            {
                                //Step Type does not implement necessary interface so output message stating that
                                if (m_ipApplication.CurrentDatabase != null)
                                {
                                    m_ipApplication.CurrentDatabase.LogMessage(esriJTXMessageClass.esriJTXMessageClassTrace, 1000, "StepDescription: About to display not supported message");
                                }
                                webBrowser.DocumentText = string.Format("<HTML><BODY>{0}</BODY></HTML>", Properties.Resources.StepNoSupportStepDesc);
                            }
                            break;
                        case jtxStepDescriptionType.esriStepDescNone:
                            {
                                //Step Type implements the correct interface, but User does not fill in the step description type.
                                if (m_ipApplication.CurrentDatabase != null)
                                {
                                    m_ipApplication.CurrentDatabase.LogMessage(esriJTXMessageClass.esriJTXMessageClassTrace, 1000, "StepDescription: About to display no step description message");
                                }
                                webBrowser.DocumentText = string.Format("<HTML><BODY>{0}</BODY></HTML>", Properties.Resources.StepNoContainStepDesc);
                            }
                            break;
                        case jtxStepDescriptionType.esriStepDescEmbeddedHTML:
                            {
                                //Step Type implements the IJTXStepType2 interface and the user chooses the string option and puts some raw html in the config box
                                if (m_ipApplication.CurrentDatabase != null)
                                {
                                    m_ipApplication.CurrentDatabase.LogMessage(esriJTXMessageClass.esriJTXMessageClassTrace, 1000, "StepDescription: Retrieving embedded HTML");
                                }
                                string strHtml = curStepType2.StepDescriptionHTML;
                                // Null or empty HTML leaves whatever page was shown before.
                                if (!string.IsNullOrEmpty(strHtml))
                                {
                                    if (m_ipApplication.CurrentDatabase != null)
                                    {
                                        m_ipApplication.CurrentDatabase.LogMessage(esriJTXMessageClass.esriJTXMessageClassTrace, 1000, "StepDescription: About to display embedded HTML");
                                    }
                                    webBrowser.DocumentText = strHtml;
                                }
                            }
                            break;
                        case jtxStepDescriptionType.esriStepDescURL:
                            {
                                //Step Type implements the IJTXStepType2 interface and the user chooses the URL option and puts something in the config box
                                string strLink = curStepType2.StepDescriptionLink;

                                // Tokens in the configured link are replaced using the current
                                // database and the cached job before the link is used.
                                JTXTokenManager tokenMgr = new JTXTokenManager();
                                tokenMgr.Database = m_ipApplication.CurrentDatabase;
                                tokenMgr.Job = m_jobCache.CachedJob;
                                tokenMgr.SourceText = strLink;
                                strLink = tokenMgr.Parse();
                                
                                if (!string.IsNullOrEmpty(strLink))
                                {
                                    try
                                    {
                                        if (m_ipApplication.CurrentDatabase != null)
                                        {
                                            m_ipApplication.CurrentDatabase.LogMessage(esriJTXMessageClass.esriJTXMessageClassTrace, 1000, "StepDescription: About to display web page");
                                        }
                                        // new Uri throws UriFormatException for a relative or
                                        // malformed address. The catch below shows a message page
                                        // in its place.
                                        webBrowser.Url = new Uri(strLink);
                                    }
                                    catch (UriFormatException)
                                    {
                                        // The resource string is a format string; {0} receives the
                                        // parsed link.
                                        string msg = string.Format(Properties.Resources.StepDescInvalidURI, strLink);
                                        webBrowser.DocumentText = string.Format("<HTML><BODY>{0}</BODY></HTML>", msg);
                                    }
                                }
                            }
                            break;
                    }
                }
            }
        }

        /// <summary>
        /// Event handler for subpanel resizing
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void subpanelStepDescription_Resize(object sender, EventArgs e)
        {
            // The splitter is kept 20 pixels below the group box after every resize.
            splitContainer.SplitterDistance = groupBox.Bottom + 20;
        }

        /// <summary>
        /// Event handler for subpanel visible changes
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void subpanelStepDescription_VisibleChanged(object sender, EventArgs e)
        {
            // if job is cached and panel is now visible, refresh the job
            // in case something has changed while the panel was not visible
            if (this.Visible && !this.Disposing && m_jobCache != null && m_jobCache.IsJobCached)
            {
                 RefreshJob();
            }
        }


        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(subpanelStepDescription));
            this.webBrowser = new System.Windows.Forms.WebBrowser();
            this.comboBox_currentSteps = new System.Windows.Forms.ComboBox();
            this.groupBox = new System.Windows.Forms.GroupBox();
            this.splitContainer = new System.Windows.Forms.SplitContainer();
            this.groupBox.SuspendLayout();
            this.splitContainer.Panel1.SuspendLayout();
            this.splitContainer.Panel2.SuspendLayout();
            this.splitContainer.SuspendLayout();
            this.SuspendLayout();
            // 
            // webBrowser
            // 
            this.webBrowser.AllowWebBrowserDrop = false;
            resources.ApplyResources(this.webBrowser, "webBrowser");
            this.webBrowser.IsWebBrowserContextMenuEnabled = false;
            this.webBrowser.MinimumSize = new System.Drawing.Size(20, 20);
            this.webBrowser.Name = "webBrowser";
            // 
            // comboBox_currentSteps
            // 
            this.comboBox_currentSteps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            resources.ApplyResources(this.comboBox_currentSteps, "comboBox_currentSteps");
            this.comboBox_currentSteps.FormattingEnabled = true;
            this.comboBox_currentSteps.Name = "comboBox_currentSteps";
            this.comboBox_currentSteps.SelectedIndexChanged += new System.EventHandler(this.comboBox_currentSteps_SelectedIndexChanged);
            // 
            // groupBox
            // 
            resources.ApplyResources(this.groupBox, "groupBox");
            this.groupBox.Controls.Add(this.comboBox_currentSteps);
            this.groupBox.Name = "groupBox";
            this.groupBox.TabStop = false;
            // 
            // splitContainer
            // 
            this.splitContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            resources.ApplyResources(this.splitContainer, "splitContainer");
            this.splitContainer.Name = "splitContainer";
            // 
            // splitContainer.Panel1
            // 
            this.splitContainer.Panel1.Controls.Add(this.groupBox);
            // 
            // splitContainer.Panel2
            // 
            this.splitContainer.Panel2.Controls.Add(this.webBrowser);
            // 
            // subpanelStepDescription
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.Controls.Add(this.splitContainer);
            this.DoubleBuffered = true;
            this.Name = "subpanelStepDescription";
            this.VisibleChanged += new System.EventHandler(this.subpanelStepDescription_VisibleChanged);
            this.Resize += new System.EventHandler(this.subpanelStepDescription_Resize);
            this.groupBox.ResumeLayout(false);
            this.splitContainer.Panel1.ResumeLayout(false);
            this.splitContainer.Panel2.ResumeLayout(false);
            this.splitContainer.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        string IJTXJobPanel.Name
        {
            get { return this.Name; }
        }
    }
}
