/*
 * Shows the holds of one job in a grid, lets the user switch between all, active and inactive
 * holds, and lets the user add, release or view a hold through dialogs. Attach must run first,
 * because LoadDatabase records the hold-management privilege and the two activity types used for
 * logging. SetJob stores the job in a JobCache that is given PopulateHolds as its loader, and
 * RefreshJob only asks the cache to load while the panel is visible; VisibleChanged repeats that
 * once the panel is shown. Each grid row keeps its hold ID in the data row Tag, and GetHoldByID
 * uses that ID to find the hold object again in the last fetched active or inactive hold set.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.UltraWinGrid;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI {
	/// <summary>
	/// The job holds tab
	/// </summary>
	[Guid("7e97d5a3-498a-38c8-896b-e68d1f0975d7")]
	public partial class subpanelHolds : UserControl, IJTXJobPanel, IJTXWorkflowInfoPanel {
		private IJTXApplication m_ipApplication;
		private IJTXActivityType m_ipActivityAddHold;
		private IJTXActivityType m_ipActivityReleaseHold;
		/// <summary>
		/// Active and inactive hold sets from the most recent LoadActiveHolds or LoadInactiveHolds
		/// call; GetHoldByID searches these, not the job.
		/// </summary>
		private IJTXJobHoldSet m_ipActiveHolds;
		private IJTXJobHoldSet m_ipInactiveHolds;
		/// <summary>
		/// Set only by LoadDatabase, so it stays false until Attach runs with a current database.
		/// </summary>
		private bool m_bCanManageHolds;
		private JobCache m_jobCache;

		public subpanelHolds() {
			InitializeComponent();
			// Captions are set before the group-by menu is built below, because the menu copies
			// each column's caption as its item text.
			this.m_holdGrid.DisplayLayout.Bands[0].Columns["ID"].Header.Caption = Resources.HoldsIDCol;
			this.m_holdGrid.DisplayLayout.Bands[0].Columns["Type"].Header.Caption = Resources.HoldsTypeCol;
			this.m_holdGrid.DisplayLayout.Bands[0].Columns["Comment"].Header.Caption = Resources.HoldsCommentCol;
			this.m_holdGrid.DisplayLayout.Bands[0].Columns["Active"].Header.Caption = Resources.HoldsActiveCol;
			this.m_holdGrid.DisplayLayout.Bands[0].Columns["HoldDate"].Header.Caption = Resources.HoldsHoldDateCol;
			this.m_holdGrid.DisplayLayout.Bands[0].Columns["ReleasedBy"].Header.Caption = Resources.HoldsReleasedByCol;

			// populate group by menu with column names
			var columns = this.m_holdDataSource.Band.Columns;
			var columnCount = columns.Count;
			for(var i = 0; i < columnCount; i++) {
				var columnName = columns[i].Key;
				// One menu item per data source column: the text is the grid caption, and the Tag
				// is the column key that menuItem_groupColumns_DropDownItemClicked reads back.
				this.menuItem_groupColumns.DropDownItems.Add(this.m_holdGrid.DisplayLayout.Bands[0].Columns[columnName].Header.Caption).Tag = columnName;
			}

			// Disabled until RefreshJob successfully loads a job.
			this.Enabled = false;
			this.m_jobCache = new JobCache(new JobLoader(this.PopulateHolds));
			this.m_holdGrid.MouseDoubleClick += this.m_holdGrid_MouseDoubleClick;
		}

		#region IJTXJobPanel Members

		string IJTXJobPanel.Name {
			get { return this.Name; }
		}

		public string Caption {
			get { return Resources.DefaultHoldsCaption; }
		}

		public string Title {
			get { return Resources.DefaultHoldsTitle; }
		}

		public IJTXDatabase Database {
			get { return this.m_ipApplication.CurrentDatabase; }
		}

		public string Tooltip {
			get { return Resources.DefaultHoldsCaption; }
		}

		/// <summary>
		/// Makes white transparent on the resource bitmap on each read before returning it.
		/// </summary>
		public Image Icon {
			get {
				var bmp = Resources.tab_holds1;
				if(bmp != null) {
					bmp.MakeTransparent(Color.White);
					return bmp;
				}

				return null;
			}
		}

		/// <summary>
		/// The panel keeps no pending edits of its own; Save, Undo and Redo below throw instead of
		/// doing work.
		/// </summary>
		public bool IsDirty {
			get { return false; }
		}

		public bool CanUndo {
			get { return false; }
		}

		public bool CanRedo {
			get { return false; }
		}

		public bool CanSave {
			get { return false; }
		}

		/// <summary>
		/// A null job clears the grid and disables the panel rather than keeping the previous job.
		/// </summary>
		public void SetJob(IJTXJob ipJob) {
			if(ipJob != null) {
				this.m_jobCache.CachedJob = ipJob;
				this.RefreshJob();
			} else {
				this.ResetPanel();
			}
		}

		/// <summary>
		/// A list of jobs is not shown; the panel is reset whatever the list contains.
		/// </summary>
		public void SetJobs(List<IJTXJob> jobs) {
			this.ResetPanel();
		}

		/// <summary>
		/// While hidden, nothing is loaded; subpanelHolds_VisibleChanged calls this again when the
		/// panel becomes visible. Adding is allowed only if all four checks pass: the manage-holds
		/// privilege, the user may edit the job, the job is not complete, and UnavailableBy is
		/// empty. On any exception, the panel is disabled and the exception is passed on.
		/// </summary>
		public void RefreshJob() {
			try {
				if(this.Visible) {
					this.m_jobCache.LoadCachedJob();
					this.Enabled = true;
					this.button_addHold.Enabled = this.m_bCanManageHolds && ConfigurationCache.IsValidEditorOfJob(this.m_jobCache.CachedJob) && this.m_jobCache.CachedJob.Stage != jtxJobStage.jtxJSComplete && string.IsNullOrEmpty(((IJTXJob5)this.m_jobCache.CachedJob).UnavailableBy);
				}
			} catch {
				this.Enabled = false;
				throw;
			}
		}

		public void Save() {

			throw new Exception(Resources.MethodNotImplemented);
		}

		public void Undo() {
			throw new Exception(Resources.MethodNotImplemented);
		}

		public void Redo() {

			throw new Exception(Resources.MethodNotImplemented);
		}

		/// <summary>
		/// Must be called before a job is set, since the privilege flag and activity types come
		/// from LoadDatabase.
		/// </summary>
		public void Attach(IJTXApplication ipApplication) {
			this.m_ipApplication = ipApplication;
			this.LoadDatabase();
		}

		public bool IsVisible {
			get { return true; }
		}
		#endregion

		#region IJTXWorkflowInfoPanel Members
		public void RefreshWorkflowInfo(IJTXJob pJob) { }
		#endregion

		public event OnJobUpdatedEventHandler OnJobUpdated;
		public event OnJobInvalidatedEventHandler OnJobInvalidated;

		#region Private Methods
		private void ResetPanel() {
			this.Enabled = false;
			this.m_jobCache.CachedJob = null;
			this.m_holdDataSource.Rows.Clear();
		}

		/// <summary>
		/// With no current database, the flag and activity types keep their earlier values. Each
		/// activity type stays null when its name is not configured, and the add and release
		/// handlers then skip logging.
		/// </summary>
		private void LoadDatabase() {
			if(this.m_ipApplication.CurrentDatabase != null) {
				if(ConfigurationCache.GetPrivileges().Contains(Constants.PRIV_MANAGE_HOLDS)) {
					this.m_bCanManageHolds = true;
				} else {
					this.m_bCanManageHolds = false;
				}

				this.m_ipActivityAddHold = null;
				this.m_ipActivityReleaseHold = null;
				if(ConfigurationCache.GetActivityTypeNames().ContainsKey(Constants.ACTTYPE_ADD_HOLD))
					this.m_ipActivityAddHold = ConfigurationCache.GetActivityTypeNames()[Constants.ACTTYPE_ADD_HOLD];
				if(ConfigurationCache.GetActivityTypeNames().ContainsKey(Constants.ACTTYPE_RELEASE_HOLD))
					this.m_ipActivityReleaseHold = ConfigurationCache.GetActivityTypeNames()[Constants.ACTTYPE_RELEASE_HOLD];
			}
		}

		/// <summary>
		/// Clearing the rows drops any selection, so View and Release are disabled until
		/// AfterSelectChange enables them again. The All filter loads both sets, and each other
		/// filter loads only one. After loading, each column is fitted to its contents and then
		/// widened by 25 pixels.
		/// </summary>
		private void PopulateHolds(IJTXJob ipJob) {
			if(ipJob != null) {
				this.m_holdDataSource.Rows.Clear();
				this.button_releaseHold.Enabled = false;
				this.button_viewHold.Enabled = false;

				if(this.radioButton_filterAll.Checked || this.radioButton_filterActive.Checked) {
					//add active holds
					this.LoadActiveHolds();
				}

				if(this.radioButton_filterAll.Checked || this.radioButton_filterInactive.Checked) {
					//add inactive holds
					this.LoadInactiveHolds();
				}

				foreach(UltraGridColumn column in this.m_holdGrid.DisplayLayout.Bands[0].Columns) {
					column.PerformAutoResize(PerformAutoSizeType.AllRowsInBand);
					column.Width += 25;
				}
			}
		}

		/// <summary>
		/// Each row holds the ID as text, the type name (empty when the hold has no type), the
		/// comments, the active-yes marker, the hold date and an empty released-by cell. The stored
		/// hold date is treated as UTC and shown as a local long date.
		/// </summary>
		private void LoadActiveHolds() {	//get active holds
			var ipJobHold = this.m_jobCache.CachedJob as IJTXJobHolds;
			this.m_ipActiveHolds = ipJobHold.Holds;
			var nCount = this.m_ipActiveHolds.Count;
			for(var n = 0; n < nCount; n++) {
				var ipHold = this.m_ipActiveHolds[n];
				var sType = ipHold.Type != null ? ipHold.Type.Name : "";
				var dtHoldDateUTC = DateTime.SpecifyKind(ipHold.HoldDate, DateTimeKind.Utc);
				var row = this.m_holdDataSource.Rows.Add(new object[] { ipHold.ID.ToString(), sType, ipHold.HoldComments, Constants.HOLD_STATUS_ACTIVE_YES, dtHoldDateUTC.ToLocalTime().ToLongDateString(), "" });
				row.Tag = ipHold.ID;
			}
		}

		/// <summary>
		/// The released-by cell shows the user's full name, or the raw user name when no full name
		/// is found.
		/// </summary>
		private void LoadInactiveHolds() {	//get inactive holds
			var ipJobHold = this.m_jobCache.CachedJob as IJTXJobHolds;
			this.m_ipInactiveHolds = ipJobHold.InactiveHolds;
			var nCount = this.m_ipInactiveHolds.Count;
			for(var n = 0; n < nCount; n++) {
				var ipHold = this.m_ipInactiveHolds[n];
				var sType = ipHold.Type != null ? ipHold.Type.Name : "";
				var releaseBy = ConfigurationCache.GetFullnameFromUsername(ipHold.ReleasedBy);
				if(string.IsNullOrEmpty(releaseBy))
					releaseBy = ipHold.ReleasedBy;
				var dtHoldDateUTC = DateTime.SpecifyKind(ipHold.HoldDate, DateTimeKind.Utc);
				var row = this.m_holdDataSource.Rows.Add(new object[] { ipHold.ID.ToString(), sType, ipHold.HoldComments, Constants.HOLD_STATUS_ACTIVE_NO, dtHoldDateUTC.ToLocalTime().ToLongDateString(), releaseBy });
				row.Tag = ipHold.ID;
			}
		}

		/// <summary>
		/// Linear search, active set first, then inactive; returns null when no hold has the ID.
		/// </summary>
		private IJTXJobHold GetHoldByID(int id) {
			var count = this.m_ipActiveHolds.Count;
			for(var i = 0; i < count; i++) {
				var hold = this.m_ipActiveHolds[i];
				if(hold.ID == id) {
					return hold;
				}
			}

			count = this.m_ipInactiveHolds.Count;
			for(var i = 0; i < count; i++) {
				var hold = this.m_ipInactiveHolds[i];
				if(hold.ID == id) {
					return hold;
				}
			}

			return null;
		}
		#endregion

		#region panel events

		/// <summary>
		/// In WinForms, both the radio button being unchecked and the one being checked raise
		/// CheckedChanged, so a filter switch repopulates the grid twice.
		/// </summary>
		private void radioButton_filterAll_CheckedChanged(object sender, EventArgs e) {
			this.PopulateHolds(this.m_jobCache.CachedJob);
		}

		private void radioButton_filterActive_CheckedChanged(object sender, EventArgs e) {
			this.PopulateHolds(this.m_jobCache.CachedJob);
		}
		
		private void radioButton_filterInactive_CheckedChanged(object sender, EventArgs e) {
			this.PopulateHolds(this.m_jobCache.CachedJob);
		}
		
		private void button_viewHold_Click(object sender, EventArgs e) {
			// ListIndex maps the grid row to its data source row; a negative index (for example a
			// group-by row) has no hold behind it.
			if(this.m_holdGrid.Selected.Rows.Count == 1 && this.m_holdGrid.Selected.Rows[0].ListIndex >= 0) {
				var tag = this.m_holdDataSource.Rows[this.m_holdGrid.Selected.Rows[0].ListIndex].Tag;
				if(tag != null) {
					var tmpHold = this.GetHoldByID(( int )tag);
					if(tmpHold != null) {
						var promptHold = new promptViewJobHold(tmpHold);
						promptHold.ShowDialog();
					}
				}
			}
		}
		
		/// <summary>
		/// On OK, the new hold is appended as a row instead of reloading the grid. The active set
		/// is re-read so GetHoldByID can find the new hold.
		/// </summary>
		private void button_addHold_Click(object sender, EventArgs e) {

			if(this.m_bCanManageHolds) {
				var ipJob = this.m_jobCache.CachedJob;
				var promptHold = new promptCreateHold(this.m_ipApplication.CurrentDatabase, ipJob);
				promptHold.ShowDialog();
				if(promptHold.DialogResult == DialogResult.OK) {
					var tmpHold = promptHold.JobHold;
					if(tmpHold != null) {
						var dtHoldDateUTC = DateTime.SpecifyKind(tmpHold.HoldDate, DateTimeKind.Utc);
						this.m_ipActiveHolds = (ipJob as IJTXJobHolds).Holds;
						var row = this.m_holdDataSource.Rows.Add(new object[] { tmpHold.ID.ToString(), tmpHold.Type.Name, tmpHold.HoldComments, Constants.HOLD_STATUS_ACTIVE_YES, dtHoldDateUTC.ToLocalTime().ToLongDateString(), "" });
						row.Tag = tmpHold.ID;
						var ipPropSetToLog = new PropertySetClass();
						// set "parameter" for the hold id so we can get this out at logging time
						ipPropSetToLog.SetProperty("[HOLD]", tmpHold.ID.ToString());
						// The "[HOLD]" property carries the hold ID; logging happens only if the
						// add-hold activity type is configured, but the notification is always
						// sent.
						if(this.m_ipActivityAddHold != null) {
							ipJob.LogJobAction(this.m_ipActivityAddHold, ipPropSetToLog, "");
						}
						//Notifications
						JobUtilities.SendNotification(Constants.NOTIF_HOLD_ADDED, this.m_ipApplication.CurrentDatabase, ipJob, ipPropSetToLog);
						if(this.OnJobUpdated != null) {
							this.OnJobUpdated(this, new JobUpdatedEventArgs());
						}
						//select "all"
						this.radioButton_filterAll.Checked = true;
					}
				}
			} else {
				MessageBox.Show(this,Resources.MsgInsufficientPrivileges, "Privileges Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
			}
		}

		private void button_releaseHold_Click(object sender, EventArgs e) {
			if(this.m_holdGrid.Selected.Rows.Count == 1) {
				if(this.m_bCanManageHolds) {
					var ipJob = this.m_jobCache.CachedJob;
					// The row index is captured before the dialog and reused afterwards to update
					// or remove the same data row.
					var holdIndex = this.m_holdGrid.Selected.Rows[0].ListIndex;
					var tag = this.m_holdDataSource.Rows[holdIndex].Tag;
					if(tag != null) {
						var id = ( int )tag;
						var tmpHold = this.GetHoldByID(id);
						if(tmpHold != null) {
							var promptHold = new promptReleaseHold(ipJob as IJTXJobHolds, tmpHold);
							if(promptHold.ShowDialog() == DialogResult.OK) {
								// Under the Active filter, a released hold no longer belongs in
								// the grid, so its row is removed. Otherwise, the row is marked
								// inactive in place, and Release is disabled because the selected
								// hold is no longer active.
								if(this.radioButton_filterActive.Checked) {
									this.m_holdDataSource.Rows.RemoveAt(holdIndex);
								} else {
									this.m_holdDataSource.Rows[holdIndex]["Active"] = Constants.HOLD_STATUS_ACTIVE_NO;
									var releaseBy = ConfigurationCache.GetFullnameFromUsername(tmpHold.ReleasedBy);
									if(string.IsNullOrEmpty(releaseBy))
										releaseBy = tmpHold.ReleasedBy;
									this.m_holdDataSource.Rows[holdIndex]["ReleasedBy"] = releaseBy;
									this.button_releaseHold.Enabled = false;
								}

								var ipPropSetToLog = new PropertySetClass();
								ipPropSetToLog.SetProperty("[HOLD]", tmpHold.ID.ToString());
								if(this.m_ipActivityReleaseHold != null) {
									ipJob.LogJobAction(this.m_ipActivityReleaseHold, ipPropSetToLog, "");
								}

								JobUtilities.SendNotification(Constants.NOTIF_HOLD_RELEASED, this.m_ipApplication.CurrentDatabase, ipJob, ipPropSetToLog);
								if(this.OnJobUpdated != null) {
									this.OnJobUpdated(this, new JobUpdatedEventArgs());
								}
							}
						}
					}
				} else {
					MessageBox.Show(this,Resources.MsgInsufficientPrivileges, "Privileges Notice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
				}
			}
		}
		#endregion

		#region grid events

		private void m_holdGrid_AfterSelectChange(object sender, AfterSelectChangeEventArgs e) {
			if(this.m_holdGrid.Selected.Rows.Count > 0) {
				var index = this.m_holdGrid.Selected.Rows[0].ListIndex;
				if(index >= 0) {
					this.button_viewHold.Enabled = true;
					// Release is enabled only when the row's Active cell equals the active-yes
					// marker, so inactive holds can be viewed but not released.
					this.button_releaseHold.Enabled = ( string )this.m_holdDataSource.Rows[index]["Active"] == ESRI.ArcGIS.JTX.CommonUtilities.Constants.HOLD_STATUS_ACTIVE_YES;
				} else {
					this.button_viewHold.Enabled = false;
					this.button_releaseHold.Enabled = false;
				}
			} else {
				this.button_viewHold.Enabled = false;
				this.button_releaseHold.Enabled = false;
			}
		}

		private void m_holdGrid_MouseUp(object sender, MouseEventArgs e) {
			// The context menu appears only on right click with a job cached. Ungroup is enabled
			// only when some column is sorted or grouped.
			if(this.m_jobCache.IsJobCached && e.Button == MouseButtons.Right) {
				this.menuItem_ungroupColumns.Enabled = this.m_holdGrid.DisplayLayout.Bands[0].SortedColumns.Count != 0;
				this.contextMenuStrip.Show(this, e.X, e.Y);
			}
		}
		
		private void m_holdGrid_MouseDoubleClick(object sender, MouseEventArgs e) {
			this.button_viewHold_Click(sender, e);
		}

		private void menuItem_groupColumns_DropDownItemClicked(object sender, ToolStripItemClickedEventArgs e) {
			var columnName = e.ClickedItem.Tag as string;
			if(columnName == null)
				return;

			// Only one grouping is kept: existing sorted columns are cleared, then the chosen
			// column is added as descending and grouped.
			this.m_holdGrid.DisplayLayout.Bands[0].SortedColumns.Clear();
			this.m_holdGrid.DisplayLayout.Bands[0].SortedColumns.Add(columnName, true, true);
		}

		private void menuItem_ungroupColumns_Click(object sender, EventArgs e) {
			// Clears grouping and any plain sort together, since both live in SortedColumns.
			this.m_holdGrid.DisplayLayout.Bands[0].SortedColumns.Clear();
		}

		private void subpanelHolds_VisibleChanged(object sender, EventArgs e) {
			// The m_jobCache null check covers VisibleChanged firing during InitializeComponent,
			// before the constructor creates the cache.
			if(this.Visible && !this.Disposing && this.m_jobCache != null && this.m_jobCache.IsJobCached) {
				this.RefreshJob();
			}
		}

		#endregion
	}
}
