/*
 * Shows the attachments of one job in a list and lets the user add, delete, open and export them,
 * recording adds and deletes in the job's history when the matching activity type is configured. A
 * job given to SetJob is stored in the job cache, which has LoadJob as its loader, and RefreshJob
 * loads it only while the panel is visible. LoadJob fills the list through LoadAttachments and
 * decides whether adding is allowed. Attach should run before a job is loaded, because it stores
 * the application and reads the activity types and the manage privilege that LoadJob and the add
 * and delete paths depend on. Each list item's Tag holds the attachment ID, and the delete, open
 * and export paths use it to find the attachment again; the hold state found by LoadJob also gates
 * deletion.
 */
#region Using directives
using System.Collections.Generic;
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.IO;
using System.Diagnostics;
using Infragistics.Win.UltraWinListView;
using Infragistics;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using Constants = ESRI.ArcGIS.JTX.CommonUtilities.Constants;
using SystemUtilities = ESRI.ArcGIS.JTX.CommonUtilities.SystemUtilities;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.esriSystem;
#endregion

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Kept out of COM type export while carrying a fixed GUID; it fills the attachment list
	/// control inherited from its base class with one job's attachments.
	/// </summary>
	[ComVisible( false), Guid( "d559646b-651a-39c0-9ae8-7e7f712ea90c" )]
	public class subpanelAttachments : JobAttachmentsControl, IJTXJobPanel, IJTXWorkflowInfoPanel
	{
		/// <summary>
		/// Activity type logged when an attachment is added; null when the configuration has no
		/// such type, in which case no history entry or notification is made.
		/// </summary>
		private IJTXActivityType m_ipActivityAddAttachment;
		/// <summary>
		/// Activity type logged when an attachment is deleted; null means deletions are neither
		/// logged nor notified.
		/// </summary>
		private IJTXActivityType m_ipActivityDelAttachment;

		/// <summary>
		/// Holds the job set by SetJob; built with LoadJob as its loader.
		/// </summary>
		private JobCache m_jobCache;
		/// <summary>
		/// Set by LoadJob when the loaded job has at least one hold; while true, the delete button
		/// and CanDeleteAttachments stay off.
		/// </summary>
		private bool m_bHasHolds;

		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.FolderBrowserDialog folderBrowser;

		public event OnJobUpdatedEventHandler OnJobUpdated;

		public event OnJobInvalidatedEventHandler OnJobInvalidated;

		public subpanelAttachments()
		{
			// InitializeComponent must run first: it creates folderBrowser and sets up the list's
			// main column, whose text is then replaced with the localized name.
			InitializeComponent();

			listView_attachments.MainColumn.Text = Resources.AttachmentsPanelNameCol;

			// Behlivs i serverless jobview för att det ska gå att ladda in dokument
			AttachMode = AttachmentFormMode.AllAttachmentTypes;

			// Stays disabled until RefreshJob loads a job while the panel is visible.
			this.Enabled = false;

			// RefreshJob asks this cache to load its job, which goes through LoadJob.
			m_jobCache = new JobCache( new JobLoader( LoadJob ) );

			// Deletion requested from the base control is handled here by removing the attachment
			// from the job and logging it.
			OnDeletingJobAttachment += subpanelAttachments_OnDeletingJobAttachment;
		}

		public IJTXDatabase Database
		{
			get
			{
				return ( m_ipApplication.CurrentDatabase );
			}
		}

		public string Caption
		{
			get
			{
				return ( Resources.DefaultAttachmentsCaption );
			}
		}

		public string Title
		{
			get
			{
				return ( Resources.DefaultAttachmentsTitle );
			}
		}

		public string Tooltip
		{
			get
			{
				return ( Resources.DefaultAttachmentsCaption );
			}
		}

		public System.Drawing.Image Icon
		{
			get
			{
				// White pixels are made transparent before the image is returned; null when the
				// resource is absent.
				System.Drawing.Bitmap bitmap = Resources.tab_attachments;

				if ( bitmap != null )
				{
					bitmap.MakeTransparent( System.Drawing.Color.White );
					return bitmap;
				}

				return null;
			}
		}

		/// <summary>
		/// Adds and deletes are written to the job as they happen, so there is never pending state
		/// to save, undo or redo.
		/// </summary>
		public bool IsDirty
		{
			get
			{
				return ( false );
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
				return ( false );
			}
		}

		/// <summary>
		/// A non-null job is cached and shown at once if the panel is visible; null clears the list
		/// and disables the panel.
		/// </summary>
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

		/// <summary>
		/// Several jobs at once are not shown; the panel is cleared instead.
		/// </summary>
		public void SetJobs( List<IJTXJob> jobs )
		{
			ResetPanel();
		}

		/// <summary>
		/// Only a visible panel loads the job, so a hidden tab does no work until VisibleChanged
		/// refreshes it. On failure the panel is disabled and the exception is passed on.
		/// </summary>
		public void RefreshJob()
		{
			try
			{
				if ( Visible )
				{
					Enabled = true;
					m_jobCache.LoadCachedJob();
				}
			}
			catch ( Exception )
			{
				Enabled = false;
				throw;
			}
		}

	    public void Save()
	    {
	       // NA
	    }

	    public void Undo()
	    {
	    }

	    public void Redo()
	    {
	    }

		/// <summary>
		/// Stores the application used for the database and notifications, then reads activity
		/// types and privileges, so it should come before any job load.
		/// </summary>
		public void Attach( IJTXApplication ipApplication )
		{
			m_ipApplication = ipApplication;

			LoadDatabase();
		}

		public bool IsVisible
		{
			get
			{
				return true;
			}
		}

		public void RefreshWorkflowInfo( IJTXJob pJob )
		{
	    }

		/// <summary>
		/// Reset Panel to empty state
		/// </summary>
		private void ResetPanel()
		{
			listView_attachments.Items.Clear();
			Enabled = false;
			m_jobCache.CachedJob = null;
		}

		private void LoadDatabase()
		{
			m_ipActivityAddAttachment = null;
			m_ipActivityDelAttachment = null;

			// Each activity type is looked up by its constant name; a missing entry leaves the
			// field null so add and delete skip logging.
			if ( ConfigurationCache.GetActivityTypeNames().ContainsKey( Constants.ACTTYPE_ADD_ATTACHMENT ) )
			{
				m_ipActivityAddAttachment = ConfigurationCache.GetActivityTypeNames()[ Constants.ACTTYPE_ADD_ATTACHMENT ];
			}

			if ( ConfigurationCache.GetActivityTypeNames().ContainsKey( Constants.ACTTYPE_DEL_ATTACHMENT ) )
			{
				m_ipActivityDelAttachment = ConfigurationCache.GetActivityTypeNames()[ Constants.ACTTYPE_DEL_ATTACHMENT ];
			}

			// Decides whether this user may add or delete attachments at all; LoadJob and the
			// delete checks both start from it.
			m_bCanManageAttachments = ConfigurationCache.GetPrivileges().Contains( Constants.PRIV_CAN_MANAGE_ATTACHMENTS );
		}

		private void LoadJob( IJTXJob ipJob )
		{
			// A null job is ignored, leaving the list and buttons as they were.
			if ( ipJob != null )
			{
				LoadAttachments( ipJob );

				// Handle enabled/disabled state of action buttons
				button_addAttachment.Enabled = m_bCanManageAttachments &&
											   ConfigurationCache.IsValidEditorOfJob( m_jobCache.CachedJob ) &&
											   m_jobCache.CachedJob.Stage != jtxJobStage.jtxJobStageArchived &&
											   string.IsNullOrEmpty( ( (IJTXJob5) ipJob ).UnavailableBy );

				// With holds present, adding also needs the held-jobs privilege; e.g. a manager
				// who is a valid editor of an active, available job still gets a disabled Add
				// button on a held job without it.
				if ( ( ( ipJob as IJTXJobHolds ) ).Holds.Count > 0 )
				{
					m_bHasHolds = true;
					button_addAttachment.Enabled = button_addAttachment.Enabled && ConfigurationCache.GetPrivileges().Contains( Constants.PRIV_CAN_ADD_ATTACHES_FOR_HELD_JOBS );
				}
				else
				{
					m_bHasHolds = false;
				}
			}
		}

		/// <summary>
		/// Load job attachments
		/// </summary>
		/// <param name="ipJob"></param>
		private void LoadAttachments( IJTXJob ipJob )
		{
			// Cleared first so repeated loads don't duplicate rows.
			listView_attachments.Items.Clear();

			// Add attachments to list
			IJTXAttachmentSet ipAtts = ipJob.Attachments;
			
			int count = ipAtts.Count;					

			for ( int i = 0; i < count; i++ )
			{
				IJTXAttachment ipAtt = ipAtts[ i ];
				// Null entries in the set are skipped.
				if ( ipAtt != null )
				{
					string path = "";
					string fileName = ipAtt.FileName;

					// val is the main column text; sub-item 0 is the path column and sub-item 1
					// the storage type.
					object val = fileName;
					object[] subItemValues = new object[ 2 ];

					// Behöver kolla på typen - och fixa ikon - och vad som visas för providing app                    
					if ( ipAtt.StoreType == jtxFileStorageType.jtxFileStorageTypeLink )
					{
						string strFolder = ipAtt.Folder;
						// A bare drive folder such as "C:" gets a backslash so Combine yields
						// "C:\name.txt" rather than the drive-relative "C:name.txt".
						if ( strFolder.EndsWith( ":" ) )
						{
							strFolder += @"\";
						}

						path = System.IO.Path.Combine( strFolder, fileName );

						subItemValues[ 0 ] = path;
					}
					else if ( ipAtt.StoreType == jtxFileStorageType.jtxFileStorageTypeURL )
					{
						// For URLs the stored folder holds the whole address; its last segment is
						// shown as the name and the full address as the path.
						val = System.IO.Path.GetFileName( ipAtt.Folder );
						subItemValues[ 0 ] = ipAtt.Folder;
					}
					else if ( ipAtt.StoreType == jtxFileStorageType.jtxFileStorageTypeBlob )
					{
						// Blob attachments have no folder, so the path column holds only the file
						// name; ExportSelectedAttachment relies on this empty directory part to
						// extract from the database instead of copying a file.
						path = fileName;
						subItemValues[ 0 ] = path;
					}

					subItemValues[ 1 ] = new FileStorageTypeDisplay( ipAtt.StoreType );

					UltraListViewItem listViewItem = new UltraListViewItem( val, subItemValues );
					// The ID kept in Tag is how delete, open and export find the attachment again.
					listViewItem.Tag = ipAtt.ID;

					// För URL/link - lägg till FF-ikonen
					if ( ipAtt.StoreType == jtxFileStorageType.jtxFileStorageTypeURL )
					{
						// URL items get the icon registered for .htm files; the others use the
						// icon for their path.
						listViewItem.Appearance.Image = SystemUtilities.LoadFileIcon( ".htm" );
					}
					else
					{
						listViewItem.Appearance.Image = SystemUtilities.LoadFileIcon( path );
					}

					listView_attachments.Items.Add( listViewItem );
				}

			}
		}

		/// <summary>
		/// Adding an item to the list of attached files
		/// </summary>
		/// <param name="strFile">File name of the attachment</param>
        /// <param name="eStorageType">Attachment store type</param>
		/// <param name="listViewItem">List view item</param>
		protected override void AddAttachmentToJob( string strFile, jtxFileStorageType eStorageType, UltraListViewItem listViewItem )
		{
		    // The attachment is written to the job at once and its new ID stored in the item Tag,
		    // matching what LoadAttachments sets.
		    listViewItem.Tag = m_jobCache.CachedJob.AddAttachment( strFile, eStorageType, "" );

			// The history entry and notification happen only when the add activity type is
			// configured; [ATTACHMENT] gets a localized word for how the file is stored.
			if ( m_ipActivityAddAttachment != null )
			{
				IPropertySet ipParams = new PropertySetClass();
				if ( eStorageType == jtxFileStorageType.jtxFileStorageTypeLink )
				{
					ipParams.SetProperty( "[ATTACHMENT]", Resources.AsLink );
				}
				else if ( eStorageType == jtxFileStorageType.jtxFileStorageTypeURL )
				{
					ipParams.SetProperty( "[ATTACHMENT]", Resources.AsURL );
				}
				else
				{
					ipParams.SetProperty( "[ATTACHMENT]", Resources.InDB );
				}

				m_jobCache.CachedJob.LogJobAction( m_ipActivityAddAttachment, ipParams, "" );
				JobUtilities.SendNotification( Constants.NOTIF_ATTACHMENT_ADDED, m_ipApplication.CurrentDatabase, m_jobCache.CachedJob, ipParams );
			}

			// Listeners are told the job changed whether or not an activity was logged.
			if (OnJobUpdated != null)
				OnJobUpdated(this, new JobUpdatedEventArgs());
		}

		/// <summary>
		/// Saves each selected attachment to disk. With two or more selected, a folder is asked for
		/// once and each file keeps its name; with one, a save dialog seeded with its name and
		/// extension is shown. Files with a directory in their path are copied, others are
		/// extracted from the job by matching ID. An error on one item is shown and the loop goes
		/// on; cancelling a dialog stops it.
		/// </summary>
		private void ExportSelectedAttachment()
		{
			// Get an instance of the current attachment set
			IJTXAttachmentSet ipAtts = m_jobCache.CachedJob.Attachments;
			int count = ipAtts.Count;
			int iNumSelectedItems = listView_attachments.SelectedItems.Count;

		    bool initializedFolder = false;
			// True for two or more selected items; a single item goes through the save dialog.
			bool bAllSelected = iNumSelectedItems > 1;

			bool bCanceled = false;
			string savePath = "";
			string destFile = "";
			for ( int q = 0; !bCanceled && q < iNumSelectedItems; q++ )
			{
				// Get an instance of the list view item
				UltraListViewItem ipItem = listView_attachments.SelectedItems[ q ];

				try
				{
					// Get display info
					string fileName = ipItem.Text;
					string path = ipItem.SubItems[ "Path" ].Text;
					string dirName = System.IO.Path.GetDirectoryName( path );
					int attachmentID = (int) ipItem.Tag;

					// Check if it exists - if linked file and folder not is empty
					if ( dirName.Length > 0 && !System.IO.File.Exists( path ) )
					{
						// If not - the Renew Link
						RenewLinkedAttachment( fileName, attachmentID, out fileName, out attachmentID );
						// A changed name means the user picked a replacement, so the item is
						// updated to the new file and ID.
						if ( fileName != ipItem.Text )
						{
							path = fileName;
							ipItem.Tag = attachmentID;
							ipItem.Value = System.IO.Path.GetFileName( fileName );
							ipItem.SubItems[ "Path" ].Value = fileName;
						}
					}

					if ( bAllSelected )
					{
						if ( !initializedFolder )
						{
							// Prompt user for folder name
							if ( folderBrowser.ShowDialog( this ) == DialogResult.OK )
							{
								savePath = folderBrowser.SelectedPath;
							    initializedFolder = true;
							}
							else
							{
								bCanceled = true;
							}
						}

						// E.g. savePath "D:\out" and fileName "plan.pdf" give "D:\out\plan.pdf".
						destFile = System.IO.Path.Combine( savePath, System.IO.Path.GetFileName( fileName ) );
					}
					else
					{
						// Get Extension

						string strExt = System.IO.Path.GetExtension( fileName );
						if ( !string.IsNullOrEmpty( strExt ) )
						{
							// Bort med "." i början av extensionen
							strExt = strExt.Substring( 1 );
						}

						// If its not all selected - prompt for save file
						saveFileDialog.DefaultExt = strExt;
						if ( !string.IsNullOrEmpty( strExt ) )
						{
							// E.g. extension "pdf" yields the filter "*.pdf|*.pdf|" followed by
							// the all-files filter.
							saveFileDialog.Filter = "*." + strExt + "|*." + strExt + "|" + Resources.AllFileFilter;
						}
						else
						{
							saveFileDialog.Filter = Resources.AllFileFilter;
						}

						saveFileDialog.RestoreDirectory = true;
						saveFileDialog.FileName = fileName;

						// Prompt for filename
						if ( saveFileDialog.ShowDialog( this ) == DialogResult.OK )
						{
							// Export the attachment
							destFile = saveFileDialog.FileName;
						}
						else
						{
							bCanceled = true;
						}
					}

					if ( !bCanceled )
					{
						// Kolla om Linked - för att inte behöva fetcha bloben i så fall
						if ( !string.IsNullOrEmpty( dirName ) )
						{
							// An existing destination file is overwritten.
							File.Copy( path, destFile, true );
						}
						else
						{
							// Search attachments until a match is found
							bool bFound = false;
							// The set is searched by the ID kept in the item Tag.
							for ( int j = 0; !bFound && j < count; j++ )
							{
								IJTXAttachment ipAtt = ipAtts[ j ];
								if ( ipAtt.ID == attachmentID )
								{
									ipAtt.Extract( destFile );
									bFound = true;
								}
							}
						}
					}

				}
				catch ( Exception ex )
				{
					MessageBox.Show( this, ex.Message, Resources.AttachmentError, MessageBoxButtons.OK, MessageBoxIcon.Warning );
				}

			}

		}

		/// <summary>
		/// Asks the user to browse to a replacement for a missing linked file. If one is chosen,
		/// the old attachment is deleted from the job and the new file added as a link, returning
		/// its path and new ID; otherwise the inputs come back unchanged. No history entry or
		/// notification is made here.
		/// </summary>
		private void RenewLinkedAttachment( string strFileName, int attachmentID, out string strNewFileName, out int newID )
		{
			string strFoundMsg = string.Format( Resources.AttachmentNotExist, strFileName );

			string strTitle = Resources.BrowseToAttachment;
			DialogResult result = MessageBox.Show( this, strFoundMsg, strTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1 );

			if ( result == DialogResult.Yes )
			{
				if ( openFileDialog.ShowDialog( this ) == DialogResult.OK )
				{
					strNewFileName = openFileDialog.FileName;

					m_jobCache.CachedJob.DeleteAttachment( attachmentID );

					// The replacement gets a new ID, so callers must update the item Tag.
					newID = m_jobCache.CachedJob.AddAttachment( strNewFileName, jtxFileStorageType.jtxFileStorageTypeLink, "" );
					return;
				}
				else
				{
					// Resume
					strNewFileName = strFileName;
					newID = attachmentID;
				}
			}
			else
			{
				// Resume
				strNewFileName = strFileName;
				newID = attachmentID;
			}
		}

		protected override void OpenSelectedAttachments()
		{
			// For each selected attachments: export it and open it
			UltraListViewStateSpecificItemsCollectionBase.UltraListViewItemEnumerator e = listView_attachments.SelectedItems.GetEnumerator();
			while ( e.MoveNext() )
			{
				// Sub-item 0 is the path column: full path for links, address for URLs, file name
				// for blobs.
				string strFile = e.Current.SubItems[ 0 ].Text;

				int attachmentID = (int) e.Current.Tag;

				FileStorageTypeDisplay display = e.Current.SubItems[ 1 ].Value as FileStorageTypeDisplay;
				if ( display != null )
				{
					if ( display.FileStorageType == jtxFileStorageType.jtxFileStorageTypeLink )
					{
						// A missing linked file triggers the replace prompt; the item is updated
						// even if the user declines, since the values then come back unchanged.
						if ( !File.Exists( strFile ) )
						{
							// Get alternative
							RenewLinkedAttachment( strFile, attachmentID, out strFile, out attachmentID );

							// Update list view selecte item
							e.Current.Tag = attachmentID;
							e.Current.Value = Path.GetFileName( strFile );
							e.Current.SubItems[ 0 ].Value = strFile;
						}

						if ( !string.IsNullOrEmpty( strFile ) && File.Exists( strFile ) )
						{
							try
							{
								Process.Start( strFile );
							}
							catch ( Exception )
							{
								// If no program is associated with the file, the Open With dialog
								// is offered.
								SystemUtilities.OpenFileUsingOpenWithDialog( strFile );
							}
						}
					}
					else if ( display.FileStorageType == jtxFileStorageType.jtxFileStorageTypeURL )
					{
						if ( !string.IsNullOrEmpty( strFile ) )
						{
							try
							{
								// Failures to launch a URL are ignored.
								Process.Start( strFile );
							}
							catch ( Exception )
							{
							}
						}
					}
					else
					{
						// Extract file to Local Appdata
						string strTempFile = Path.Combine( Application.LocalUserAppDataPath, Path.GetFileName( strFile ) );

						// Get an instance of the current attachment set
						IJTXAttachmentSet ipAtts = m_jobCache.CachedJob.Attachments;
						int count = ipAtts.Count;

						// Search attachments until a match is found
						bool bFound = false;
						for ( int j = 0; !bFound && j < count; j++ )
						{
							IJTXAttachment ipAtt = ipAtts[ j ];

							if ( ipAtt.ID == attachmentID )
							{
								try
								{
									// An extraction error is shown and bFound stays false, so
									// nothing is launched for that item.
									ipAtt.Extract( strTempFile );
									bFound = true;
								}
								catch ( Exception ex )
								{
									MessageBox.Show( ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Stop );
								}
							}
						}

						// If match is found, execute it
						if ( bFound )
						{
							try
							{
								Process.Start( strTempFile );
							}
							catch ( Exception )
							{
								SystemUtilities.OpenFileUsingOpenWithDialog( strTempFile );
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// The attachment is removed from the job by the ID in the item Tag before logging;
		/// [ATTACHMENT] receives the displayed name.
		/// </summary>
		private void subpanelAttachments_OnDeletingJobAttachment( object sender, DeletingJobAttachmentArgs e )
		{
			// Delete the item from the job
			m_jobCache.CachedJob.DeleteAttachment( (int) e.ListViewItem.Tag );

			// Add an activity for the deletion
			if ( m_ipActivityDelAttachment != null )
			{
				IPropertySet ipParams = new PropertySetClass();
				ipParams.SetProperty( "[ATTACHMENT]", e.ListViewItem.Text );

				m_jobCache.CachedJob.LogJobAction( m_ipActivityDelAttachment, ipParams, "" );
				JobUtilities.SendNotification( Constants.NOTIF_ATTACHMENT_DELETED, m_ipApplication.CurrentDatabase, m_jobCache.CachedJob, ipParams );
			}

			if (OnJobUpdated != null)
				OnJobUpdated(this, new JobUpdatedEventArgs());
		}

		protected override void listView_attachments_ItemSelectionChanged( object sender, ItemSelectionChangedEventArgs e )
		{
			// Delete requires the manage privilege, the current user being owner or assignee, and
			// no holds; Save As depends on the base class's check of the selection.
			if ( listView_attachments.SelectedItems.Count > 0 )
			{
				bool bOwnedOrAssigned = m_jobCache.CachedJob.OwnedBy == ConfigurationCache.GetCurrentSystemUser( false )
										|| m_jobCache.CachedJob.AssignedTo == ConfigurationCache.GetCurrentSystemUser( false );
				button_deleteAttachment.Enabled = m_bCanManageAttachments && bOwnedOrAssigned && !m_bHasHolds;
				button_open.Enabled = true;
				button_saveAs.Enabled = CanSaveAllAttachments( listView_attachments.SelectedItems );
			}
			else
			{
				button_deleteAttachment.Enabled = false;
				button_open.Enabled = false;
				button_saveAs.Enabled = false;
			}
		}

		/// <summary>
		/// Mirrors the Add button state computed in LoadJob.
		/// </summary>
		protected override bool CanAddAttachmentToJob()
		{
			return ( button_addAttachment.Enabled );
		}

		/// <summary>
		/// Same rule as the Delete button in the selection handler, evaluated on demand.
		/// </summary>
		protected override bool CanDeleteAttachments()
		{
			if ( !m_bCanManageAttachments )
			{
				return false;
			}
			else if ( m_jobCache.CachedJob.OwnedBy != ConfigurationCache.GetCurrentSystemUser( false )
					  && m_jobCache.CachedJob.AssignedTo != ConfigurationCache.GetCurrentSystemUser( false ) )
			{
				return false;
			}

			return ( !m_bHasHolds );
		}

		protected override void button_saveAs_Click( object sender, EventArgs e )
		{
			ExportSelectedAttachment();
		}

		protected override void menuItem_saveAs_Click( object sender, EventArgs e )
		{
			ExportSelectedAttachment();
		}

		private void subpanelAttachments_VisibleChanged( object sender, EventArgs e )
		{
			// Reloads when the panel is shown with a job already cached, which covers jobs set
			// while it was hidden.
			if ( Visible && !Disposing && m_jobCache != null && m_jobCache.IsJobCached )
			{
				RefreshJob();
			}
		}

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
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager( typeof( subpanelAttachments ) );
			this.folderBrowser = new System.Windows.Forms.FolderBrowserDialog();
			( (System.ComponentModel.ISupportInitialize) ( this.listView_attachments ) ).BeginInit();
			this.SuspendLayout();
			// 
			// listView_attachments
			// 
			this.listView_attachments.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.False;
			this.listView_attachments.MainColumn.Key = "Name";
			this.listView_attachments.MainColumn.Width = 100;
			this.listView_attachments.ViewSettingsDetails.AllowColumnMoving = false;
			this.listView_attachments.ViewSettingsDetails.FullRowSelect = true;
			// 
			// subpanelAttachments
			// 
			resources.ApplyResources( this, "$this" );
			this.Name = "subpanelAttachments";
			this.VisibleChanged += new System.EventHandler( this.subpanelAttachments_VisibleChanged );
			( (System.ComponentModel.ISupportInitialize) ( this.listView_attachments ) ).EndInit();
			this.ResumeLayout( false );
		}

	}
}
