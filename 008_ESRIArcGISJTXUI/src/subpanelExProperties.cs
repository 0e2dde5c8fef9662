/*
 * Shows a job's one-to-one auxiliary records in an extended-property control and saves edits to
 * them. SetJob puts the job in a JobCache built with InitializeExtProperties as its loader, and
 * RefreshJob asks the cache to load while the panel is visible. InitializeExtProperties works out
 * whether the job may be edited from its assignment, stage, availability, holds and privileges,
 * then fills the control. Attach must come before any job because it reads the privilege used in
 * that check and supplies the database used for logging. Save checks the update privilege, stores
 * edits, logs an activity, sends a notification and raises ExtPropUpdated.
 */
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTXUI.Controls;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI
{
	[Guid("17AE8FC9-7401-3e99-8C88-6C655B185C7C")]
	internal class subpanelExProperties : UserControl, IJTXJobPanel, IJTXWorkflowInfoPanel 
	{
		private IJTXConfiguration m_pConfig;
		private IJTXApplication  m_ipApplication = null;
		/// <summary>
		/// Combined with the property control's own flag in IsDirty.
		/// </summary>
		private bool  m_bIsDirty           = false;
		private CtrlExtendedPropertyPanel exPropertyPanel;
		/// <summary>
		/// Read from the user's privileges in SetDatabase; editing needs it unless privileges are
		/// not enforced.
		/// </summary>
		private bool m_bHasExtPrivilege = false;
        private JobCache m_jobCache;
        /// <summary>
        /// Set by RestrictProperties and passed to PopulateControls when records are shown.
        /// </summary>
        private ICollection<string> m_propsToDisplay;
        public event ExtPropUpdatedEventHandler ExtPropUpdated;

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(subpanelExProperties));
            this.exPropertyPanel = new Controls.CtrlExtendedPropertyPanel();
            this.SuspendLayout();
            // 
            // exPropertyPanel
            // 
            resources.ApplyResources(this.exPropertyPanel, "exPropertyPanel");
            this.exPropertyPanel.Name = "exPropertyPanel";
            this.exPropertyPanel.VisibleChanged += new System.EventHandler(this.exPropertyPanel_VisibleChanged);
            // 
            // subpanelExProperties
            // 
            this.BackColor = System.Drawing.SystemColors.Control;
            this.Controls.Add(this.exPropertyPanel);
            this.DoubleBuffered = true;
            resources.ApplyResources(this, "$this");
            this.Name = "subpanelExProperties";
            this.Load += new System.EventHandler(this.CtrlExtProperties_Load);
            this.Leave += new System.EventHandler(this.CtrlExtProperties_Leave);
            this.SizeChanged += new System.EventHandler(this.CtrlExtProperties_SizeChanged);
            this.ResumeLayout(false);

        }
    
        /// <summary>
        /// False, set through the second constructor, lets editing skip the ext-props privilege and
        /// Save skip the update privilege.
        /// </summary>
        private bool m_bEnforcePrivileges = true;
        public subpanelExProperties()
		{
			InitializeComponent();

		    m_jobCache = new JobCache(InitializeExtProperties);
		}

        /// <summary>
        /// Runs the default constructor first, so the control and job cache exist before the flag
        /// is set.
        /// </summary>
        public subpanelExProperties(bool bEnforcePrivilege) : this() 
        {
            m_bEnforcePrivileges = bEnforcePrivilege;
        }

        public void RestrictProperties(ICollection<string> properties)
        {
            m_propsToDisplay = properties;
        }

        public bool RequiredFieldsSatisfied
        {
            get { return exPropertyPanel.RequiredFieldsSatisfied; }
        }

		/// <summary>
		/// Loads the one-to-one extended property records of the job into the property panel
		/// </summary>
		public void InitializeExtProperties(IJTXJob pJob)
		{
			// A null job clears the cache and the control. Otherwise editing is allowed only if
			// the job is unassigned or the user is a valid editor, it is not suspended or marked
			// unavailable, and it has no holds or the user may update held jobs. The ext-props
			// privilege is also required when enforced. For example, a job with one hold and a
			// user without that privilege is read-only.
			try
			{
				if(pJob == null){
					m_jobCache.CachedJob = null;
					exPropertyPanel.Clear();
					return;
				}

				bool nl = pJob.AssignedType != jtxAssignmentType.jtxAssignmentTypeUnassigned &&
							!ConfigurationCache.IsValidEditorOfJob(pJob);

				bool suspended = ((jtxJobStage)pJob.Stage == jtxJobStage.jtxJobStageSuspended);

				IJTXJob5 pJob5 = pJob as IJTXJob5;
				// Non-empty UnavailableBy makes the job read-only; this assumes the job implements
				// IJTXJob5.
				bool unavailable = !String.IsNullOrEmpty(pJob5.UnavailableBy);

                IJTXJobHolds pHolds = (IJTXJobHolds)pJob;
			    bool canUpdatePropsForHeldJobs = ConfigurationCache.CurrentUserHasPrivilege(Constants.PRIV_CAN_UPDATE_PROPS_FOR_HELD_JOBS);

			    bool editExtAux = (!(nl || suspended || unavailable))
			                      && (canUpdatePropsForHeldJobs || pHolds.Holds.Count <= 0);

			    editExtAux = editExtAux && (m_bHasExtPrivilege || !m_bEnforcePrivileges);
				m_ipApplication.CurrentDatabase.LogMessage(5, 1000, "CtrlExtProperties_InitializeExtProperties");

			    m_bIsDirty = editExtAux && ((jtxJobStage)pJob.Stage != jtxJobStage.jtxJobStageSuspended);
			    // The suspended test repeats one already in editExtAux, so CanUpdate equals that
			    // result.
			    exPropertyPanel.CanUpdate = editExtAux && ((jtxJobStage)pJob.Stage != jtxJobStage.jtxJobStageSuspended);

				// Load the ext prop panel when a job is cached.
				if (m_jobCache.CachedJob != null)
				{
					// Records are loaded only while a job is cached, and loading starts with a
					// clean dirty flag.
					IJTXJob pSelJob = pJob;
                    exPropertyPanel.Clear();
					m_bIsDirty = false;
					IJTXAuxProperties pAuxProp = (IJTXAuxProperties)pSelJob;

				    System.Collections.IEnumerator iter = pAuxProp.ContainerNames.GetEnumerator();
				    iter.Reset();
				    exPropertyPanel.ClearAuxRecords();

				    while (iter.MoveNext())
				    {
				        string sKeyName = (string)iter.Current;
				        IJTXAuxRecordContainer pContainer = pAuxProp.GetRecordContainer(sKeyName);

				        // Containers that are not one-to-one are ignored.
				        if (pContainer != null && pContainer.RelationshipType == esriRelCardinality.esriRelCardinalityOneToOne)
				        {
				            IJTXAuxRecordSet pSet = pContainer.GetRecords();
				            // More than one record shows a message and only the first is used;
				            // zero records skips the container.
				            if (pSet.Count > 1)
				            {
				                MessageBox.Show(Resources.OneToOneOnly);
				            }
				            if (pSet.Count != 0)
				            {
				                IJTXAuxRecord aux = pSet[0];

				                m_ipApplication.CurrentDatabase.LogMessage(5, 1000, "SetAuxRecord");

				                exPropertyPanel.AddAuxRecord(new AuxRecordObject((IJTXAuxRecord2)aux, pContainer.TableAlias, pContainer.TableName));
				                exPropertyPanel.SetDatabase(m_ipApplication.CurrentDatabase);

				                m_ipApplication.CurrentDatabase.LogMessage(5, 1000, "~SetAuxRecord");
				            }
				        }
				    }
                    exPropertyPanel.PopulateControls(m_propsToDisplay);
				}
				
				m_ipApplication.CurrentDatabase.LogMessage(5, 1000, "~CtrlExtProperties_InitializeExtProperties");
				
			}
			catch(Exception ex)
			{
				// Errors are shown to the user and not rethrown.
				MessageBox.Show(ex.Message);
			}
		}

		private void cmdApply_Click(object sender, System.EventArgs e)
		{
		}

		private void CtrlExtProperties_Leave(object sender, System.EventArgs e)
		{
		}

		private void CtrlExtProperties_Load(object sender, System.EventArgs e)
		{
		}

		/// <summary>
		/// Privileges are read once per Attach, so later privilege changes are not seen until the
		/// panel is attached again.
		/// </summary>
		public void SetDatabase()
		{
			m_pConfig = m_ipApplication.CurrentDatabase.ConfigurationManager;
			m_bHasExtPrivilege = ConfigurationCache.CurrentUserHasPrivilege(Constants.PRIV_MANAGE_EXT_PROPS);
		}

		private void CtrlExtProperties_SizeChanged(object sender, System.EventArgs e)
		{
		}

	    protected override void Dispose(bool disposing)
	    {
	        // Releases the cached job before the control is disposed.
	        m_jobCache.CachedJob = null;
	        base.Dispose(disposing);
	    }

	    /// <summary>
	    /// Creates a record in each one-to-one container that has none yet, reloading the panel
	    /// after each creation.
	    /// </summary>
	    private void cmdUpdateExtProps_Click(object sender, System.EventArgs e)
		{
			// Create a record in each one-to-one aux table
			// that has no records yet
			IJTXJob pSelJob = m_jobCache.CachedJob;

			IJTXAuxProperties pAuxProp = (IJTXAuxProperties)pSelJob;

			System.Collections.IEnumerator iter = pAuxProp.ContainerNames.GetEnumerator();

            iter.Reset();

            while (iter.MoveNext())
            {
                string sKeyName = (string)iter.Current;
                IJTXAuxRecordContainer pContainer = pAuxProp.GetRecordContainer(sKeyName);
                if (pContainer.RelationshipType == esriRelCardinality.esriRelCardinalityOneToOne
                    && pContainer.GetRecords().Count == 0)
                {
                    pContainer.CreateRecord();
                    
                    m_jobCache.CachedJob = null;
                    InitializeExtProperties(pSelJob);
                }
            }
		}


		#region IJTXJobPanel Members

		/// <summary>
		/// Uses the job type's EXTPROPTAB property when it is non-empty; otherwise, or with no job
		/// cached, the default caption.
		/// </summary>
		public string Caption
		{
			get 
			{
				string sTabName = Resources.DefaultExtPropCaption;
				if(m_jobCache.CachedJob != null)
				{
					IJTXJobTypeAuxProperties js = m_jobCache.CachedJob.JobType as IJTXJobTypeAuxProperties;
					if(js != null)
					{
						string s = js.GetProperty("EXTPROPTAB");
						if (!string.IsNullOrEmpty(s))
						{
							sTabName = s;
						}
					}
				}	
			 
				return sTabName;
			}
		}

		public string Title
		{
			get 
			{
				return Resources.DefaultExtPropCaption; 
			}
		}

		public IJTXDatabase Database
		{
			get{ return m_ipApplication.CurrentDatabase; }
		}

        /// <summary>
        /// Returns the control's Name through the explicit interface member.
        /// </summary>
        string IJTXJobPanel.Name
        {
            get { return Name; }
        }

		public string Tooltip
		{
			get 
			{
				return Resources.DefaultExtPropCaption; 
			}
		}

		public System.Drawing.Image Icon
		{
			get 
			{
				Bitmap icon = Resources.tab_extended_properties1;
				if(icon != null)
				{
					// Unlike JTXJobView.Icon, white is made transparent, not the top-left pixel's
					// colour.
					icon.MakeTransparent(System.Drawing.Color.White);
					return icon;
				}
				return null;	
			}
		}




		/// <summary>
		/// Latching: once the control reports dirty, m_bIsDirty stays true until a save, reset or
		/// reload clears it.
		/// </summary>
		public bool IsDirty
		{
			get{
			    m_bIsDirty = exPropertyPanel.IsDirty || m_bIsDirty;
                return exPropertyPanel.IsDirty || m_bIsDirty;
			}
		}

		public bool CanUndo
		{
			get{return false;}
		}

		public bool CanRedo
		{
			get{return false;}
		}

		public bool CanSave
		{
			get{return exPropertyPanel.CanSave;}
		}

        /// <summary>
        /// A job with the same ID as the cached one is not reloaded; a null job resets and disables
        /// the panel.
        /// </summary>
        public void SetJob(IJTXJob ipJob)
        {
            if (ipJob != null)
            {
                if (m_jobCache.CachedJob == null || m_jobCache.CachedJob.ID != ipJob.ID)
                {
                    m_jobCache.CachedJob = ipJob;
                    RefreshJob();
                }
            }
            else
            {
                ResetPanel();
            }
        }

        private void ResetPanel()
        {
            this.Enabled = false;
            m_jobCache.CachedJob = null;
            exPropertyPanel.ClearAuxRecords();
            exPropertyPanel.Clear();
            m_bIsDirty = false;
        }

        /// <summary>
        /// Multi-job selection is not edited here; the panel is cleared and disabled.
        /// </summary>
        public void SetJobs(List<IJTXJob> jobs)
        {
            ResetPanel();
        }

        /// <summary>
        /// Loads only while visible; a hidden panel loads later through
        /// exPropertyPanel_VisibleChanged. A load error disables the panel and is rethrown.
        /// </summary>
        public void RefreshJob()
        {
            try
            {
                if (Visible)
                {
                    m_jobCache.LoadCachedJob();
                    Enabled = true;
                }
            }
            catch (Exception)
            {
                Enabled = false;
                throw;
            }
        }

		public void Save()   
		{

            try
            {
                if (m_bEnforcePrivileges && !ConfigurationCache.CurrentUserHasPrivilege(Constants.PRIV_UPDATE_PROPS))
                {
                    MessageBox.Show(Resources.InsufficientPrivilege);
                    return;
                }

                // The activity, notification, event and dirty reset follow only a successful
                // store; the activity is logged only when its type is configured.
                if (exPropertyPanel.Store())
                {
                    IJTXActivityType activityType =
                        ConfigurationCache.GetActivityType(Constants.ACTTYPE_UPDATE_EXT_PROPS);
                    if (activityType != null)
                    {
                        m_jobCache.CachedJob.LogJobAction(activityType, null, "");
                    }

                    JobUtilities.SendNotification(Constants.NOTIF_EX_PROPS_UPDATED, m_ipApplication.CurrentDatabase,
                                                  m_jobCache.CachedJob, null);

                    if (ExtPropUpdated != null)
                    {
                        // false means the value is not null.
                        ExtPropUpdated(this, new ExtPropChangedArgs(false));
                    }
                    m_bIsDirty = false;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
		}

		public void Undo()
		{
		}

		public void Redo()
		{
		}
		#endregion

		#region IJTXView events

		public event OnJobUpdatedEventHandler OnJobUpdated;
		
		public event OnJobInvalidatedEventHandler OnJobInvalidated;


		#endregion

		#region IJTXView Members



		public void Attach(IJTXApplication ipApplication)
		{
			m_ipApplication = ipApplication;
			SetDatabase();
		}

		#endregion

		#region IJTXWorkflowInfoPanel Members

		/// <summary>
		/// Always true, so panelView tracks this panel and hooks its events.
		/// </summary>
		public bool IsVisible
		{
			get { return true; }
		}

		/// <summary>
		/// panelView calls this in place of RefreshJob for workflow updates, so a workflow change
		/// does not reload the properties.
		/// </summary>
		public void RefreshWorkflowInfo(IJTXJob pJob)
		{
		}

		#endregion

        /// <summary>
        /// Loads the deferred job when the property control becomes visible, unless there are
        /// unsaved edits, the panel is disposing or no job is cached.
        /// </summary>
        private void exPropertyPanel_VisibleChanged(object sender, EventArgs e)
        {
            if (Visible && !m_bIsDirty && !Disposing && m_jobCache != null && m_jobCache.IsJobCached)
            {
                RefreshJob();
            }
        }

	}

    /// <summary>
    /// Event data for ExtPropUpdated; Save passes false.
    /// </summary>
    public class ExtPropChangedArgs : EventArgs
    {
        private readonly bool m_isNull;

        public ExtPropChangedArgs(bool isNull)
        {
            m_isNull = isNull;
        }

        public bool IsValueNull
        {
            get { return m_isNull; }
        }
    }
}
