/*
 * Shows a job's one-to-many linked records in an embedded CtrlLinkedPropertyPanel and saves edits
 * made there. SetJob stores the job in a cache whose loader is InitializeLinkProperties, and
 * RefreshJob loads it only while the panel is visible; the load rebuilds the embedded panel's
 * containers and decides whether editing is allowed. Attach has to come before any load, because
 * the loader uses the application's database for logging and for the panel. Dirty state and saving
 * belong to the embedded panel, and a reload on becoming visible is skipped while it holds unsaved
 * edits.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Controls;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX.CommonUtilities;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Fixed GUID identifying this panel class.
	/// </summary>
	[Guid( "1c5ae7d7-7dd9-3c85-92b1-82290494b51f" )]
	public class subpanelLinkedProperties : Control, IJTXJobPanel, IJTXWorkflowInfoPanel
	{
		private JobCache m_jobCache;
		private IJTXApplication m_ipApplication;

		private System.ComponentModel.IContainer components;
		private ESRI.ArcGIS.JTXUI.Controls.CtrlLinkedPropertyPanel linkedPropPanel;

		public subpanelLinkedProperties()
		{
			InitializeComponent();

			m_jobCache = new JobCache( new JobLoader( InitializeLinkProperties ) );

		}

		/// <summary>
		/// Loader for the cache. Editing is allowed only when the user may edit an assigned job,
		/// the job is not archived or marked unavailable, and it has no holds or the user may
		/// update held jobs. E.g. an unassigned active job with one hold and no held-jobs privilege
		/// is shown read-only. Exceptions are shown in a message box, not rethrown.
		/// </summary>
		public void InitializeLinkProperties( IJTXJob pJob )
		{
			try
			{
				// Trace messages at the start and end bracket the load in the database log.
				m_ipApplication.CurrentDatabase.LogMessage( 5, 1000, "CtrlLinkProperties_InitializeLinkProperties" );

				// A null job clears the cache and disables the panel.
				if ( pJob == null )
				{
					m_jobCache.CachedJob = pJob;
					Enabled = false;
					return;

				}

				IJTXJob5 job5 = (IJTXJob5) pJob;

				// Unassigned jobs count as having ownership rights whatever the user's editor
				// status.
				bool noOwnershipPrivileges = ( pJob.AssignedType != jtxAssignmentType.jtxAssignTypeNone && !ConfigurationCache.IsValidEditorOfJob( pJob ) );
				bool inArchive = ( pJob.Stage == jtxJobStage.jtxJobStageArchived );
				bool unavailable = !string.IsNullOrEmpty( job5.UnavailableBy );

				linkedPropPanel.HasOwnershipPrivileges = !noOwnershipPrivileges;

				IJTXJobHolds holds = (IJTXJobHolds) pJob;
				bool canUpdatePropsWithHolds = ConfigurationCache.CurrentUserHasPrivilege( Constants.PRIV_CAN_UPDATE_PROPS_FOR_HELD_JOBS );
				bool canUpdate = !noOwnershipPrivileges && !inArchive && !unavailable &&
								 ( canUpdatePropsWithHolds || holds.Holds.Count <= 0 );

				linkedPropPanel.CanUpdate = canUpdate;

				if ( pJob != null )
				{
					IJTXAuxProperties pContainerJob = (IJTXAuxProperties) pJob;

					// Loop through all container names load aux conainters to links control so they are available                
					IEnumerator ienum = pContainerJob.ContainerNames.GetEnumerator();
					ienum.Reset();

					// Database and clearing come before adding containers so each load starts from
					// an empty set.
					linkedPropPanel.SetDatabase( m_ipApplication.CurrentDatabase );
					linkedPropPanel.Clear();
					linkedPropPanel.ClearAuxRecordContainers();

					while ( ienum.MoveNext() )
					{
						string strAuxContainerName = (string) ienum.Current;

						IJTXAuxRecordContainer pAuxRecordContainer = pContainerJob.GetRecordContainer( strAuxContainerName );
						if ( pAuxRecordContainer != null )
						{
							// Only one-to-many containers are shown; other cardinalities are
							// skipped.
							if ( pAuxRecordContainer.RelationshipType == esriRelCardinality.esriRelCardinalityOneToMany )
							{
								linkedPropPanel.AddAuxRecordContainer( pAuxRecordContainer );
							}
						}
					}

					// Force a refresh of the control
					linkedPropPanel.PopulateProperties();
				}


				m_ipApplication.CurrentDatabase.LogMessage( 5, 1000, "~CtrlLinkProperties_InitializeLinkProperties" );
			}
			catch ( Exception ex )
			{
				MessageBox.Show( ex.Message );
			}
		}

		#region IJTXJobPanel Members

		public string Caption
		{
			get
			{
				string caption = Resources.DefaultLinkPropCaption;
				if ( m_jobCache.CachedJob != null )
				{
					// The job type's LINKPROPTAB property, when set and non-empty, overrides the
					// default caption.
					IJTXJobTypeAuxProperties jobType = m_jobCache.CachedJob.JobType as IJTXJobTypeAuxProperties;
					if ( jobType != null )
					{
						string customTitle = jobType.GetProperty( "LINKPROPTAB" );
						if ( !string.IsNullOrEmpty( customTitle ) )
						{
							caption = customTitle;
						}
					}
				}
				return caption;
			}
		}

		public string Title
		{
			get
			{
				return Resources.DefaultLinkPropCaption;
			}
		}

		public IJTXDatabase Database
		{
			get
			{
				return ( m_ipApplication.CurrentDatabase );
			}
		}

		public string Tooltip
		{
			get
			{
				return ( Resources.DefaultLinkPropCaption );
			}
		}

		public System.Drawing.Image Icon
		{
			get
			{
				System.Drawing.Bitmap bitmap = Resources.tab_related_info1;

				if ( bitmap != null )
				{
					bitmap.MakeTransparent( System.Drawing.Color.White );
					return bitmap;
				}

				return null;
			}
		}

		public bool IsDirty
		{
			get
			{
				// Dirty and save state both come from the embedded panel's unsaved edits.
				return ( linkedPropPanel.IsDirty );
			}
		}

		public bool CanUndo
		{
			get
			{
				return ( false );
			}
		}

		public bool CanRedo
		{
			get
			{
				return ( false );
			}
		}

		public bool CanSave
		{
			get
			{
				return ( linkedPropPanel.IsDirty );
			}
		}

		public void SetJob( IJTXJob ipJob )
		{
			if ( ipJob != null )
			{
				m_jobCache.CachedJob = ipJob;
				RefreshJob();
			}
			else
			{
				ResetPanel();
			}
		}

		private void ResetPanel()
		{
			Enabled = false;
			m_jobCache.CachedJob = null;			linkedPropPanel.Clear();
			linkedPropPanel.ClearAuxRecordContainers();
		}

		public void SetJobs( System.Collections.Generic.List<IJTXJob> jobs )
		{
			ResetPanel();
		}

		/// <summary>
		/// Enabled is set only after the load succeeds; a failure disables the panel and rethrows.
		/// </summary>
		public void RefreshJob()
		{
			try
			{
				if ( Visible )
				{
					m_jobCache.LoadCachedJob();
					Enabled = true;
				}
			}
			catch ( Exception )
			{
				Enabled = false;
				throw;
			}
		}

		public event OnJobUpdatedEventHandler OnJobUpdated;

		public event OnJobInvalidatedEventHandler OnJobInvalidated;

		/// <summary>
		/// Saves only when a job is cached; errors are shown in a message box rather than thrown.
		/// </summary>
		public void Save()
		{
			if ( m_jobCache.IsJobCached )
			{
				try
				{
					linkedPropPanel.Save();
				}
				catch ( Exception ex )
				{
					MessageBox.Show( ex.Message );
				}
			}
		}

		public void Undo()
		{
		}

		public void Redo()
		{
		}

		#endregion

		#region IJTXJobView Members

		/// <summary>
		/// Should be called before any job is loaded, since InitializeLinkProperties uses the
		/// stored application's database.
		/// </summary>
		public void Attach( IJTXApplication ipApplication )
		{
			m_ipApplication = ipApplication;
		}

		public bool IsVisible
		{
			get
			{
				return true;
			}
		}

		#endregion

		#region IJTXWorkflowInfoPanel Members

		public void RefreshWorkflowInfo( IJTXJob pJob )
		{
		}


		/// <summary>
		/// A reload on becoming visible is skipped while edits are unsaved, so pending changes are
		/// not overwritten by the reload.
		/// </summary>
		private void linkedPropPanel_VisibleChanged( object sender, EventArgs e )
		{
			if ( Visible && !linkedPropPanel.IsDirty && !Disposing && m_jobCache != null && m_jobCache.IsJobCached )
			{
				RefreshJob();
			}
		}	

		#endregion

		protected override void Dispose( bool disposing )
		{
			if ( disposing && components != null )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		private void InitializeComponent()
		{
			this.linkedPropPanel = new ESRI.ArcGIS.JTXUI.Controls.CtrlLinkedPropertyPanel();
			this.SuspendLayout();
			// 
			// linkedPropPanel
			// 
			this.linkedPropPanel.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom
										  | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.linkedPropPanel.Location = new System.Drawing.Point( 0, 0 );
			this.linkedPropPanel.Name = "linkedPropPanel";
			this.linkedPropPanel.Size = new System.Drawing.Size( 572, 331 );
			this.linkedPropPanel.TabIndex = 0;
			this.linkedPropPanel.VisibleChanged += new System.EventHandler( this.linkedPropPanel_VisibleChanged );
			// 
			// subpanelLinkedProperties
			// 
			this.Controls.Add( this.linkedPropPanel );
			this.Name = "subpanelLinkedProperties";
			this.Size = new System.Drawing.Size( 572, 331 );
			this.ResumeLayout( false );
		}

	}
}
