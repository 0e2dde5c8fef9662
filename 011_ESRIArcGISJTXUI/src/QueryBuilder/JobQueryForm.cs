/*
 * Provides a dialog for creating, editing or viewing a job query against a JTX database, saving
 * the result into a job query container. A query is edited either through three basic tabs (field
 * chooser, field aliases, filter) or through one free-form SQL tab. Which mode is active is not
 * held in a field: it is read from whether button_switchToSQL is visible, and
 * CheckTabVisibilityState, SwitchToSQLView, UpdateJobQuery, ImportQuery and ExportQuery all rely
 * on that. On OK the form validates the name, creates the query if needed, writes every clause
 * through UpdateJobQuery and stores it. Queries can also be exported to and imported from a
 * six-line text file.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

using TextUtilities = ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.JTXUI.QueryBuilder
{
	/// <summary>
	/// Modal editor whose DialogResult tells the caller whether the query in JobQuery was saved
	/// (OK) or not (Cancel).
	/// </summary>
	public class JobQueryForm : System.Windows.Forms.Form
	{
		private System.Windows.Forms.TabControl tabControl;
		private System.Windows.Forms.TabPage tabPage_general;
		private System.Windows.Forms.TabPage tabPage_field;
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.Button button_cancel;
		private System.Windows.Forms.Button button_okay;
		private System.Windows.Forms.TabPage tabPage_aliases;
		private System.Windows.Forms.TabPage tabPage_filtering;

		/// <summary>
		/// Database passed to the field chooser, filter and SQL controls so they can list tables
		/// and fields.
		/// </summary>
		private IJTXDatabase m_ipDatabase = null;
		/// <summary>
		/// Container that new queries are created in and checked against for duplicate names; null
		/// puts the form in read-only mode.
		/// </summary>
		private IJTXJobQueryContainer m_ipQueryContainer = null;
		/// <summary>
		/// Query being edited; null until OK creates one for a new query, and reset to null again
		/// if saving that new query fails.
		/// </summary>
		private IJTXJobQuery m_ipQuery = null;
        /// <summary>
        /// Used with the field chooser to build the system where clause for basic-mode queries.
        /// </summary>
        private ESRI.ArcGIS.JTXUI.QueryBuilder.SchemaXMLWalker m_schemaWalker;

        private System.Windows.Forms.TextBox textBox_queryName;
        private System.Windows.Forms.Label label1;
        private ESRI.ArcGIS.JTXUI.QueryBuilder.QueryFieldChooserControl queryFieldChooserControl;
        private ESRI.ArcGIS.JTXUI.QueryBuilder.QueryFieldAliasControl queryFieldAliasControl;
        private ESRI.ArcGIS.JTXUI.QueryBuilder.QueryFilterControl queryFilterControl;
		private System.Windows.Forms.Button button_import;
		private System.Windows.Forms.Button button_export;
		private System.Windows.Forms.Button button_switchToSQL;
		private System.Windows.Forms.TabPage tabPage_sql;
		private ESRI.ArcGIS.JTXUI.QueryBuilder.QueryBuilderControl querySQLControl;
		private System.Windows.Forms.Button cmdPreviewSQL;
	
		#region Constructor

		/// <summary>
		/// Creator for a brand new query in the specified job query container.
		/// </summary>
		public JobQueryForm(IJTXDatabase ipDatabase, IJTXJobQueryContainer ipQueryContainer)
		{
			// No query yet, so the SQL tab is removed and the basic tabs start empty.
			InitializeForm(ipDatabase, ipQueryContainer, null);
		}
		/// <summary>
		/// Creator for updating an existing query.
		/// </summary>
		public JobQueryForm(IJTXDatabase ipDatabase, IJTXJobQueryContainer ipQueryContainer, IJTXJobQuery ipJobQuery)
		{
			// Tab layout must be chosen before loading, since LoadJobQuery fills either the basic
			// controls or the SQL control according to the query's edit mode.
			this.InitializeForm(ipDatabase, ipQueryContainer, ipJobQuery);
			
			LoadJobQuery(ipJobQuery);
		}

		/// <summary>
		/// Creator for standalone use (not inside a job query container).
		/// </summary>
		public JobQueryForm(IJTXDatabase ipDatabase, IJTXJobQuery ipJobQuery)
		{
			// No container, so the form opens read-only; LoadJobQuery is not called here, so the
			// controls stay empty unless the caller sets JobQuery.
			InitializeForm(ipDatabase, null, ipJobQuery);
		}
		/// <summary>
		/// Shared setup for all constructors; any failure is rethrown as one initialization error
		/// carrying the original as its inner exception.
		/// </summary>
		private void InitializeForm(IJTXDatabase ipDatabase, IJTXJobQueryContainer ipQueryContainer, IJTXJobQuery ipJobQuery)
		{
			try
			{
				// Required for Windows Form Designer support
                //
				InitializeComponent();

				m_schemaWalker = new SchemaXMLWalker();
				queryFieldChooserControl.QueryType = QueryTypeFilter.Query;	
				queryFieldChooserControl.Initialize(ipDatabase);			
				m_schemaWalker.QueryFilter = QueryTypeFilter.Query;	
				m_ipQueryContainer = ipQueryContainer;
				m_ipDatabase = ipDatabase;
				m_ipQuery = ipJobQuery;

				queryFilterControl.Database = m_ipDatabase;
				// Without a container there is nowhere to save, so editing is disabled and the OK
				// and Import buttons are hidden.
				if (m_ipQueryContainer == null)
					ToggleControlEnabled(false);

				// Keeps the alias tab in step with the fields picked on the field tab.
				queryFieldChooserControl.OnInputQueryFieldsUpdated += new OnInputQueryFieldsUpdatedHandler(queryFieldChooserControl_OnInputQueryFieldsUpdated);

				this.ActiveControl = textBox_queryName;

				CheckTabVisibilityState(m_ipQuery);
			}
			catch (Exception ex)
			{
				throw new Exception(Properties.Resources.ErrorInitializingQueryBuilder, ex);
			}
		}

		/// <summary>
		/// Removes either the SQL tab or the three basic tabs so only one editing mode is shown,
		/// and sets the switch and preview buttons to match, since their visibility is what later
		/// code reads as the mode flag.
		/// </summary>
		private void CheckTabVisibilityState(IJTXJobQuery ipJobQuery)
		{
			TabControl.TabPageCollection pages = tabControl.TabPages;

			// if new query, remove the sql tab
			if (ipJobQuery == null)
			{
				pages.Remove(tabPage_sql);
				button_switchToSQL.Visible = true;
				cmdPreviewSQL.Visible = true;
			}
			// check if we can show the sql tab
			else
			{
				querySQLControl.InitializeQueryBuilder(m_ipDatabase);

				// Assumes the query also implements IJTXJobQuery2; a query that does not would
				// make query2 null and throw here.
				IJTXJobQuery2 query2 = ipJobQuery as IJTXJobQuery2;
				if (query2.QueryEditMode == jtxQueryEditMode.jtxQueryEditModeSQL)
				{
					// remove the other tabs
					pages.Remove(tabPage_filtering);
					pages.Remove(tabPage_aliases);
					pages.Remove(tabPage_field);
					button_switchToSQL.Visible = false;
					cmdPreviewSQL.Visible = false;
				}
				else // query mode is basic mode (or supporting it)
				{
					// remove the sql tab
					pages.Remove(tabPage_sql);
					button_switchToSQL.Visible = true;
					cmdPreviewSQL.Visible = true;
				}
			}
		}

		/// <summary>
		/// Enables or disables editing of every input; buttons are hidden rather than disabled so a
		/// read-only user cannot import or save.
		/// </summary>
		private void ToggleControlEnabled(bool bEnabled)
		{
			textBox_queryName.Enabled = bEnabled;
			queryFieldAliasControl.Enabled = bEnabled;
			queryFieldChooserControl.Enabled = bEnabled;
			queryFilterControl.Enabled = bEnabled;
			button_import.Visible = bEnabled;
			button_okay.Visible = bEnabled;
			querySQLControl.Editable = bEnabled;
		}

		// access to the underlying JTXQuery
		public IJTXJobQuery JobQuery
		{
			get
			{
				return m_ipQuery;
			}
			// Setting the query reloads the controls, but does not rebuild the tabs, so the new
			// query should have the same edit mode the form was opened with.
			set
			{
				m_ipQuery = value;
				LoadJobQuery(m_ipQuery);
			}
		}

		#endregion

		#region Private Methods
		
		/// <summary>
		/// Copies the stored query into the controls that match its edit mode; a query in any other
		/// mode leaves everything untouched apart from the name box.
		/// </summary>
		private void LoadJobQuery(IJTXJobQuery ipJobQuery)
		{
			// get the job query 2 interface
			IJTXJobQuery2 ipJobQuery2 = ipJobQuery as IJTXJobQuery2;

			// tweak the ui according to the query edit mode
			textBox_queryName.Text = ipJobQuery.Name;
			if (ipJobQuery2.QueryEditMode == jtxQueryEditMode.jtxQueryEditModeBasic)
			{
				queryFieldChooserControl.LoadFieldsFromQuery(m_ipDatabase, ipJobQuery);
				queryFieldAliasControl.LoadFieldAliasesFromSQL(ipJobQuery.FieldNames, ipJobQuery.FieldDescriptions);
				queryFilterControl.SQL = ipJobQuery.WhereClause;
			}
			else if (ipJobQuery2.QueryEditMode == jtxQueryEditMode.jtxQueryEditModeSQL)
			{
				querySQLControl.Fields = ipJobQuery.FieldNames;
				querySQLControl.FieldDescs = ipJobQuery.FieldDescriptions;
				querySQLControl.Tables = ipJobQuery.Tables;
				querySQLControl.Where = ipJobQuery.WhereClause;
				querySQLControl.OrderBy = ipJobQuery.OrderBy;
			}
		}

		/// <summary>
		/// Builds every part of the query from whichever controls are active and writes them all,
		/// overwriting every stored clause, then commits with Store.
		/// </summary>
		private void UpdateJobQuery(IJTXJobQuery ipQuery)
		{
			// Visible switch button means the basic tabs are active.
			bool basicMode = button_switchToSQL.Visible;

			// ========= GET THE TABLES =========
			string tablesStr = "";
			if (basicMode)
			{
				List<string> listFieldTables = queryFieldChooserControl.Tables;
				List<string> listFilterTables = queryFilterControl.Tables;
				foreach (string tableName in listFieldTables)
				{
					if(tablesStr.Length>0)
						tablesStr+=",";
					tablesStr+=tableName;
				}
				foreach (string tableName in listFilterTables)
				{
					// Wrapping both sides in commas matches whole names only: with tablesStr
					// "A,AB", table "B" gives ",A,AB," which does not contain ",B,", so B is
					// appended; table "A" is found and skipped.
					if (!("," + tablesStr + ",").Contains("," + tableName + ","))
					{
						if (tablesStr.Length > 0)
							tablesStr += ",";
						tablesStr += tableName;
					}
				}
			}
			else
			{
				tablesStr = querySQLControl.Tables;
			}

			// ========= GET THE FIELD NAMES AND ALIASES =========
			string fieldsStr="";
			string fieldAliasesStr="";
			if (basicMode)
			{
				// Field names and aliases come from the same pairs, so the two comma lists stay
				// the same length and in the same order.
				foreach(KeyValuePair<string, string> fieldAliasPair in queryFieldAliasControl.FieldAliasSet)
				{
					if(fieldsStr.Length>0)
						fieldsStr+=",";
					if(fieldAliasesStr.Length>0)
						fieldAliasesStr+=",";

					fieldsStr += fieldAliasPair.Key;
					fieldAliasesStr += fieldAliasPair.Value;
				}
			}
			else
			{
				// Examples rejected by the check below: "*", "NAME,*" and "NAME, *".
				fieldsStr = querySQLControl.Fields;
				// SELECT * is not supported in the JTX API
				if (fieldsStr.StartsWith("*") || fieldsStr.Contains(",*") || fieldsStr.Contains(", *"))
					throw new Exception(Properties.Resources.SelectStarNotAllowed);

				fieldAliasesStr = querySQLControl.FieldDescs;
			}

			// ========= GET THE WHERE CLAUSES =========
			string sysWhereClauseStr = basicMode ? QueryUtilities.GetStandardSystemWhereClause(m_schemaWalker, queryFieldChooserControl) : "";
			// In basic mode the system clause is generated from the chosen fields and the filter
			// tab supplies the user clause; in SQL mode the whole where text goes into the user
			// clause and the system clause is blanked.
			string userWhereClauseStr = basicMode ? queryFilterControl.SQL : querySQLControl.Where;

			// ========= GET ORDER BY ========= 
			string orderByStr = basicMode ? "" : querySQLControl.OrderBy;

			// ========= WRITE OUT =========
			IJTXQueryClauses ipQueryClauses = ipQuery as IJTXQueryClauses;
			IJTXJobQueryConfig ipQueryConfig = ipQuery as IJTXJobQueryConfig;
			IJTXJobQueryConfig2 ipQueryConfig2 = ipQuery as IJTXJobQueryConfig2;

			// Order by is written as empty in basic mode, so switching a query back from SQL would
			// drop any ordering.
			ipQueryConfig.Name = textBox_queryName.Text;
			ipQueryConfig.Tables = tablesStr;
			ipQueryConfig.FieldNames = fieldsStr;
			ipQueryConfig.FieldDescriptions = fieldAliasesStr;
			ipQueryConfig.OrderBy = orderByStr;
			ipQueryClauses.SysWhereClause = sysWhereClauseStr;
			ipQueryClauses.UserWhereClause = userWhereClauseStr;
			ipQueryConfig2.QueryEditMode = basicMode ? jtxQueryEditMode.jtxQueryEditModeBasic : jtxQueryEditMode.jtxQueryEditModeSQL;

			// Nothing is persisted until this call; the setters above only change the in-memory
			// query.
			ipQueryConfig.Store();
		}

		// ensures that a unique query name is used to save from this form
		private bool uniqueQueryName(string queryName)
		{
			// Returns false when another query in the container already has this exact,
			// case-sensitive name.
			int QueryCount = m_ipQueryContainer.Queries.Count;
			for (int i = 0; i < QueryCount; i++)
				// if there is a matching query name and IDs are different, return false
				if (m_ipQueryContainer.Queries[i].Name == queryName)
				{
					// For a new query any match is a duplicate; for an existing one, a match with
					// its own ID is its current name and is allowed.
					if (m_ipQuery == null || m_ipQueryContainer.Queries[i].ID != m_ipQuery.ID)
						return false;
				}

			// otherwise return true
			return true;
		}

		/// <summary>
		/// Rebuilds the alias list from the current field selection whenever the field chooser
		/// reports a change.
		/// </summary>
		private void queryFieldChooserControl_OnInputQueryFieldsUpdated(object sender)
		{
			// refresh the list of field aliases
			queryFieldAliasControl.RefreshFields(queryFieldChooserControl.Fields);
		}

		private void button_cancel_Click(object sender, System.EventArgs e)
		{
			DialogResult = DialogResult.Cancel;
			this.Close();
		}

		/// <summary>
		/// Checks run in order: non-empty name, unique name, then for new basic-mode queries at
		/// least one table and field; each failure shows a warning and leaves the form open.
		/// </summary>
		private void button_okay_Click(object sender, System.EventArgs e)
		{
			// keep track of whether the query is new or not
			bool newQuery = false;

			try
			{
				if (textBox_queryName.Text.Length > 0)
				{
					if (uniqueQueryName(textBox_queryName.Text))
					{
						// The field tab is present only in basic mode, so a new query switched to
						// SQL skips this table and field check.
						if (m_ipQuery == null && tabControl.Contains(tabPage_field))
						{
							if (queryFieldChooserControl.Tables.Count == 0 || queryFieldChooserControl.Fields.Count == 0)
							{
								MessageBox.Show(this, Resources.MustSpecifyQueryTableAndField, Resources.InputError, MessageBoxButtons.OK, MessageBoxIcon.Warning);
								tabControl.SelectedTab = tabPage_field;
								return;
							}
						}

						// create a new job query if necessesary
						if (m_ipQuery == null)
						{
							// Marked new so that a failure below can remove it from the container
							// again.
							m_ipQuery = m_ipQueryContainer.CreateJobQuery();
							newQuery = true;
						}

						// write out the query
						UpdateJobQuery(m_ipQuery);

						// close the form
						DialogResult = DialogResult.OK;
						this.Close();
					}
					else// there is already a query by that name
						MessageBox.Show(this, Resources.DuplicateQueryName, Resources.ErrorDuplicateQuery, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
				else// no query name was given
				{
					MessageBox.Show(this, Resources.SpecifyQueryName, Resources.InputError, MessageBoxButtons.OK, MessageBoxIcon.Warning);
					tabControl.SelectedTab = tabPage_general;
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show(this, ex.Message, Resources.SaveQueryError, MessageBoxButtons.OK, MessageBoxIcon.Error);

				// Any exception while saving deletes the just-created query so the container is
				// not left with a half-written entry; an existing query is not rolled back, and
				// the form closes as cancelled in both cases.
				if (newQuery)
				{
					m_ipQueryContainer.DeleteJobQuery(m_ipQuery);
					m_ipQuery = null;
				}

				DialogResult = DialogResult.Cancel;
				this.Close();
			}
		}

		/// <summary>
		/// Opens a file picker limited to the query file filter and imports the chosen file.
		/// </summary>
		private void button_import_Click(object sender, System.EventArgs e)
		{
			// present an "open" dialog
			OpenFileDialog fileopen = new OpenFileDialog();
			fileopen.RestoreDirectory = true;
			fileopen.Filter = Resources.JTQFilter;

			if (fileopen.ShowDialog() == DialogResult.OK)
				ImportQuery(fileopen.FileName);
		}

		private void button_export_Click(object sender, System.EventArgs e)
		{
			// present a "save as" dialog
			SaveFileDialog saveas = new SaveFileDialog();
			saveas.Filter = Resources.JTQFilter;
			saveas.RestoreDirectory = true;

			if (saveas.ShowDialog() == DialogResult.OK)
				ExportQuery(saveas.FileName);
		}

		// import a query from a file
		private void ImportQuery(string strFile)
		{
			// Reads six lines in the order ExportQuery writes them: tables, fields, field
			// descriptions, order by, system where, user where; a missing line comes back as null.
			try
			{
				using (TextReader inStream = new StreamReader(strFile))
				{
					// read from the file
					string tables = inStream.ReadLine();
					string fields = inStream.ReadLine();
					string fieldDescs = inStream.ReadLine();
					string orderBy = inStream.ReadLine();
					string selClause = inStream.ReadLine();
					string where = inStream.ReadLine();

					// An imported query is always shown in SQL mode, switching the form over first
					// if it is still in basic mode.
					if(button_switchToSQL.Visible)
						SwitchToSQLView();

					// load the selClause
					if(button_switchToSQL.Visible)
					{
						queryFieldChooserControl.LoadFieldsFromString(selClause, fields);
						queryFieldAliasControl.LoadFieldAliasesFromSQL(fields, fieldDescs);
					
						// load the where clause		
						queryFilterControl.SQL = where;
					}
					else
					{
						querySQLControl.Tables = tables;
						querySQLControl.Fields = fields;
						querySQLControl.FieldDescs = fieldDescs;
						querySQLControl.OrderBy = orderBy;
						// The stored system and user where clauses are merged into one clause for
						// the SQL tab.
						querySQLControl.Where = QueryUtilities.GetStandardWhereClause(selClause, where);
					}
				}
			}
			catch (Exception)
			{
				// Any read or parse failure shows one message naming the file; the controls may
				// already hold part of the import.
				MessageBox.Show(String.Format(Resources.InvalidJobQueryFile, strFile));
			}
		}

		/// <summary>
		/// Writes the current query to a text file in the six-line layout that ImportQuery reads.
		/// </summary>
		private void ExportQuery(string strFile)
		{
			// Here the flag is true when the switch button is hidden, that is when the SQL tab is
			// active, so the branches below that test it read from the SQL control.
			bool basicMode = !button_switchToSQL.Visible;

			// get the query tables from either the field chooser or the SQL control
			string tables = "";
			if (basicMode)
			{
				tables = querySQLControl.Tables;
			}
			else
			{
				foreach(string tableName in queryFieldChooserControl.Tables)
				{
					if(tables.Length>0)
						tables+=",";
					tables+=tableName;
				}
			}

			string fields="";
			string fieldAliases="";
			if (basicMode)
			{
				fields = querySQLControl.Fields;
				fieldAliases = querySQLControl.FieldDescs;
			}
			else
			{			
				foreach(KeyValuePair<string, string> fieldAliasPair in queryFieldAliasControl.FieldAliasSet)
				{
					if(fields.Length>0)
						fields+=",";
					if(fieldAliases.Length>0)
						fieldAliases+=",";

					fields += fieldAliasPair.Key;
					fieldAliases += fieldAliasPair.Value;
				}					
			}

			// get the where clauses from either the behind the filter control or the sql control
			string sysWhere="";
			string userWhere="";
			if (basicMode)
			{
				sysWhere = querySQLControl.Where;
			}
			else
			{
				sysWhere = QueryUtilities.GetStandardSystemWhereClause(m_schemaWalker, queryFieldChooserControl);
				userWhere = queryFilterControl.SQL;
			}

			// get the order by
			string orderBy = basicMode ? querySQLControl.OrderBy : "";

			// From the SQL tab the full where text goes on line five with line six empty; from the
			// basic tabs line five holds the generated system clause and line six the filter text.
			using (TextWriter outStream = new StreamWriter(strFile))
			{
				outStream.WriteLine(tables);
				outStream.WriteLine(fields);
				outStream.WriteLine(fieldAliases);
				outStream.WriteLine(orderBy);
				outStream.WriteLine(sysWhere);
				outStream.WriteLine(userWhere);
			}
		}

		/// <summary>
		/// Converts the basic-tab state into SQL text and swaps the tabs; hiding the switch button
		/// first flips the mode flag, and no code path puts the basic tabs back.
		/// </summary>
		private void SwitchToSQLView()
		{
			button_switchToSQL.Visible = false;
			cmdPreviewSQL.Visible = false;

			try
			{
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;
				querySQLControl.InitializeQueryBuilder(m_ipDatabase);

				TabControl.TabPageCollection pages = tabControl.TabPages;

				// Generate the list of aliases seperated by commas
				List<KeyValuePair<string, string>> aliasSetList = queryFieldAliasControl.FieldAliasSet;
				List<string> fields = new List<string>();
				// separate the field list and the alias list
				string sAliases = "";
				foreach (KeyValuePair<string, string> kvPair in aliasSetList)
				{
					if (sAliases.Length > 0)
						sAliases += ",";
					sAliases += kvPair.Value;
					fields.Add(kvPair.Key);
				}

				// Gives the SQL control the container, so that in read-only mode it has none.
				querySQLControl.QueryContainer = m_ipQueryContainer;
				querySQLControl.Tables = TextUtilities.ConvertListToCommaDelimitedString(queryFieldChooserControl.Tables);
				querySQLControl.Fields = TextUtilities.ConvertListToCommaDelimitedString(fields);
				querySQLControl.FieldDescs = sAliases;
				// The generated where clause combines the system clause from the chosen fields
				// with the filter tab's clause.
				querySQLControl.Where = QueryUtilities.GetStandardWhereClause(m_schemaWalker, queryFieldChooserControl, queryFilterControl);

				// switch the tabs
				pages.Remove(tabPage_filtering);
				pages.Remove(tabPage_aliases);
				pages.Remove(tabPage_field);
				// Re-added last so it becomes the only editing tab.
				pages.Add(tabPage_sql);
				tabControl.SelectedTab = tabPage_sql;
			}
			finally
			{
				// Restores the cursor even if building the SQL throws.
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
			}

		}

		private void button_switchToSQL_Click(object sender, System.EventArgs e)
		{
			SwitchToSQLView();
		}

		/// <summary>
		/// Shows the SELECT that the basic tabs would produce; with no fields chosen an empty
		/// string is shown. For fields A,B from table T the text is "SELECT A,B", a newline, "FROM
		/// T", and a WHERE line only when a clause exists.
		/// </summary>
		private void cmdPreviewSQL_Click(object sender, System.EventArgs e)
		{
			string queryName = Resources.NewQuery;
			if (textBox_queryName.Text.Length > 0)
				queryName = textBox_queryName.Text;

			string querySQL = "";
			if (queryFieldChooserControl.Fields.Count > 0)
			{
				string tables = TextUtilities.ConvertListToCommaDelimitedString(queryFieldChooserControl.Tables);
				string fields = TextUtilities.ConvertListToCommaDelimitedString(queryFieldChooserControl.Fields);
				string where = QueryUtilities.GetStandardWhereClause(m_schemaWalker, queryFieldChooserControl, queryFilterControl);

				querySQL = String.Format("SELECT {0}{2}FROM {1}", fields, tables, Environment.NewLine);
				if (!string.IsNullOrEmpty(where))
					querySQL += Environment.NewLine + "WHERE " + where;
			}

			PreviewSQLForm previewForm = new PreviewSQLForm(queryName, querySQL);
			previewForm.ShowDialog();
		}

		#endregion

		#region Component Model Methods

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Disposes designer-created components only when called from Dispose(), not from the
			// finalizer.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(JobQueryForm));
			this.tabControl = new System.Windows.Forms.TabControl();
			this.tabPage_general = new System.Windows.Forms.TabPage();
			this.textBox_queryName = new System.Windows.Forms.TextBox();
			this.label1 = new System.Windows.Forms.Label();
			this.tabPage_field = new System.Windows.Forms.TabPage();
			this.queryFieldChooserControl = new ESRI.ArcGIS.JTXUI.QueryBuilder.QueryFieldChooserControl();
			this.tabPage_aliases = new System.Windows.Forms.TabPage();
			this.queryFieldAliasControl = new ESRI.ArcGIS.JTXUI.QueryBuilder.QueryFieldAliasControl();
			this.tabPage_filtering = new System.Windows.Forms.TabPage();
			this.queryFilterControl = new ESRI.ArcGIS.JTXUI.QueryBuilder.QueryFilterControl();
			this.tabPage_sql = new System.Windows.Forms.TabPage();
			this.querySQLControl = new ESRI.ArcGIS.JTXUI.QueryBuilder.QueryBuilderControl();
			this.button_cancel = new System.Windows.Forms.Button();
			this.button_okay = new System.Windows.Forms.Button();
			this.button_import = new System.Windows.Forms.Button();
			this.button_export = new System.Windows.Forms.Button();
			this.button_switchToSQL = new System.Windows.Forms.Button();
			this.cmdPreviewSQL = new System.Windows.Forms.Button();
			this.tabControl.SuspendLayout();
			this.tabPage_general.SuspendLayout();
			this.tabPage_field.SuspendLayout();
			this.tabPage_aliases.SuspendLayout();
			this.tabPage_filtering.SuspendLayout();
			this.tabPage_sql.SuspendLayout();
			this.SuspendLayout();
			// 
			// tabControl
			// 
			resources.ApplyResources(this.tabControl, "tabControl");
			this.tabControl.Controls.Add(this.tabPage_general);
			this.tabControl.Controls.Add(this.tabPage_field);
			this.tabControl.Controls.Add(this.tabPage_aliases);
			this.tabControl.Controls.Add(this.tabPage_filtering);
			this.tabControl.Controls.Add(this.tabPage_sql);
			this.tabControl.Name = "tabControl";
			this.tabControl.SelectedIndex = 0;
			// 
			// tabPage_general
			// 
			this.tabPage_general.BackColor = System.Drawing.SystemColors.Control;
			this.tabPage_general.Controls.Add(this.textBox_queryName);
			this.tabPage_general.Controls.Add(this.label1);
			resources.ApplyResources(this.tabPage_general, "tabPage_general");
			this.tabPage_general.Name = "tabPage_general";
			// 
			// textBox_queryName
			// 
			resources.ApplyResources(this.textBox_queryName, "textBox_queryName");
			this.textBox_queryName.Name = "textBox_queryName";
			// 
			// label1
			// 
			resources.ApplyResources(this.label1, "label1");
			this.label1.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.label1.Name = "label1";
			// 
			// tabPage_field
			// 
			this.tabPage_field.BackColor = System.Drawing.SystemColors.Control;
			this.tabPage_field.Controls.Add(this.queryFieldChooserControl);
			resources.ApplyResources(this.tabPage_field, "tabPage_field");
			this.tabPage_field.Name = "tabPage_field";
			// 
			// queryFieldChooserControl
			// 
			resources.ApplyResources(this.queryFieldChooserControl, "queryFieldChooserControl");
			this.queryFieldChooserControl.Name = "queryFieldChooserControl";
			// 
			// tabPage_aliases
			// 
			this.tabPage_aliases.BackColor = System.Drawing.SystemColors.Control;
			this.tabPage_aliases.Controls.Add(this.queryFieldAliasControl);
			resources.ApplyResources(this.tabPage_aliases, "tabPage_aliases");
			this.tabPage_aliases.Name = "tabPage_aliases";
			// 
			// queryFieldAliasControl
			// 
			resources.ApplyResources(this.queryFieldAliasControl, "queryFieldAliasControl");
			this.queryFieldAliasControl.Name = "queryFieldAliasControl";
			// 
			// tabPage_filtering
			// 
			this.tabPage_filtering.BackColor = System.Drawing.SystemColors.Control;
			this.tabPage_filtering.Controls.Add(this.queryFilterControl);
			resources.ApplyResources(this.tabPage_filtering, "tabPage_filtering");
			this.tabPage_filtering.Name = "tabPage_filtering";
			// 
			// queryFilterControl
			// 
			resources.ApplyResources(this.queryFilterControl, "queryFilterControl");
			this.queryFilterControl.Name = "queryFilterControl";
			this.queryFilterControl.SQL = "";
			// 
			// tabPage_sql
			// 
			resources.ApplyResources(this.tabPage_sql, "tabPage_sql");
			this.tabPage_sql.BackColor = System.Drawing.SystemColors.Control;
			this.tabPage_sql.Controls.Add(this.querySQLControl);
			this.tabPage_sql.Name = "tabPage_sql";
			// 
			// querySQLControl
			// 
			resources.ApplyResources(this.querySQLControl, "querySQLControl");
			this.querySQLControl.FieldDescs = "";
			this.querySQLControl.Fields = "";
			this.querySQLControl.JobQuery = null;
			this.querySQLControl.Name = "querySQLControl";
			this.querySQLControl.OrderBy = "";
			this.querySQLControl.Tables = "";
			this.querySQLControl.Where = "";
			// 
			// button_cancel
			// 
			resources.ApplyResources(this.button_cancel, "button_cancel");
			this.button_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.button_cancel.Name = "button_cancel";
			this.button_cancel.UseVisualStyleBackColor = true;
			this.button_cancel.Click += new System.EventHandler(this.button_cancel_Click);
			// 
			// button_okay
			// 
			resources.ApplyResources(this.button_okay, "button_okay");
			this.button_okay.Name = "button_okay";
			this.button_okay.UseVisualStyleBackColor = true;
			this.button_okay.Click += new System.EventHandler(this.button_okay_Click);
			// 
			// button_import
			// 
			resources.ApplyResources(this.button_import, "button_import");
			this.button_import.Name = "button_import";
			this.button_import.UseVisualStyleBackColor = true;
			this.button_import.Click += new System.EventHandler(this.button_import_Click);
			// 
			// button_export
			// 
			resources.ApplyResources(this.button_export, "button_export");
			this.button_export.Name = "button_export";
			this.button_export.UseVisualStyleBackColor = true;
			this.button_export.Click += new System.EventHandler(this.button_export_Click);
			// 
			// button_switchToSQL
			// 
			resources.ApplyResources(this.button_switchToSQL, "button_switchToSQL");
			this.button_switchToSQL.Name = "button_switchToSQL";
			this.button_switchToSQL.UseVisualStyleBackColor = true;
			this.button_switchToSQL.Click += new System.EventHandler(this.button_switchToSQL_Click);
			// 
			// cmdPreviewSQL
			// 
			resources.ApplyResources(this.cmdPreviewSQL, "cmdPreviewSQL");
			this.cmdPreviewSQL.Name = "cmdPreviewSQL";
			this.cmdPreviewSQL.UseVisualStyleBackColor = true;
			this.cmdPreviewSQL.Click += new System.EventHandler(this.cmdPreviewSQL_Click);
			// 
			// JobQueryForm
			// 
			this.AcceptButton = this.button_okay;
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.button_cancel;
			this.ControlBox = false;
			this.Controls.Add(this.cmdPreviewSQL);
			this.Controls.Add(this.button_switchToSQL);
			this.Controls.Add(this.button_export);
			this.Controls.Add(this.button_import);
			this.Controls.Add(this.button_okay);
			this.Controls.Add(this.button_cancel);
			this.Controls.Add(this.tabControl);
			this.Name = "JobQueryForm";
			this.ShowIcon = false;
			this.ShowInTaskbar = false;
			this.tabControl.ResumeLayout(false);
			this.tabPage_general.ResumeLayout(false);
			this.tabPage_general.PerformLayout();
			this.tabPage_field.ResumeLayout(false);
			this.tabPage_aliases.ResumeLayout(false);
			this.tabPage_filtering.ResumeLayout(false);
			this.tabPage_sql.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		#endregion
	}
}
