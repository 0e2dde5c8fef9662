/*
 * Shows job query results in an Infragistics grid and lets the user select, group and delete jobs
 * through a right-click menu. SetJobResults or SetJobResultsWithOrderBy hand in query results.
 * Their XML is parsed into the columns and rows of an UltraDataSource bound to the grid. The first
 * XML value of each row is the job ID, which is kept in the row's Tag and in m_rowLookup, keyed by
 * list index. Grid selection changes become lists of job IDs raised through OnSelectedJobChanged,
 * and full deletions are raised through OnJobDeleted. Attach caches delete privileges and, on its
 * first call, loads extra context commands from ConfigurationXML, so that property has to be set
 * before the first Attach.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Xml;
using System.Xml.XPath;
using System.Linq;

using Infragistics.Win;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.UltraWinGrid;

using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.CatalogUI;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ReflectionUtilities = ESRI.ArcGIS.JTX.CommonUtilities.ReflectionUtilities;
using SystemUtilities = ESRI.ArcGIS.JTX.CommonUtilities.SystemUtilities;
using TextUtilities = ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// The fixed GUID gives this class a stable COM identity, so it must stay unchanged for
	/// anything that was registered against it.
	/// </summary>
	[Guid("2e14d3d7-97f7-3ff9-8fd2-b86ee60b97e8")]
	public class subpanelResultsList : System.Windows.Forms.UserControl, IJTXJobResultsPanelPS, IJTXJobResultsPanel2, IJTXJobResultsPanel, IJTXXMLConfiguration
	{
		#region class variables

		/// <summary>
		/// Holds the last results handed in; the right-click menu opens only while this is
		/// non-null.
		/// </summary>
		protected IJTXQueryResults m_ipQueryResults = null;
		private IJTXApplication m_ipApplication = null;
		/// <summary>
		/// Stays null until the first SetJobResultsWithOrderBy creates and binds it, so
		/// ResetJobList and the XML parsers can only run after that call.
		/// </summary>
		private UltraDataSource m_dataSource;
		/// <summary>
		/// Maps a data-source list index to its job ID. Removing rows shifts the indices, so this
		/// map is rebuilt after every deletion of rows.
		/// </summary>
		private Dictionary<int, int> m_rowLookup;
		/// <summary>
		/// Holds the XML child positions of DateTime columns, counting the job ID node as position
		/// 0, not data-column indices. For XML columns ID, Name, Created, the value stored is 2
		/// while the data column is 1.
		/// </summary>
		private List<int> m_dateColumnLookup;

        /// <summary>
        /// Filled by Attach and false until then, or when the privilege check throws, which keeps
        /// the delete menu items disabled.
        /// </summary>
        private bool m_bCanDeleteJobs = false;
        private bool m_bCanDeleteVersions = false;
        private bool m_bCanDeleteMXD = false;
        private bool m_bCanExportJobs = false;

		/// <summary>
		/// Together with m_eSortIndicator, this remembers the user's last sort from AfterSortChange
		/// so it can be put back after new results rebuild the columns; an empty string means the
		/// first column is sorted ascending.
		/// </summary>
		private string m_strSortedColumn = "";
		private SortIndicator m_eSortIndicator;

		private string m_strConfigurationXML;
		/// <summary>
		/// Number of designer-built menu items that come before the configured commands;
		/// ReattachButtons and UpdateEnabledState start at this offset so the built-in items stay
		/// under the control of MouseUp.
		/// </summary>
		private int m_startContextItemCount;
		/// <summary>
		/// Job ID to reselect when results reload; -1 means none.
		/// </summary>
		private int m_iJobID = -1;
		/// <summary>
		/// True only while the row selection made after a job deletion is being set, so
		/// AfterSelectChange can report that selection as following a delete.
		/// </summary>
		private bool isDeleting;

        private System.ComponentModel.IContainer components = null;
		private UltraGrid m_jobQueryGrid;
		private ContextMenuStrip contextMenuStrip;
		private ToolStripMenuItem menuItem_groupColumns;
		private ToolStripMenuItem menuItem_ungroupColumns;
		private ToolStripMenuItem menuItem_deleteJob;
		private ToolStripSeparator toolStripSeparator1;
		private ToolStripMenuItem menuItem_deleteJobMap;
		private ToolStripMenuItem menuItem_deleteJobVersion;

		#endregion

		#region events

		public event OnSelectedJobChangedEventHandler OnSelectedJobChanged;
		public event OnJobDeletedEventHandler OnJobDeleted;

		#endregion

		#region constructors

		public subpanelResultsList()
		{
			InitializeComponent();
			// Only the lookups are created here; the data source is created on the first call that
			// sets results.
			m_rowLookup = new Dictionary<int, int>();
			m_dateColumnLookup = new List<int>();
		}

		#endregion

        /// <summary>
        /// Empties rows, columns, the row lookup and the group-by menu so the next parse starts
        /// from nothing; m_dataSource must already exist.
        /// </summary>
        private void ResetJobList()
        {
			m_dataSource.Rows.Clear();
			m_dataSource.Band.Columns.Clear();
			m_rowLookup.Clear();
			menuItem_groupColumns.DropDownItems.Clear();
        }

		/// <summary>
		/// Expects an RS root with COLUMNS/COLUMN and ROW children. Columns are parsed first
		/// because the row parser depends on the date positions that the column pass records.
		/// </summary>
		protected void PopulateListFromXML(string strXML, bool hasOrderByField)
		{
			XmlDocument pXMLDoc = new XmlDocument();
			// With no resolver, no external resources are fetched while the document loads.
			pXMLDoc.XmlResolver = null;
			pXMLDoc.LoadXml(strXML);

			XmlNodeList pNodeList = pXMLDoc.SelectNodes("/RS/COLUMNS/COLUMN");
			ParseJobXMLColumns(pNodeList, hasOrderByField);

			pNodeList = pXMLDoc.SelectNodes("/RS/ROW");
			ParseJobXMLRows(pNodeList);
		}

		/// <summary>
		/// Adds one data column for each COLUMN node except the first, which is the job ID. It
		/// marks date columns and then applies the sort that was remembered, unless the results
		/// already carry an ordering.
		/// </summary>
		private void ParseJobXMLColumns(XmlNodeList nodeList, bool hasOrderByField)
		{
			// Captured once from the current culture so that date columns show only the short
			// date.
			string strCurrentDateFormat = System.Globalization.DateTimeFormatInfo.CurrentInfo.ShortDatePattern;

			// clear the column list
			menuItem_groupColumns.DropDownItems.Clear();

			// clear the date column lookup
			m_dateColumnLookup.Clear();

			// create columns from XML
			for (int i = 1; i < nodeList.Count; i++)
			{
				// The loop starts at 1 to skip the job ID column, whose value is kept only in each
				// row's Tag.
				string strColumnName = nodeList[i].InnerText;

                System.Type colType;
                try {
                    // The esriFieldType attribute is parsed as an integer and mapped to a .NET
                    // type. If anything throws, such as a missing or non-numeric attribute, the
                    // column becomes a string column.
                    colType = SystemUtilities.TypeFromFieldType((esriFieldType)int.Parse(nodeList[i].Attributes["esriFieldType"].Value));
                }
                catch (Exception)
                {
                    colType = typeof(string);
                }

                UltraDataColumn dataColumn = m_dataSource.Band.Columns.Add(strColumnName, colType);
                // Nulls are allowed because empty text is stored as DBNull and date text that
                // fails to parse leaves the cell null.
                dataColumn.AllowDBNull = Infragistics.Win.DefaultableBoolean.True;

				if (colType == typeof(DateTime))
				{
					// Stores the XML position i rather than dataColumn.Index (i - 1), because
					// ParseJobXMLRows checks cells by the same XML numbering.
					m_dateColumnLookup.Add(i);

                    UltraDataColumn ultraCol = m_dataSource.Band.Columns[dataColumn.Index];
                    // Uses the same index for the grid band's columns as for the bound data
                    // columns. DateRange makes grouping on this column go by date ranges.
                    m_jobQueryGrid.DisplayLayout.Bands[0].Columns[ultraCol.Index].Format = strCurrentDateFormat;
                    m_jobQueryGrid.DisplayLayout.Bands[0].Columns[dataColumn.Index].GroupByMode = GroupByMode.DateRange;
				}

				// The menu text has to match the column key, since the group-by handler passes the
				// clicked text to SortedColumns.Add as a key.
				menuItem_groupColumns.DropDownItems.Add(strColumnName);
			}

			// If the results are already ordered, don't sort
			if (m_jobQueryGrid.DisplayLayout.Bands[0].Columns.Count > 0 && !hasOrderByField)
			{
				// Reapplies the remembered indicator to the column with the same key; if no column
				// matches, no sort is set.
				if (m_strSortedColumn != "")
				{
					for (int i = 0; i < m_jobQueryGrid.DisplayLayout.Bands[0].Columns.Count; i++)
					{
						UltraGridColumn column = m_jobQueryGrid.DisplayLayout.Bands[0].Columns[i];
						
						if (column.Key == m_strSortedColumn)
						{
							column.SortIndicator = m_eSortIndicator;
							break;
						}
					}
				}
				else
				{
					// With no sort remembered, the first visible column is sorted ascending.
					m_jobQueryGrid.DisplayLayout.Bands[0].Columns[0].SortIndicator = SortIndicator.Ascending;
				}
			}
		}

		/// <summary>
		/// Fits each column to the visible rows and then adds 25 pixels of padding, so a width
		/// fitted at 80 becomes 105. It runs after all rows are loaded so the widths reflect the
		/// content.
		/// </summary>
		private void ResetColumnWidths()
		{
			// size column widths
			foreach (UltraGridColumn column in m_jobQueryGrid.DisplayLayout.Bands[0].Columns)
			{
				column.PerformAutoResize(PerformAutoSizeType.VisibleRows);
                column.Width = column.Width + 25;
			}
		}

		/// <summary>
		/// For each ROW, child 0 is the job ID and children 1 to n-1 become the cell values in
		/// column order.
		/// </summary>
		private void ParseJobXMLRows(XmlNodeList nodeList)
		{
			foreach(System.Xml.XmlNode pNode in nodeList)
			{
                try
                {
				    XmlNodeList colNodes = pNode.ChildNodes;
				    int cols = colNodes.Count;
				    // Sized one smaller than the child count because child 0 is not a cell; 4
				    // children give 3 values. A ROW with no children makes the size negative,
				    // which throws, and the catch below skips that row.
				    Object[] values = new Object[cols - 1];

                    // build list of columns
				    for (int i = 1; i < cols; i++)
				    {
                        string strValue = colNodes[i].InnerText;

                        // i is an XML position, which is the same numbering stored in
                        // m_dateColumnLookup.
                        if (m_dateColumnLookup.Contains(i))
				        {
                            DateTime dateValue;

                            // If the text does not parse, that cell is left null.
                            if (DateTime.TryParse(strValue, out dateValue))
                            {
                                // We set the kind to UTC since we know the
                                //  XML date we are dealing with are
                                //  all in UTC format (which is the format the
                                //  tool knows to look for when it creates the
                                //  XML page).
                                dateValue = System.DateTime.SpecifyKind(dateValue, DateTimeKind.Utc);

                                // We need to convert the UTC datetime of the XML
                                //  field back into local time since we are putting
                                //  it in a ultragrid that is displaying values to
                                //  the user's local time.
                                values[i-1] = dateValue.ToLocalTime().ToString();
                            }
				        }
                        else 
                        {
                            // For non-date columns, empty text becomes DBNull; any other text is
                            // passed to the data source as it is.
                            if (strValue == "")
                            {
                                // Use a null value for empty fields
                                values[i - 1] = DBNull.Value;
                            }
                            else
                            {
                                values[i-1] = colNodes[i].InnerText;
                            }
                        }
				    }

                    // build data row
				    UltraDataRow dataRow = m_dataSource.Rows.Add(values);

				    // get job id, cache it
				    int jobId = 0;
				    // Rows whose first value is not an integer are removed, so every row that
				    // stays has an int Tag and an entry in the lookup.
				    if (int.TryParse(colNodes[0].InnerText, out jobId))
				    {
					    dataRow.Tag = jobId;
					    // Every row left in the data source gets an entry here keyed by its list
					    // index. SetJobResultsWithOrderBy indexes m_rowLookup by ListIndex and relies
					    // on that entry existing.
					    m_rowLookup.Add(dataRow.Index, jobId);
				    }
				    else
				    {
					    // Only the row just added is removed, and it is the last row, so the
					    // indices already in m_rowLookup stay valid.
					    m_dataSource.Rows.Remove(dataRow);
				    }
                    }
                    catch (Exception)
                    {
                         
                    }
			    }

			// Runs once after all rows are added, so the widths account for the full content.
			ResetColumnWidths();
		}

		/// <summary>
		/// Passes isDeleting on, so listeners can tell whether this selection was made right after
		/// a deletion.
		/// </summary>
		private void m_jobQueryGrid_AfterSelectChange(object sender, AfterSelectChangeEventArgs e)
		{
			if (this.OnSelectedJobChanged != null)
			{
				NotifyJobSelectionChanged(isDeleting);
			}
		}

		/// <summary>
		/// Used after map or version deletion and for empty results, where the selection does not
		/// follow a deletion.
		/// </summary>
		private void NotifyJobSelectionChanged()
		{
			NotifyJobSelectionChanged(false);
		}

		/// <summary>
		/// Collects the job IDs from the Tags of the selected rows and remembers the first one for
		/// reselection after a refresh. It raises the event even when the list is empty.
		/// </summary>
		private void NotifyJobSelectionChanged(bool bAfterDelete)
		{
			List<int> jobIDs = new List<int>();

			// always trigger cross-panel event, even if no rows are selected
			foreach (UltraGridRow aRow in this.m_jobQueryGrid.Selected.Rows)
			{
				// Grid rows with a negative ListIndex have no row in the data source and are
				// skipped.
				if (aRow.ListIndex >= 0)
				{
					UltraDataRow dataRow = m_dataSource.Rows[aRow.ListIndex];
					if (dataRow.Tag != null)
					{
						jobIDs.Add((int)dataRow.Tag);
					}
					else
					{
						m_dataSource.Rows.Remove(dataRow);
					}
				}
			}

			// if a job was just selected, try to keep that selected after refreshing
			if (jobIDs.Count > 0)
			{
				// Only the first selected job is remembered for reselection.
				m_iJobID = jobIDs[0];
			}
			
			OnSelectedJobChanged?.Invoke(this, new SelectedJobChangedEventArgs( jobIDs, bAfterDelete ));
		}

		/// <summary>
		/// On a right click, this recomputes the state of every menu item before showing the menu.
		/// Nothing opens until results have been set.
		/// </summary>
		private void m_jobQueryGrid_MouseUp(object sender, MouseEventArgs e)
		{
			if (e.Button == MouseButtons.Right)
			{
				if (m_ipQueryResults != null)
				{
					bool bRowSelected = (this.m_jobQueryGrid.Selected.Rows.Count > 0);

					bool bSelectedItemIsUnavailable = IsSelectedItemUnavailable();
					// Each delete item needs a selection, the matching privilege, and the current
					// job view's single selected job not being unavailable.
					menuItem_deleteJob.Enabled = (bRowSelected && m_bCanDeleteJobs && !bSelectedItemIsUnavailable);
					menuItem_deleteJobMap.Enabled = (bRowSelected && m_bCanDeleteMXD && !bSelectedItemIsUnavailable);
					menuItem_deleteJobVersion.Enabled = (bRowSelected && m_bCanDeleteVersions && !bSelectedItemIsUnavailable);

					// Grouping is stored in SortedColumns, so ungrouping is offered whenever any
					// column is sorted or grouped.
					menuItem_ungroupColumns.Enabled = (this.m_jobQueryGrid.DisplayLayout.Bands[0].SortedColumns.Count != 0);

					// Configured commands come after the designer items, so the update starts at
					// the recorded offset.
					UpdateEnabledState(contextMenuStrip.Items, m_startContextItemCount);

					this.contextMenuStrip.Show(this, e.X, e.Y);
				}
			}
		}

		/// <summary>
		/// Makes the clicked column the only sorted column, added with descending set to true and
		/// group-by set to true.
		/// </summary>
		private void menuItem_groupColumns_DropDownItemClicked(object sender, ToolStripItemClickedEventArgs e)
		{
			string columnName = e.ClickedItem.Text;

			m_jobQueryGrid.DisplayLayout.Bands[0].SortedColumns.Clear();
			m_jobQueryGrid.DisplayLayout.Bands[0].SortedColumns.Add(columnName, true, true);
		}

		private void menuItem_ungroupColumns_Click(object sender, EventArgs e)
		{
			// Clearing SortedColumns removes both the grouping and the sort.
			m_jobQueryGrid.DisplayLayout.Bands[0].SortedColumns.Clear();
		}

		/// <summary>
		/// Maps each selected job ID to its data row, keeps only the IDs that are also available in
		/// the job view, and asks for confirmation. It then removes the rows that were actually
		/// deleted, rebuilds the lookup, raises OnJobDeleted and moves the selection.
		/// </summary>
		private void menuItem_deleteJob_Click(object sender, EventArgs e)
		{
			Dictionary<int, UltraDataRow> rowLookup = new Dictionary<int, UltraDataRow>();

			// get job id for each selected row
			foreach (UltraGridRow aRow in this.m_jobQueryGrid.Selected.Rows)
			{
				int rowId = aRow.ListIndex;
				if (rowId >= 0)
				{
					UltraDataRow dataRow = m_dataSource.Rows[rowId];
					if (dataRow.Tag != null)
					{
						rowLookup.Add((int)dataRow.Tag, dataRow);
					}
					else
					{
						m_dataSource.Rows.Remove(dataRow);
					}
				}
			}

            // module out the job ids that don't conform to the editable filter
			List<int> jobIds = rowLookup.Keys.ToList();
            List<int> availableJobIds = GetAvailableSelectedJobIDs();
            // Only IDs that are both selected here and available in the job view reach the dialog.
            // For example, selected {5, 7, 9} and available {5, 9} give {5, 9}; if the current
            // view is not a job view, none pass.
            int[] availableSelectedIds = jobIds.Intersect(availableJobIds).ToArray();
            
            // show modal prompt
			promptConfirmJobDeletion dlgPrompt = new promptConfirmJobDeletion(m_ipApplication);
			dlgPrompt.DeleteType = promptConfirmJobDeletion.DeletionType.All;
			dlgPrompt.JobIDs = availableSelectedIds;

			// after prompt, remove deleted rows from data source
			if (dlgPrompt.ShowDialog() == DialogResult.OK)
			{
				// Only the IDs the dialog reports as processed have their rows removed. They come
				// from the intersection above, so each one is a key of rowLookup.
				int[] processedIds = dlgPrompt.ProcessedJobIDs;
				UltraDataRowsCollection rowsCollection = m_dataSource.Rows;

				foreach (int id in processedIds)
				{
					rowsCollection.Remove(rowLookup[id]);
				}

				// rebuild the list index lookup, since removing rows shifts the remaining indices
				m_rowLookup.Clear();
				foreach (UltraDataRow remainingRow in rowsCollection)
				{
					if (remainingRow.Tag != null)
					{
						m_rowLookup.Add(remainingRow.Index, (int)remainingRow.Tag);
					}
				}

				// check if job panel wants to reload data
				if (this.OnJobDeleted != null)
				{
					// Passes the processed IDs so listeners can decide whether to reload.
					OnJobDeleted(this, new JobDeletedEventArgs( ref processedIds ));
				}

				if (this.m_jobQueryGrid.Rows.Count > 0)
				{
                    try
                    {
                        // The finally block clears the flag even if the selection throws, so later
                        // selection changes are not reported as following a deletion.
                        isDeleting = true;
                        // select the last row -- an UltraGrid bug prevents it from being selected
                        //  - without this the program will crash
                        //  - this approach plays better with opening the new job's MXD since it selects a nearby job
					    int row = this.m_jobQueryGrid.Rows.Count - 1;
					    this.m_jobQueryGrid.Rows[row].Selected = true;
                    }
                    finally
                    {
                        isDeleting = false;
                    }
				}
				else if (this.OnSelectedJobChanged != null)
				{
					// no rows, notify our listeners of this
					NotifyJobSelectionChanged(true);
				}
			}
		}

		/// <summary>
		/// Filters and confirms in the same way as full deletion but asks only for map deletion.
		/// The rows stay in place, and listeners are renotified so they can refresh the selected
		/// job.
		/// </summary>
		private void menuItem_deleteJobMap_Click(object sender, EventArgs e)
		{
			List<int> rowIds = new List<int>();

			// get job id for each selected row
			foreach (UltraGridRow aRow in this.m_jobQueryGrid.Selected.Rows)
			{
				int rowId = aRow.ListIndex;
				if (rowId >= 0)
				{
					UltraDataRow dataRow = m_dataSource.Rows[rowId];
					if (dataRow.Tag != null)
					{
						rowIds.Add((int)dataRow.Tag);
					}
					else
					{
						m_dataSource.Rows.Remove(dataRow);
					}
				}
			}

            // module out the job ids that don't conform to the editable filter
            List<int> availableJobIds = GetAvailableSelectedJobIDs();
            int[] availableSelectedIds = rowIds.Intersect(availableJobIds).ToArray();

			// show modal prompt
			promptConfirmJobDeletion dlgPrompt = new promptConfirmJobDeletion(m_ipApplication);
			dlgPrompt.DeleteType = promptConfirmJobDeletion.DeletionType.Map;
			dlgPrompt.JobIDs = availableSelectedIds;

            if (dlgPrompt.ShowDialog() == DialogResult.OK)
            {
                NotifyJobSelectionChanged();
            }
		}

		/// <summary>
		/// Works like map deletion, but the dialog is asked to delete versions; rows are kept and
		/// the selection is reported again after OK.
		/// </summary>
		private void menuItem_deleteJobVersion_Click(object sender, EventArgs e)
		{
			List<int> rowIds = new List<int>();

			// get job id for each selected row
			foreach (UltraGridRow aRow in this.m_jobQueryGrid.Selected.Rows)
			{
				int rowId = aRow.ListIndex;
				if (rowId >= 0)
				{
					UltraDataRow dataRow = m_dataSource.Rows[rowId];
					if (dataRow.Tag != null)
					{
						rowIds.Add((int)dataRow.Tag);
					}
					else
					{
						m_dataSource.Rows.Remove(dataRow);
					}
				}
			}

            // module out the job ids that don't conform to the editable filter
            List<int> availableJobIds = GetAvailableSelectedJobIDs();
            int[] availableSelectedIds = rowIds.Intersect(availableJobIds).ToArray();

            // show modal prompt
			promptConfirmJobDeletion dlgPrompt = new promptConfirmJobDeletion(m_ipApplication);
			dlgPrompt.DeleteType = promptConfirmJobDeletion.DeletionType.Version;
			dlgPrompt.JobIDs = availableSelectedIds;

			if (dlgPrompt.ShowDialog() == DialogResult.OK)
			{
				NotifyJobSelectionChanged();
			}
		}

		#region JTX panel interface

		/// <summary>
		/// Always returns null, and any value set is ignored.
		/// </summary>
		public IJTXDatabase Database
		{
			get
			{
				return null;
			}
			set
			{
				//Do nothing
			}
		}

        /// <summary>
        /// Always null; the selection is published through OnSelectedJobChanged instead.
        /// </summary>
        public List<IJTXJob> SelectedJobs
        {
            get { return null; }
        }

		/// <summary>
		/// Selects the grid row whose job ID matches the first job in the list, and ignores any
		/// other jobs. An empty list clears the remembered ID but leaves the grid's selection as it
		/// is.
		/// </summary>
		public void SetSelectedJobs( List<IJTXJob> jobs )
		{
			if (jobs.Count > 0)
			{
				// get selected job id
				IJTXJob firstJob = jobs[0];
				int jobId = firstJob.ID;
				m_iJobID = jobId;

				// clear previous selections
				bool found = false;
				// The search stops at the first match; TryGetValue skips rows that have no lookup
				// entry.
				RowEnumerator rows = m_jobQueryGrid.Rows.GetEnumerator();
				m_jobQueryGrid.Selected.Rows.Clear();

				while(!found && rows.MoveNext())
				{
					int dataRowId = rows.Current.ListIndex;
					int selectedRowId;

					if (m_rowLookup.TryGetValue(dataRowId, out selectedRowId) && selectedRowId == jobId)
					{
						m_jobQueryGrid.ActiveRow = rows.Current;
						rows.Current.Selected = true;
						found = true;
					}
				}
			}
			else
			{
				m_iJobID = -1;
			}
		}

		/// <summary>
		/// Without an ordering field, the remembered or default sort is applied.
		/// </summary>
		public void SetJobResults(IJTXQueryResults ipJobResults)
		{
			this.SetJobResultsWithOrderBy(ipJobResults, false);
		}

		/// <summary>
		/// On the first call, this loads the configured menu commands; on later calls it reattaches
		/// the existing buttons to the application passed in. Both paths then cache the delete
		/// privileges.
		/// </summary>
		public void Attach(IJTXApplication ipApplication)
		{
			bool applicationChanged = false;
			// Only the first Attach counts as a change; any later call, even with a different
			// application, takes the reattach path.
			if (m_ipApplication == null)
			{
				applicationChanged = true;
			}

			m_ipApplication = ipApplication;

			if (applicationChanged)
			{
				LoadButtons();
			}
			else
			{
				ReattachButtons(contextMenuStrip.Items, m_startContextItemCount);
			}

			// cache the delete privileges used by the context menu items
			try
			{
				// If any of these checks throws, all three privileges are turned off.
				m_bCanDeleteJobs = ConfigurationCache.CurrentUserHasPrivilege(ESRI.ArcGIS.JTX.CommonUtilities.Constants.PRIV_DELETE_JOBS);
				m_bCanDeleteVersions = ConfigurationCache.CurrentUserHasPrivilege(ESRI.ArcGIS.JTX.CommonUtilities.Constants.PRIV_DELETE_VERSION);
				m_bCanDeleteMXD = ConfigurationCache.CurrentUserHasPrivilege(ESRI.ArcGIS.JTX.CommonUtilities.Constants.PRIV_DELETE_MXD);
			}
			catch (Exception)
			{
				m_bCanDeleteJobs = false;
				m_bCanDeleteVersions = false;
				m_bCanDeleteMXD = false;
			}
		}

		public bool IsVisible
		{
			get
			{
				return true;
			}
		}

		public string Title
		{
			get
			{
				return Properties.Resources.ResultsListTitle;
			}
		}

		public string Caption
		{
			get
			{
				return Properties.Resources.ResultsListCaption;
			}
		}

		/// <summary>
		/// Stores the results, creates and binds the data source if needed, rebuilds the grid from
		/// the XML, and reselects the job remembered in m_iJobID or otherwise the first row. An
		/// empty grid still raises a selection event.
		/// </summary>
		public void SetJobResultsWithOrderBy(IJTXQueryResults ipJobResults, bool hasOrderByField)
		{
			try
			{
				m_ipQueryResults = ipJobResults;

				// The data source is created and bound only once; later calls reuse it and clear
				// it.
				if (m_dataSource == null)
				{
					m_dataSource = new UltraDataSource();
					m_dataSource.BeginInit();
					m_jobQueryGrid.DataSource = m_dataSource;
					m_dataSource.EndInit();
				}

				// The reset happens even when the results are null, so passing null empties the
				// grid.
				ResetJobList();

				if (ipJobResults != null)
				{
					// When hasOrderByField is true, the order from the query is kept and no sort
					// indicator is set.
					PopulateListFromXML(m_ipQueryResults.XML, hasOrderByField);
				}

				if (this.m_jobQueryGrid.Rows.Count > 0)
				{
					bool found = false;
					RowEnumerator rows = m_jobQueryGrid.Rows.GetEnumerator();
					m_jobQueryGrid.Selected.Rows.Clear();

					while(!found && rows.MoveNext())
					{
						int dataRowId = rows.Current.ListIndex;
						// The indexer relies on every row having an entry, which ParseJobXMLRows
						// ensures by removing rows that have no job ID.
						int jobId = m_rowLookup[dataRowId];

						// Selecting a row fires AfterSelectChange, which notifies listeners and
						// updates m_iJobID.
						if (jobId == m_iJobID)
						{
							m_jobQueryGrid.ActiveRow = rows.Current;
							rows.Current.Selected = true;
							found = true;
						}
					}

					// if not found, then select first row
					if (!found)
					{
						// I think the ActiveRow is already set to the first row in the grid when a row is selected,
						//  but sometimes it isn't, so make it a part of the code
						m_jobQueryGrid.ActiveRow = m_jobQueryGrid.Rows[0];
						// If the remembered job is gone, the first row is selected instead.
						m_jobQueryGrid.Rows[0].Selected = true;
					}
				}
				else
				{
					// With no rows, listeners are told that the selection is empty.
					NotifyJobSelectionChanged();
				}
			}
			catch (Exception ex)
			{
				// Any failure is shown to the user and leaves the grid empty.
				MessageBox.Show(this, ex.Message, "Error: " + this.Name, MessageBoxButtons.OK, MessageBoxIcon.Hand);
				ResetJobList();
			}
		}

		/// <summary>
		/// Records how many items the designer created, then turns the
		/// CONFIGURATION/CONTEXT_COMMANDS children of the configuration XML into menu items.
		/// Failures are logged only when an application with a current database is attached.
		/// </summary>
		private void LoadButtons()
		{
			try
			{
				// This has to be recorded before ParseContextTools appends items, because the
				// offset marks where configured items begin.
				m_startContextItemCount = contextMenuStrip.Items.Count;
				using (XmlTextReader xmlReader = new XmlTextReader(TextUtilities.ConvertStringToStream(m_strConfigurationXML)))
				{
					xmlReader.XmlResolver = null;
					XPathDocument doc = new XPathDocument(xmlReader);
					XPathNodeIterator xpathNode = doc.CreateNavigator().Select("//CONFIGURATION/CONTEXT_COMMANDS/*");

					ParseContextTools(xpathNode, contextMenuStrip.Items);
				}
			}
			catch (Exception ex)
			{
				if (m_ipApplication != null && m_ipApplication.CurrentDatabase != null)
				{
					m_ipApplication.CurrentDatabase.LogMessage(4, 500, "Could not load job results list context menu items due to error: " + ex.Message);
				}
			}
		}

		/// <summary>
		/// Handles each element in turn. config="DLL" loads a class by reflection from a file or
		/// the GAC: a toolbar group becomes a submenu of its buttons, and a single button becomes
		/// one item. Other elements that have children become captioned submenus parsed
		/// recursively, and the rest are logged as invalid. A group attribute equal to TRUE, in any
		/// case, puts a separator first.
		/// </summary>
		private void ParseContextTools( XPathNodeIterator xpathNode, ToolStripItemCollection pItems )
		{
			while (xpathNode.MoveNext())
			{
				XPathNavigator xpathNav = xpathNode.Current;

				string strName = xpathNav.GetAttribute("name", "");
				string strToolType = xpathNav.GetAttribute("config", "");
				bool bBeginGroup = xpathNav.GetAttribute("group", "").Equals("TRUE", StringComparison.OrdinalIgnoreCase);

				try
				{
					if (strToolType.Equals("DLL", StringComparison.OrdinalIgnoreCase))
					{
						string strSource = xpathNav.GetAttribute("assembly_source_type", "");
						string strClassName = xpathNav.GetAttribute("view_class_name", "");
						string strAssemblyName = xpathNav.GetAttribute("assembly_source", "");

						if (m_ipApplication != null)
						{
							((IJTXApplicationAdmin)m_ipApplication).RestoreWorkingDir();
						}

						Object pToolbarItem = null;
						try
						{
							m_ipApplication.CurrentDatabase.LogMessage(5, 1000, String.Format("Adding tool (Assembly: {0}, Class: {1}) to results list context menu", strAssemblyName, strClassName));
							// A source other than "file" or "gac" leaves the item null, so neither
							// type check below matches and nothing is added.
							if (strSource == "file")
							{
								pToolbarItem = ReflectionUtilities.LoadAssemblyFromFile(strAssemblyName, strClassName);
							}
							else if (strSource == "gac")
							{
								pToolbarItem = ReflectionUtilities.LoadAssemblyFromGAC(strAssemblyName, strClassName);
							}
						}
						catch(Exception loadError)
						{
							m_ipApplication.CurrentDatabase.LogMessage(4, 500, String.Format("Could not add tool (Assembly: {0}, Class: {1}) to results list context menu due to error {2}", strAssemblyName, strClassName, loadError.Message));
							// Skips only this element; the rest of the list is still processed.
							continue;
						}

						if (pToolbarItem is IJTXToolbarGroup)
						{
							IJTXToolbarGroup pGroup = (IJTXToolbarGroup)pToolbarItem;
							pGroup.Attach(m_ipApplication);

							if (bBeginGroup)
							{
								pItems.Add(new ToolStripSeparator());
							}

							ToolStripMenuItem popItem = new ToolStripMenuItem(pGroup.Caption);

							for (int i = 0; i < pGroup.ItemCount; i++)
							{
								// A new definition is passed by reference for GetItem to fill in;
								// null definitions and items that are not buttons are skipped.
								IJTXToolbarItemDef pItemDef = new JTXToolbarItemDef();
								pGroup.GetItem( i, ref pItemDef);

								if (pItemDef != null)
								{
									IJTXToolbarButton toolbarButton = pItemDef.Item as IJTXToolbarButton;
									if (toolbarButton != null)
									{
										// Buttons inside a group get no inner XML, so their
										// ConfigurationXML is not set.
										popItem.DropDownItems.AddRange(CreateToolStripItem(toolbarButton, pItemDef.StartGroup, null));
									}
								}
							}

							pItems.Add(popItem);
						}
						else if (pToolbarItem is IJTXToolbarButton)
						{
							IJTXToolbarButton button = pToolbarItem as IJTXToolbarButton;
							// A button defined directly receives its element's inner XML as its
							// configuration.
							pItems.AddRange(CreateToolStripItem(button, bBeginGroup, xpathNav.InnerXml));
						}
					}
					else if (xpathNav.HasChildren)
					{
						string caption = xpathNav.GetAttribute("caption", "");
						if (string.IsNullOrEmpty(caption))
						{
							// A submenu without a caption is logged and skipped.
							m_ipApplication.CurrentDatabase.LogMessage(4, 1000, String.Format("XML toolbar definition does not have a name: {0}", xpathNav.OuterXml));
							continue;
						}

						if (bBeginGroup)
						{
							pItems.Add(new ToolStripSeparator());
						}

						ToolStripMenuItem item = pItems.Add(caption) as ToolStripMenuItem;
						item.Name = strName;

						XPathNavigator popupNavClone = xpathNav.Clone();
						// The child elements are parsed into this submenu's drop-down under the
						// same rules.
						this.ParseContextTools(popupNavClone.SelectChildren(XPathNodeType.Element), item.DropDownItems);
					}
					else
					{
						m_ipApplication.CurrentDatabase.LogMessage(4, 1000, String.Format("Invalid toolbar item {0}", xpathNav.OuterXml));
					}
				}				
				catch (Exception)
				{
					m_ipApplication.CurrentDatabase.LogMessage(4, 500, "Could not load job results list context menu item " + xpathNav.OuterXml);
				}
			}
		}

		/// <summary>
		/// Returns one item, or a separator followed by the item when it starts a group. The button
		/// is attached before its caption, icon, tooltip and visibility are read, and it is kept in
		/// Tag for click dispatch and for refreshing the enabled state.
		/// </summary>
		private ToolStripItem[] CreateToolStripItem(IJTXToolbarButton pButton, bool bStartGroup, string strInnerXML)
		{
			if (pButton is IJTXXMLConfiguration && strInnerXML != null)
			{
				((IJTXXMLConfiguration)pButton).ConfigurationXML = strInnerXML;
			}

			pButton.Attach(m_ipApplication);
			ToolStripItem item = new ToolStripMenuItem(pButton.Caption);
			if (pButton.Icon != null) item.Image = pButton.Icon;
			item.ToolTipText = pButton.ToolTip;
			item.Visible = pButton.Visible;
			item.Click += new EventHandler(menuItem_configured_Click);
			item.Tag = pButton;

			if (bStartGroup)
			{
				return new ToolStripItem[] { new ToolStripSeparator(), item };
			}

			return new ToolStripItem[] { item };
		}

		/// <summary>
		/// Goes from the offset through each configured item, reattaching buttons and recursing
		/// into submenus from index 0.
		/// </summary>
		private void ReattachButtons(ToolStripItemCollection pItems, int startOffset)
		{
			for (int i = startOffset; i < pItems.Count; i++)
			{
				ToolStripItem item = pItems[i];

				if (item != null && item.Tag is IJTXToolbarButton)
				{
					((IJTXToolbarButton)item.Tag).Attach(m_ipApplication);
				}
				else if (item is ToolStripMenuItem && ((ToolStripMenuItem)item).HasDropDownItems)
				{
					ReattachButtons(((ToolStripMenuItem)item).DropDownItems, 0);
				}
			}
		}

		/// <summary>
		/// Button items take the button's Enabled value, and submenus are enabled and updated
		/// recursively. Any other item that is not a separator is disabled.
		/// </summary>
		private void UpdateEnabledState(ToolStripItemCollection pItems, int startOffset)
		{
			for (int i = startOffset; i < pItems.Count; i++)
			{
				ToolStripItem item = pItems[i];

				if (item != null && item.Tag is IJTXToolbarButton)
				{
					item.Enabled = ((IJTXToolbarButton)item.Tag).Enabled;
				}
				else if (item is ToolStripMenuItem && ((ToolStripMenuItem)item).HasDropDownItems)
				{
					item.Enabled = true;
					UpdateEnabledState(((ToolStripMenuItem)item).DropDownItems, 0);
				}
				else if (!(item is ToolStripSeparator))
				{
					item.Enabled = false;
				}
			}
		}

		/// <summary>
		/// Returns true only when the current job view has exactly one job selected and that job
		/// has a non-empty UnavailableBy. It checks the view panel's selection, not this grid's,
		/// and a selection of several jobs returns false.
		/// </summary>
		private bool IsSelectedItemUnavailable()
		{
			if (m_ipApplication != null && m_ipApplication.CurrentView is IJTXJobView)
			{
				List<IJTXJob> selectedJobs = ((IJTXJobViewPanel)m_ipApplication.CurrentView.ViewPanel).SelectedJobs;
				if (selectedJobs != null && selectedJobs.Count > 0 && selectedJobs.Count == 1 && !String.IsNullOrEmpty(((IJTXJob5)selectedJobs[0]).UnavailableBy))
				{
					return true;
				}
			}
			return false;
		}

        /// <summary>
        /// Return a list of available (non-editing) Job IDs that are in the current list selection
        /// </summary>
        /// <returns></returns>
		private List<int> GetAvailableSelectedJobIDs()
		{
            // For any view that is not a job view, an empty list comes back, so no deletion IDs
            // pass the filter.
            if (m_ipApplication != null && m_ipApplication.CurrentView is IJTXJobView)
            {
                List<IJTXJob> selectedJobs = ((IJTXJobViewPanel)m_ipApplication.CurrentView.ViewPanel).SelectedJobs;
                if (selectedJobs.Count > 0)
                {
                    // Keeps the IDs of selected jobs whose UnavailableBy is empty; for jobs 5
                    // (empty) and 7 (set), the result is [5].
                    return selectedJobs.Where(x => String.IsNullOrEmpty(((IJTXJob5)x).UnavailableBy)).Select(i => i.ID).ToList();
                }
            }

            return new List<int>();
		}

		/// <summary>
		/// Remembers the first sorted column and its direction for the next reload. When every sort
		/// is cleared, the previous values stay.
		/// </summary>
		private void m_jobQueryGrid_AfterSortChange(object sender, BandEventArgs e)
		{
			SortedColumnsCollection selectedColumns = e.Band.SortedColumns;
			if (selectedColumns.Count > 0)
			{
				m_strSortedColumn = selectedColumns[0].Key;
				m_eSortIndicator = selectedColumns[0].SortIndicator;
			}
		}

		/// <summary>
		/// Runs the OnClick of the button stored in the clicked item's Tag.
		/// </summary>
		private void menuItem_configured_Click( object sender, EventArgs e)
		{
			ToolStripMenuItem menuItem = sender as ToolStripMenuItem;
			if (menuItem != null && menuItem.Tag is IJTXToolbarButton)
			{
				((IJTXToolbarButton)menuItem.Tag).OnClick();
			}
		}

		private void m_jobQueryGrid_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Space)
			{
				// Marks the space key as handled so the grid does not process it.
				e.Handled = true;
			}
		}

		/// <summary>
		/// Write-only; it is read only by LoadButtons, so it must be set before the first Attach.
		/// </summary>
		public string ConfigurationXML
		{
			set
			{
				m_strConfigurationXML = value;
			}
		}

		#endregion

		#region Designer code

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing && components != null )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(subpanelResultsList));
			Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance17 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance13 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance26 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance20 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance21 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance15 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance16 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance23 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance18 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance22 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance19 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance24 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance25 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
			Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook1 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
			Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance27 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance28 = new Infragistics.Win.Appearance();
			Infragistics.Win.Appearance appearance29 = new Infragistics.Win.Appearance();
			this.m_jobQueryGrid = new Infragistics.Win.UltraWinGrid.UltraGrid();
			this.contextMenuStrip = new System.Windows.Forms.ContextMenuStrip(this.components);
			this.menuItem_groupColumns = new System.Windows.Forms.ToolStripMenuItem();
			this.menuItem_ungroupColumns = new System.Windows.Forms.ToolStripMenuItem();
			this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
			this.menuItem_deleteJob = new System.Windows.Forms.ToolStripMenuItem();
			this.menuItem_deleteJobMap = new System.Windows.Forms.ToolStripMenuItem();
			this.menuItem_deleteJobVersion = new System.Windows.Forms.ToolStripMenuItem();
			((System.ComponentModel.ISupportInitialize)(this.m_jobQueryGrid)).BeginInit();
			this.contextMenuStrip.SuspendLayout();
			this.SuspendLayout();
			// 
			// m_jobQueryGrid
			// 
			appearance2.BackColor = System.Drawing.Color.White;
			appearance2.BackColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(221)))), ((int)(((byte)(221)))), ((int)(((byte)(221)))));
			appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical;
			appearance2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
			this.m_jobQueryGrid.DisplayLayout.AddNewBox.Appearance = appearance2;
			this.m_jobQueryGrid.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None;
			appearance14.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
			appearance14.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance2.ImageBackground")));
			appearance14.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque;
			appearance14.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
			appearance14.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			this.m_jobQueryGrid.DisplayLayout.AddNewBox.ButtonAppearance = appearance14;
			this.m_jobQueryGrid.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
			this.m_jobQueryGrid.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
			appearance11.BackColor = System.Drawing.Color.White;
			this.m_jobQueryGrid.DisplayLayout.Appearance = appearance11;
			this.m_jobQueryGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
			this.m_jobQueryGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			appearance17.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
			appearance17.FontData.Name = resources.GetString("resource.Name");
			appearance17.FontData.SizeInPoints = ((float)(resources.GetObject("resource.SizeInPoints")));
			appearance17.ForeColor = System.Drawing.Color.White;
			appearance17.TextHAlign = Infragistics.Win.HAlign.Right;
			this.m_jobQueryGrid.DisplayLayout.CaptionAppearance = appearance17;
			this.m_jobQueryGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
			this.m_jobQueryGrid.DisplayLayout.FixedHeaderOffImage = ((System.Drawing.Image)(resources.GetObject("m_jobQueryGrid.DisplayLayout.FixedHeaderOffImage")));
			this.m_jobQueryGrid.DisplayLayout.FixedHeaderOnImage = ((System.Drawing.Image)(resources.GetObject("m_jobQueryGrid.DisplayLayout.FixedHeaderOnImage")));
			this.m_jobQueryGrid.DisplayLayout.FixedRowOffImage = ((System.Drawing.Image)(resources.GetObject("m_jobQueryGrid.DisplayLayout.FixedRowOffImage")));
			this.m_jobQueryGrid.DisplayLayout.FixedRowOnImage = ((System.Drawing.Image)(resources.GetObject("m_jobQueryGrid.DisplayLayout.FixedRowOnImage")));
			appearance13.FontData.BoldAsString = resources.GetString("resource.BoldAsString");
			appearance13.FontData.Name = resources.GetString("resource.Name1");
			appearance13.FontData.SizeInPoints = ((float)(resources.GetObject("resource.SizeInPoints1")));
			appearance13.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(60)))), ((int)(((byte)(127)))), ((int)(((byte)(177)))));
			appearance13.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance5.ImageBackground")));
			appearance13.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3);
			appearance13.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			this.m_jobQueryGrid.DisplayLayout.GroupByBox.Appearance = appearance13;
			appearance12.ForeColor = System.Drawing.SystemColors.GrayText;
			this.m_jobQueryGrid.DisplayLayout.GroupByBox.BandLabelAppearance = appearance12;
			this.m_jobQueryGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
			this.m_jobQueryGrid.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None;
			this.m_jobQueryGrid.DisplayLayout.GroupByBox.Hidden = true;
			appearance26.BackColor = System.Drawing.SystemColors.ControlLightLight;
			appearance26.BackColor2 = System.Drawing.SystemColors.Control;
			appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
			appearance26.ForeColor = System.Drawing.SystemColors.GrayText;
			this.m_jobQueryGrid.DisplayLayout.GroupByBox.PromptAppearance = appearance26;
			this.m_jobQueryGrid.DisplayLayout.GroupByBox.Style = Infragistics.Win.UltraWinGrid.GroupByBoxStyle.Compact;
			this.m_jobQueryGrid.DisplayLayout.MaxColScrollRegions = 1;
			this.m_jobQueryGrid.DisplayLayout.MaxRowScrollRegions = 1;
			appearance20.BackColor = System.Drawing.SystemColors.Window;
			appearance20.ForeColor = System.Drawing.SystemColors.ControlText;
			this.m_jobQueryGrid.DisplayLayout.Override.ActiveCellAppearance = appearance20;
			appearance21.BackColor = System.Drawing.SystemColors.Highlight;
			appearance21.ForeColor = System.Drawing.SystemColors.HighlightText;
			this.m_jobQueryGrid.DisplayLayout.Override.ActiveRowAppearance = appearance21;
			this.m_jobQueryGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No;
			this.m_jobQueryGrid.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup;
			this.m_jobQueryGrid.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free;
			this.m_jobQueryGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False;
			this.m_jobQueryGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False;
			this.m_jobQueryGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None;
			this.m_jobQueryGrid.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.RaisedSoft;
			this.m_jobQueryGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None;
			this.m_jobQueryGrid.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D;
			appearance15.BackColor = System.Drawing.Color.Transparent;
			this.m_jobQueryGrid.DisplayLayout.Override.CardAreaAppearance = appearance15;
			appearance16.BorderColor = System.Drawing.Color.Transparent;
			appearance16.FontData.Name = resources.GetString("resource.Name2");
			this.m_jobQueryGrid.DisplayLayout.Override.CellAppearance = appearance16;
			appearance23.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
			appearance23.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance12.ImageBackground")));
			appearance23.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
			appearance23.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			this.m_jobQueryGrid.DisplayLayout.Override.CellButtonAppearance = appearance23;
			this.m_jobQueryGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect;
			this.m_jobQueryGrid.DisplayLayout.Override.CellPadding = 0;
			this.m_jobQueryGrid.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand;
			appearance3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(248)))), ((int)(((byte)(251)))));
			this.m_jobQueryGrid.DisplayLayout.Override.FilterCellAppearance = appearance3;
			appearance18.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(21)))), ((int)(((byte)(27)))), ((int)(((byte)(85)))));
			appearance18.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance14.ImageBackground")));
			appearance18.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3);
			this.m_jobQueryGrid.DisplayLayout.Override.FilterClearButtonAppearance = appearance18;
			appearance22.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(251)))), ((int)(((byte)(251)))), ((int)(((byte)(251)))));
			appearance22.BackColorAlpha = Infragistics.Win.Alpha.Transparent;
			this.m_jobQueryGrid.DisplayLayout.Override.FilterRowPromptAppearance = appearance22;
			appearance19.BackColor = System.Drawing.SystemColors.Control;
			appearance19.BackColor2 = System.Drawing.SystemColors.ControlDark;
			appearance19.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
			appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
			appearance19.BorderColor = System.Drawing.SystemColors.Window;
			this.m_jobQueryGrid.DisplayLayout.Override.GroupByRowAppearance = appearance19;
			appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance24.FontData.BoldAsString = resources.GetString("resource.BoldAsString1");
			appearance24.FontData.Name = resources.GetString("resource.Name3");
			appearance24.FontData.SizeInPoints = ((float)(resources.GetObject("resource.SizeInPoints2")));
			appearance24.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			appearance24.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance17.ImageBackground")));
			appearance24.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled;
			appearance24.TextHAlign = Infragistics.Win.HAlign.Left;
			appearance24.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel;
			this.m_jobQueryGrid.DisplayLayout.Override.HeaderAppearance = appearance24;
			this.m_jobQueryGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle;
			this.m_jobQueryGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.Standard;
			appearance25.BackColor = System.Drawing.SystemColors.HotTrack;
			appearance25.ForeColor = System.Drawing.SystemColors.HighlightText;
			this.m_jobQueryGrid.DisplayLayout.Override.HotTrackRowAppearance = appearance25;
			appearance4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(241)))), ((int)(((byte)(249)))));
			this.m_jobQueryGrid.DisplayLayout.Override.RowAlternateAppearance = appearance4;
			appearance7.BorderColor = System.Drawing.Color.Transparent;
			this.m_jobQueryGrid.DisplayLayout.Override.RowAppearance = appearance7;
			appearance1.BackColor = System.Drawing.Color.White;
			this.m_jobQueryGrid.DisplayLayout.Override.RowSelectorAppearance = appearance1;
			this.m_jobQueryGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False;
			appearance5.BorderColor = System.Drawing.Color.Transparent;
			appearance5.ForeColor = System.Drawing.Color.Black;
			this.m_jobQueryGrid.DisplayLayout.Override.SelectedCellAppearance = appearance5;
			appearance6.BackColor = System.Drawing.SystemColors.Highlight;
			appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.None;
			appearance6.BorderColor = System.Drawing.Color.Transparent;
			appearance6.ForeColor = System.Drawing.SystemColors.HighlightText;
			appearance6.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4);
			appearance6.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			this.m_jobQueryGrid.DisplayLayout.Override.SelectedRowAppearance = appearance6;
			this.m_jobQueryGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None;
			this.m_jobQueryGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
			this.m_jobQueryGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended;
			appearance9.BackColor = System.Drawing.SystemColors.ControlLight;
			this.m_jobQueryGrid.DisplayLayout.Override.TemplateAddRowAppearance = appearance9;
			appearance8.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4);
			appearance8.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			scrollBarLook1.Appearance = appearance8;
			appearance10.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance26.ImageBackground")));
			appearance10.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2);
			scrollBarLook1.AppearanceHorizontal = appearance10;
			appearance27.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance27.ImageBackground")));
			appearance27.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3);
			appearance27.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			scrollBarLook1.AppearanceVertical = appearance27;
			appearance28.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance28.ImageBackground")));
			appearance28.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1);
			scrollBarLook1.TrackAppearanceHorizontal = appearance28;
			appearance29.ImageBackground = ((System.Drawing.Image)(resources.GetObject("appearance29.ImageBackground")));
			appearance29.ImageBackgroundStretchMargins = new Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0);
			appearance29.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched;
			scrollBarLook1.TrackAppearanceVertical = appearance29;
			this.m_jobQueryGrid.DisplayLayout.ScrollBarLook = scrollBarLook1;
			this.m_jobQueryGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill;
			this.m_jobQueryGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
			this.m_jobQueryGrid.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl;
			this.m_jobQueryGrid.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
			this.m_jobQueryGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
			resources.ApplyResources(this.m_jobQueryGrid, "m_jobQueryGrid");
			this.m_jobQueryGrid.Name = "m_jobQueryGrid";
			this.m_jobQueryGrid.MouseUp += new System.Windows.Forms.MouseEventHandler(this.m_jobQueryGrid_MouseUp);
			this.m_jobQueryGrid.AfterSelectChange += new Infragistics.Win.UltraWinGrid.AfterSelectChangeEventHandler(this.m_jobQueryGrid_AfterSelectChange);
			this.m_jobQueryGrid.KeyDown += new System.Windows.Forms.KeyEventHandler(this.m_jobQueryGrid_KeyDown);
			this.m_jobQueryGrid.AfterSortChange += new Infragistics.Win.UltraWinGrid.BandEventHandler(this.m_jobQueryGrid_AfterSortChange);
			// 
			// contextMenuStrip
			// 
			this.contextMenuStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuItem_groupColumns,
            this.menuItem_ungroupColumns,
            this.toolStripSeparator1,
            this.menuItem_deleteJob,
            this.menuItem_deleteJobMap,
            this.menuItem_deleteJobVersion});
			this.contextMenuStrip.Name = "contextMenuStrip";
			resources.ApplyResources(this.contextMenuStrip, "contextMenuStrip");
			// 
			// menuItem_groupColumns
			// 
			this.menuItem_groupColumns.Name = "menuItem_groupColumns";
			resources.ApplyResources(this.menuItem_groupColumns, "menuItem_groupColumns");
			this.menuItem_groupColumns.DropDownItemClicked += new System.Windows.Forms.ToolStripItemClickedEventHandler(this.menuItem_groupColumns_DropDownItemClicked);
			// 
			// menuItem_ungroupColumns
			// 
			this.menuItem_ungroupColumns.Name = "menuItem_ungroupColumns";
			resources.ApplyResources(this.menuItem_ungroupColumns, "menuItem_ungroupColumns");
			this.menuItem_ungroupColumns.Click += new System.EventHandler(this.menuItem_ungroupColumns_Click);
			// 
			// toolStripSeparator1
			// 
			this.toolStripSeparator1.Name = "toolStripSeparator1";
			resources.ApplyResources(this.toolStripSeparator1, "toolStripSeparator1");
			// 
			// menuItem_deleteJob
			// 
			this.menuItem_deleteJob.Name = "menuItem_deleteJob";
			resources.ApplyResources(this.menuItem_deleteJob, "menuItem_deleteJob");
			this.menuItem_deleteJob.Click += new System.EventHandler(this.menuItem_deleteJob_Click);
			// 
			// menuItem_deleteJobMap
			// 
			this.menuItem_deleteJobMap.Name = "menuItem_deleteJobMap";
			resources.ApplyResources(this.menuItem_deleteJobMap, "menuItem_deleteJobMap");
			this.menuItem_deleteJobMap.Click += new System.EventHandler(this.menuItem_deleteJobMap_Click);
			// 
			// menuItem_deleteJobVersion
			// 
			this.menuItem_deleteJobVersion.Name = "menuItem_deleteJobVersion";
			resources.ApplyResources(this.menuItem_deleteJobVersion, "menuItem_deleteJobVersion");
			this.menuItem_deleteJobVersion.Click += new System.EventHandler(this.menuItem_deleteJobVersion_Click);
			// 
			// subpanelResultsList
			// 
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.SystemColors.Control;
			this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Controls.Add(this.m_jobQueryGrid);
			this.Name = "subpanelResultsList";
			((System.ComponentModel.ISupportInitialize)(this.m_jobQueryGrid)).EndInit();
			this.contextMenuStrip.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

        /// <summary>
        /// The interface's Name returns the control's own Name.
        /// </summary>
        string IJTXJobResultsPanel.Name => Name;

        #endregion


    }
}
