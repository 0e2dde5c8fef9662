/*
 * Lets a user choose the display fields of a job or report query: a tree of available fields,
 * built once from the schema walker and the database's extended property tables, feeds a list of
 * chosen fields through double-click, Enter or drag and drop. Each list item's Tag holds its
 * SchemaField, and m_joinMap pairs a chosen field with the field it joins through; the public
 * properties read both. A saved selection is rebuilt by parsing a comma-separated field list and
 * an AND-joined join clause. Extended property fields can only be matched after a database
 * overload has run LoadFieldSchema, because only that fills m_extPropTableWalker.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Windows.Forms;

using System.Xml.Schema;

using Infragistics.Win.UltraWinListView;
using Infragistics.Win;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

using ESRI.ArcGIS.Geodatabase;

using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.QueryBuilder
{	
	public partial class QueryFieldChooserControl : UserControl
	{
		#region Private Data

		/// <summary>
		/// Supplies table and field aliases, join fields and the field enumeration for the tree;
		/// its QueryFilter is set through QueryType.
		/// </summary>
		private SchemaXMLWalker m_schemaWalker;
		/// <summary>
		/// Maps a selected field to its join partner: the SchemaField of its tree parent node, or
		/// the other side of a parsed join clause.
		/// </summary>
		private Dictionary<SchemaField, SchemaField> m_joinMap;
		/// <summary>
		/// Extended property table name to that table's fields; keys compare case-insensitively, as
		/// set in the constructor.
		/// </summary>
		private Dictionary<string, List<SchemaField>> m_extPropTableWalker;
		/// <summary>
		/// Set at the end of LoadFieldSchema so the tree is built once per control instance.
		/// </summary>
		private bool m_bSchemaLoaded;

		#endregion
	
		#region Public Events

		/// <summary>
		/// Raised after the chosen field list is changed by the user or by LoadInputFields, so the
		/// host can re-read the properties.
		/// </summary>
		public event OnInputQueryFieldsUpdatedHandler OnInputQueryFieldsUpdated;

		#endregion 

		#region Constructors

		/// <summary>
		/// InitializeComponent must run first because the list view and its "from_table" sub-column
		/// are created there; the designer captions are then replaced by resource strings.
		/// </summary>
		public QueryFieldChooserControl()
		{
			InitializeComponent();

			m_schemaWalker = new SchemaXMLWalker();
			m_joinMap = new Dictionary<SchemaField, SchemaField>();
			m_extPropTableWalker = new Dictionary<string, List<SchemaField>>(StringComparer.OrdinalIgnoreCase);

			m_bSchemaLoaded = false;

			listView_selectedDisplayFields.MainColumn.Text = Resources.QueryFieldChooserFieldCol;

			// The key must match the sub-item column key given in InitializeComponent.
			listView_selectedDisplayFields.SubItemColumns["from_table"].Text = Resources.QueryFieldChooserFromTableCol;
		}

		#endregion

		#region Public Properties

		/// <summary>
		/// Only forwards to the walker; because the tree is built once, a filter set after
		/// LoadFieldSchema has run does not change the available fields.
		/// </summary>
		public QueryTypeFilter QueryType
		{
			set
			{
				if (m_schemaWalker != null)
				{
					m_schemaWalker.QueryFilter = value;
				}
			}
		}

		/// <summary>
		/// Builds a new list of the item tags in list order, skipping items whose Tag is null.
		/// </summary>
		public List<SchemaField> SchemaFields
		{
			get
			{
				List<SchemaField> schemaFields = new List<SchemaField>();
				foreach (UltraListViewItem item in listView_selectedDisplayFields.Items)
				{
					if (item.Tag != null)
						schemaFields.Add(item.Tag as SchemaField);
				}

				return schemaFields;
			}
		}

		/// <summary>
		/// One full field name per list item, in list order.
		/// </summary>
		public List<string> Fields
		{
			get
			{
				List<string> fields = new List<string>();
				foreach (UltraListViewItem item in listView_selectedDisplayFields.Items)
				{
					SchemaField schemaField = item.Tag as SchemaField;
					fields.Add(schemaField.FieldFullName);
				}

				return fields;
			}
		}

		public Dictionary<SchemaField, SchemaField> FieldsAndJoins
		{
			get
			{
				return m_joinMap;
			}
		}

		/// <summary>
		/// Distinct parent tables of the chosen fields plus the parent table of each field's join
		/// partner, in first-seen order; e.g. field A.X joined to B.Y, then field B.Z, gives [A,
		/// B].
		/// </summary>
		public List<string> Tables
		{
			get
			{
				List<string> tables = new List<string>();
				foreach (UltraListViewItem item in listView_selectedDisplayFields.Items)
				{
					SchemaField schemaField = item.Tag as SchemaField;
					if (schemaField == null)
						continue;

					if (!string.IsNullOrEmpty(schemaField.ParentTable) && !tables.Contains(schemaField.ParentTable))
						tables.Add(schemaField.ParentTable);

					SchemaField joinField = null;
					if (m_joinMap.TryGetValue(schemaField, out joinField) && !tables.Contains(joinField.ParentTable))
						tables.Add(joinField.ParentTable);
				}

				return tables;
			}
		}

		/// <summary>
		/// Returns the number of chosen fields in the list; the distinct table names come from
		/// Tables.
		/// </summary>
		public int TableCount
		{
			get
			{
				return listView_selectedDisplayFields.Items.Count;
			}
		}

		#endregion

		#region QueryFieldChooserControl Event Handlers

		/// <summary>
		/// Wired to Load by the designer; it does nothing, so setup happens through Initialize or a
		/// LoadFieldsFrom overload.
		/// </summary>
		private void QueryFieldChooserControl_Load(object sender, EventArgs e)
		{
		}

		#endregion

		#region Public Methods

		/// <summary>
		/// Builds the available-field tree only; the chosen list is left as it is.
		/// </summary>
		public void Initialize(IJTXDatabase db)
		{
			LoadFieldSchema(db);
		}

		/// <summary>
		/// The report's system where clause supplies the joins and FieldNames the comma-separated
		/// field list.
		/// </summary>
		public void LoadFieldsFromReport(IJTXDatabase db, IJTXReportQuery ipReportQuery)
		{
			LoadFieldSchema(db);
			LoadInputFields(ipReportQuery.SysWhereClause, ipReportQuery.FieldNames);
		}

		/// <summary>
		/// The job query is cast to IJTXQueryClauses to reach its system where clause.
		/// </summary>
		public void LoadFieldsFromQuery(IJTXDatabase db, IJTXJobQuery ipJobQuery)
		{
			LoadFieldSchema(db);
			IJTXQueryClauses queryClauses = ipJobQuery as IJTXQueryClauses;
			LoadInputFields(queryClauses.SysWhereClause, ipJobQuery.FieldNames);
		}

		/// <summary>
		/// Parses only and does not build the tree, so it relies on an earlier database load for
		/// extended property tables.
		/// </summary>
		public void LoadFieldsFromString(string strJoinClause, string strFullFieldNameList)
		{
			LoadInputFields(strJoinClause, strFullFieldNameList);
		}

		#endregion

		#region Private Methods

		/// <summary>
		/// Adds one top-level node per parent table (keyed by table name, shown by alias), a child
		/// per field keyed by its full name, and, when a field has a join key, grandchildren for
		/// each join field; blob fields are skipped at both levels. A node's parent Tag later
		/// becomes the join partner of the chosen field.
		/// </summary>
		private void LoadFieldSchema(IJTXDatabase db)
		{
			if (m_bSchemaLoaded)
				return;

			SchemaFieldEnumerator schemaEnumerator = m_schemaWalker.GetFieldEnumerator();
			SchemaField schemaField = null;
			while (schemaEnumerator.MoveNext())
			{
				schemaField = schemaEnumerator.Current;
				if (schemaField.FieldType == "blob")
					continue;

				TreeNode parentNode = null;
				// TreeNodeCollection.ContainsKey matches on the node Name, which is the table name
				// passed to Add.
				if (treeView_availableDisplayFields.Nodes.ContainsKey(schemaField.ParentTable))
				{
					parentNode = treeView_availableDisplayFields.Nodes[schemaField.ParentTable];
				}
				else
				{
					parentNode = treeView_availableDisplayFields.Nodes.Add(schemaField.ParentTable, schemaField.ParentTableAlias);
				}
			
				TreeNode childNode = parentNode.Nodes.Add(schemaField.FieldFullName, schemaField.FieldAlias);
				childNode.Tag = schemaField;

				if (!String.IsNullOrEmpty(schemaField.JoinKey))
				{
					foreach(SchemaFieldEnumerator joinEnumerator in m_schemaWalker.GetJoinFields(schemaField.JoinKey))
					{
						while (joinEnumerator.MoveNext())
						{
							SchemaField joinField = joinEnumerator.Current;

							if (joinField.FieldType == "blob")
								continue;

							TreeNode childJoinNode = childNode.Nodes.Add(joinField.FieldFullName, joinField.FieldAlias);
							childJoinNode.Tag = joinField;
						}
					}
				}
			}

			// Extended property tables go last, under their own root node after the schema tables.
			LoadExtendedPropertiesTables(db);

			m_bSchemaLoaded = true;
		}

		/// <summary>
		/// Collects each related table with its link field, then adds an "Extended Properties"
		/// root, one node per table and one child per table field. Each table node is tagged with a
		/// Job ID field of the jobs table whose JoinKey points at the table's link field, so a
		/// field chosen under it pairs with that Job ID field.
		/// </summary>
		private void LoadExtendedPropertiesTables(IJTXDatabase db)
		{
			IFeatureWorkspace whWorkspace = db.JTXWorkspace as IFeatureWorkspace;

			// Collect extended property tables here
			Dictionary<string, string> extendedPropertyTableMap = new Dictionary<string, string>();
			IJTXTableRelationshipSet relationShips = (db.ConfigurationManager as IJTXConfiguration2).TableRelationships;
			for (int i = 0; i < relationShips.Count; i++)
			{
				IJTXTableRelationship relShip = relationShips[i];

				// A table named by several relationships keeps the link field of the first one.
				if (!extendedPropertyTableMap.ContainsKey(relShip.TableName))
					extendedPropertyTableMap.Add(relShip.TableName, relShip.LinkField);
			}

			// Add Extended Properties group node
			const string Extended_Properties_Root = "Extended Properties";
			// The root node has no Tag, so the selection handlers ignore it.
			TreeNode epRootNode = treeView_availableDisplayFields.Nodes.Add("__EXTPROPS__", Extended_Properties_Root);

			// Add the the extended properties tables as a child of the Extended Properties group node
			foreach (string tableName in extendedPropertyTableMap.Keys)
			{
				ITable table = whWorkspace.OpenTable(tableName);
				IFields tableFields = table.Fields;
				IField field = null;
				int fieldCount = tableFields.FieldCount;

				IDataset ds = table as IDataset;

				string tableAliasName = ds.Name;

				// The node key is the browse name, but the fields' ParentTable and the JoinKey use
				// the dataset Name.
				TreeNode tableNode = epRootNode.Nodes.Add(ds.BrowseName, tableAliasName);
				SchemaField epSchemaField = new SchemaField();
				epSchemaField.ParentTable = Constants.JTX_TABLE_JTX_JOBS_TABLE; 
				epSchemaField.ParentTableAlias = m_schemaWalker.GetTableAlias(epSchemaField.ParentTable);
				epSchemaField.FieldType = QueryUtilities.ConvertESRIFieldTypeToSchemaWalkerType(esriFieldType.esriFieldTypeInteger);
				epSchemaField.FieldShortName = Constants.FIELD_JOBID;
				epSchemaField.FieldAlias = "Job ID";
				// e.g. dataset name "EXT" with link field "JOB_REF" gives the JoinKey
				// "EXT.JOB_REF".
				epSchemaField.JoinKey = tableAliasName + "." + extendedPropertyTableMap[tableName];
				tableNode.Tag = epSchemaField;

				List<SchemaField> epFields = new List<SchemaField>(fieldCount);

				// Unlike the schema fields, no field type is skipped here.
				for (int i = 0; i < fieldCount; i++)
				{
					field = tableFields.get_Field(i);

					SchemaField schemaField = new SchemaField();
					schemaField.ParentTable = tableAliasName;
					schemaField.ParentTableAlias = tableAliasName;

					schemaField.FieldAlias = field.AliasName;
					schemaField.FieldShortName = field.Name;  
					schemaField.FieldType = QueryUtilities.ConvertESRIFieldTypeToSchemaWalkerType(field.Type);

					TreeNode n = tableNode.Nodes.Add(schemaField.FieldFullName, schemaField.FieldAlias);
					n.Tag = schemaField;
					epFields.Add(schemaField);
				}

				// Stored under the relationship table name, which LoadInputFields matches against
				// everything before the last dot of a field entry.
				if (!m_extPropTableWalker.ContainsKey(tableName))
					m_extPropTableWalker.Add(tableName, epFields);
			}
		}

		/// <summary>
		/// Clears the list and joins, then maps each comma-separated entry to a SchemaField. A
		/// field known to the schema walker is rebuilt with its join key; otherwise it is looked up
		/// among the extended property tables, and an entry found in neither is dropped. LoadJoins
		/// then fills m_joinMap from the same clause.
		/// </summary>
		private void LoadInputFields(string strSystemWhereClause, string strFieldNames)
		{ 
			listView_selectedDisplayFields.Items.Clear();
			m_joinMap.Clear();

			// With no field names the list and joins stay empty and no update event is raised.
			if (string.IsNullOrEmpty(strFieldNames))
				return;

			string[] joins = ParseReportSystemWhereClause(strSystemWhereClause);
			string[] fields = strFieldNames.Split(',');
			for(int i = 0; i < fields.Length; i++)
			{
				SchemaField f = null;
				bool bFoundMatch = false;

				// Each entry needs at least one dot: the field is the last segment and the table
				// the one before it.
				string[] fullFieldName = fields[i].Split('.');
				int nSize = fullFieldName.Length;
				string strFieldName = fullFieldName[nSize-1];
				string strTableName = fullFieldName[nSize-2];

				string strFieldAlias = m_schemaWalker.GetFieldAlias(strTableName, strFieldName);
				if (strFieldAlias == null || strFieldAlias == "")
				{
					//We have an extended property
					StringBuilder tempTableName = new StringBuilder();
					// Rejoins every segment but the last, e.g. "OWNER.EXT.FLD" gives "OWNER.EXT"
					// while strTableName is "EXT".
					for (int z = 0; z < nSize-1; z++)
					{
						tempTableName.Append(fullFieldName[z]);
						if (z < nSize - 2)
							tempTableName.Append('.');
					}

					string epTableName = tempTableName.ToString();
				
				  // An entry whose table is not a loaded extended property table is skipped.
				  if (!m_extPropTableWalker.ContainsKey(epTableName))
            continue;

          foreach (SchemaField epField in m_extPropTableWalker[epTableName])
          {
            // Reuses the stored SchemaField instance rather than a copy, so LoadJoins can later
            // find the same field in m_extPropTableWalker.
            if (epField.FieldShortName.Equals(strFieldName, StringComparison.OrdinalIgnoreCase))
            {
              f = epField;
              break;
            }
          }
				}
				else
				{
					// Takes the first join part mentioning the table and uses its other side as
					// JoinKey: for "A.X=B.Y", table A gets "B.Y" and table B gets "A.X".
					string joinKey = "";
					int wJ = (joins == null) ? 0 : joins.Length;
					for(int j = 0; !bFoundMatch && j < wJ; j++)
					{
						// Contains is a substring test, so a table whose name appears inside
						// another name in the clause also matches.
						if(!joins[j].Contains(strTableName))
						{
							continue;
						}

						string[] joinKeySet = joins[j].Split('=');
						joinKey = (joinKeySet[0].Split('.'))[0] == strTableName ? joinKeySet[1] : joinKeySet[0];
						bFoundMatch = true;
					}
	
					f = new SchemaField();
					f.ParentTable = strTableName;
					f.FieldShortName = strFieldName;
					f.FieldAlias = strFieldAlias;
					f.ParentTableAlias = m_schemaWalker.GetTableAlias(f.ParentTable);
					f.JoinKey = joinKey;
				}
		
				if (f != null)
				{
					UltraListViewItem item = new UltraListViewItem(f.FieldAlias, new object[] {f.ParentTableAlias});
					item.Tag = f;
					listView_selectedDisplayFields.Items.Add(item);
				}
			}

			// Must run after the list is filled, because it searches SchemaFields for a field
			// whose JoinKey equals a clause's right side.
			LoadJoins(strSystemWhereClause);

			if (listView_selectedDisplayFields.Items.Count > 0)
				button_removeAllSelectedDisplayFields.Enabled = true;

			if (OnInputQueryFieldsUpdated != null)
				OnInputQueryFieldsUpdated(this);
		}

		/// <summary>
		/// Each AND part must be "left=right", with the right side exactly table.field and the left
		/// at least two segments. The left field is the chosen field whose JoinKey equals the right
		/// side, else an extended property field paired with a Job ID partner, else a field rebuilt
		/// from the schema walker. The right field is rebuilt from the walker unless already set.
		/// </summary>
		private void LoadJoins(string strSystemWhereClause)
		{
			string[] splitJoins = ParseReportSystemWhereClause(strSystemWhereClause);
			if(splitJoins != null)
			{
				foreach(string strJoin in splitJoins)
				{
					string[] tables = strJoin.Split('=');
				
					if(tables.Length == 2)
					{
						string[] leftJoin = tables[0].Split('.');
						string[] rightJoin = tables[1].Split('.');
						if(leftJoin.Length >= 2 && rightJoin.Length == 2)
						{
							SchemaField leftSchemaField = null;
							SchemaField rightSchemaField = null;
							
							string key = rightJoin[0] + "." + rightJoin[1];
							foreach(SchemaField sf in this.SchemaFields)
							{
								if(sf.JoinKey == key)
								{
									leftSchemaField = sf;
									break;
								}
							}

							if (leftSchemaField == null)
							{
								// The left side has at least two segments here, so a dot is always
								// found.
								string parentTable = tables[0].Substring(0, tables[0].LastIndexOf('.'));
								List<SchemaField> extPropFields;
								
								if (m_extPropTableWalker.ContainsKey(parentTable))
								{
									extPropFields = m_extPropTableWalker[parentTable];
									foreach (SchemaField extPropSchemaField in extPropFields)
									{
										if (extPropSchemaField.FieldFullName.Equals(tables[0], StringComparison.OrdinalIgnoreCase))
										{
											leftSchemaField = extPropSchemaField;
											break;
										}
									}

									// A clause naming an extended property table but an unknown
									// field adds no join.
									if (leftSchemaField == null)
										continue;

										rightSchemaField = new SchemaField();
										rightSchemaField.ParentTable = Constants.JTX_TABLE_JTX_JOBS_TABLE;
										rightSchemaField.ParentTableAlias = m_schemaWalker.GetTableAlias(rightSchemaField.ParentTable);
										rightSchemaField.FieldType = QueryUtilities.ConvertESRIFieldTypeToSchemaWalkerType(esriFieldType.esriFieldTypeInteger);
										rightSchemaField.FieldShortName = Constants.FIELD_JOBID;
										rightSchemaField.FieldAlias = "Job ID";
										// The partner's JoinKey is the full left side, e.g.
										// "EXT.JOB_REF".
										rightSchemaField.JoinKey = tables[0];

								}
								else
								{
									leftSchemaField = new SchemaField();
									leftSchemaField.ParentTable = leftJoin[leftJoin.Length-2];
									leftSchemaField.FieldShortName = leftJoin[leftJoin.Length-1];
									leftSchemaField.FieldAlias = m_schemaWalker.GetFieldAlias(leftJoin[leftJoin.Length-2], leftJoin[leftJoin.Length-1]);
									leftSchemaField.ParentTableAlias = m_schemaWalker.GetTableAlias(leftJoin[leftJoin.Length-2]);
									leftSchemaField.JoinKey = m_schemaWalker.GetJoinField(leftJoin[leftJoin.Length-2], leftJoin[leftJoin.Length-1]);
								}
							}

							if (rightSchemaField == null)
							{
								rightSchemaField = new SchemaField();
								rightSchemaField.ParentTable = rightJoin[0];
								rightSchemaField.FieldShortName = rightJoin[1];
								rightSchemaField.FieldAlias = m_schemaWalker.GetFieldAlias(rightJoin[0], rightJoin[1]);
								rightSchemaField.ParentTableAlias = m_schemaWalker.GetTableAlias(rightJoin[0]);
								rightSchemaField.JoinKey = m_schemaWalker.GetJoinField(rightJoin[0], rightJoin[1]);
							}

							// If several clauses resolve to the same left field, the first pairing
							// is kept.
							if (!m_joinMap.ContainsKey(leftSchemaField))
							{
								m_joinMap.Add(leftSchemaField, rightSchemaField);
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Splits on " AND " with single surrounding spaces, case-sensitively: "A.X=B.Y AND
		/// C.Z=B.Y" gives ["A.X=B.Y", "C.Z=B.Y"]; any '|' already in the clause also splits. Null
		/// or empty input returns null, which callers check.
		/// </summary>
		private string[] ParseReportSystemWhereClause(string strClause)
		{
			return string.IsNullOrEmpty(strClause) ? null : strClause.Replace(" AND ", "|").Split('|');
		}
		#endregion

		#region Available Field Tree Event Handlers

		/// <summary>
		/// Top-level table nodes have no Tag, so ordinary fields get a null partner; fields under a
		/// join field or an extended property table node take that parent's SchemaField as partner.
		/// </summary>
		private void treeView_availableDisplayFields_NodeMouseDoubleClick(object sender, TreeNodeMouseClickEventArgs e)
		{
			if (e.Node.Tag != null && e.Node.Tag is SchemaField)
			{
				SchemaField s = e.Node.Tag as SchemaField;
				SchemaField p = e.Node.Parent != null && e.Node.Parent.Tag is SchemaField ? e.Node.Parent.Tag as SchemaField :  null;
				KeyValuePair<SchemaField, SchemaField> fieldPair = new KeyValuePair<SchemaField, SchemaField>(s, p);
				AddFieldToSelectionList(fieldPair);
			}
		}

		/// <summary>
		/// Enter on the selected node adds the field exactly as a double-click does.
		/// </summary>
		private void treeView_availableDisplayFields_KeyPress(object sender, KeyPressEventArgs e)
		{
			TreeNode selectedNode = treeView_availableDisplayFields.SelectedNode;

			if (e.KeyChar == '\r' && selectedNode != null && selectedNode.Tag != null && selectedNode.Tag is SchemaField)
			{
				SchemaField s = selectedNode.Tag as SchemaField;
				SchemaField p = selectedNode.Parent != null && selectedNode.Parent.Tag is SchemaField ? selectedNode.Parent.Tag as SchemaField :  null;
				KeyValuePair<SchemaField, SchemaField> fieldPair = new KeyValuePair<SchemaField, SchemaField>(s, p);
				AddFieldToSelectionList(fieldPair);
			}
		}

		/// <summary>
		/// The TreeNode itself is the drag payload, which DragEnter and DragDrop on the list read
		/// back by type.
		/// </summary>
		private void treeView_availableDisplayFields_ItemDrag(object sender, ItemDragEventArgs e) 
		{
			TreeNode itemDrag = e.Item as TreeNode;
			DoDragDrop(itemDrag, DragDropEffects.Link);
		}

		#endregion

		#region Selected Field List Event Handlers

		private void listView_selectedDisplayFields_DragEnter(object sender, DragEventArgs e)
		{
			// Only TreeNode data is accepted; anything else shows the no-drop cursor.
			e.Effect = (e.Data.GetDataPresent(typeof(TreeNode))) ? DragDropEffects.Link : DragDropEffects.None;
		}

		private void listView_selectedDisplayFields_DragDrop(object sender, DragEventArgs e)
		{
			TreeNode itemDrop = e.Data.GetData(typeof(TreeNode)) as TreeNode;
			if (itemDrop.Tag != null && itemDrop.Tag is SchemaField)
			{
				SchemaField s = itemDrop.Tag as SchemaField;
				SchemaField p = itemDrop.Parent != null && itemDrop.Parent.Tag is SchemaField ? itemDrop.Parent.Tag as SchemaField :  null;
				KeyValuePair<SchemaField, SchemaField> fieldPair = new KeyValuePair<SchemaField, SchemaField>(s, p);
				AddFieldToSelectionList(fieldPair);
			}
		}

		#endregion

		#region Selected Field Helper Methods

		/// <summary>
		/// A field already in the list is ignored, with no event raised; otherwise its partner, if
		/// any, goes into m_joinMap before the item is added.
		/// </summary>
		private void AddFieldToSelectionList(KeyValuePair<SchemaField, SchemaField> schemaFieldPair)
		{
			SchemaField schemaField = schemaFieldPair.Key;

			if (SelectionListContainsField(schemaField))
				return;

			if (schemaFieldPair.Value != null)
				m_joinMap.Add(schemaField, schemaFieldPair.Value);

			UltraListViewItem item = new UltraListViewItem(schemaField.FieldAlias, new object[] {schemaField.ParentTableAlias});
			item.Tag = schemaField;
			listView_selectedDisplayFields.Items.Add(item);
			button_removeAllSelectedDisplayFields.Enabled = true;

			if (OnInputQueryFieldsUpdated != null)
				OnInputQueryFieldsUpdated(this);
		}

		/// <summary>
		/// Compares full field names with case-sensitive string equality.
		/// </summary>
		private bool SelectionListContainsField(SchemaField field)
		{
			foreach (UltraListViewItem i in listView_selectedDisplayFields.Items)
			{
				SchemaField schemaField = i.Tag as SchemaField;
				if (schemaField != null && schemaField.FieldFullName == field.FieldFullName)
					return true;
			}

			return false;
		}

		#endregion

		#region Selected Field List Button Event Handlers

		/// <summary>
		/// Copies the selection to an array first so items can be removed without enumerating
		/// SelectedItems while it changes; each removal also drops that field's join entry.
		/// </summary>
		private void button_removeSelectedDisplayFields_Click(object sender, EventArgs e)
		{
			UltraListViewItem[] items = new UltraListViewItem[listView_selectedDisplayFields.SelectedItems.Count];
			listView_selectedDisplayFields.SelectedItems.CopyTo(items, 0);

			foreach (UltraListViewItem i in items)
			{
				m_joinMap.Remove(i.Tag as SchemaField);
				listView_selectedDisplayFields.Items.Remove(i);
			}

			if (listView_selectedDisplayFields.Items.Count == 0)
				button_removeAllSelectedDisplayFields.Enabled = false;

			if (OnInputQueryFieldsUpdated != null)
				OnInputQueryFieldsUpdated(this);
		}

		private void button_removeAllSelectedDisplayFields_Click(object sender, EventArgs e)
		{
			listView_selectedDisplayFields.Items.Clear();
			m_joinMap.Clear();
			button_removeAllSelectedDisplayFields.Enabled = false;

			if (OnInputQueryFieldsUpdated != null)
				OnInputQueryFieldsUpdated(this);
		}

		/// <summary>
		/// The remove-selected button follows the selection; the remove-all button is toggled by
		/// the add and remove paths instead.
		/// </summary>
		private void listView_selectedDisplayFields_ItemSelectionChanged(object sender, Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs e)
		{
			button_removeSelectedDisplayFields.Enabled = (listView_selectedDisplayFields.SelectedItems.Count > 0);
		}

		#endregion

    /// <summary>
    /// Returns the stored field list itself, or null when the table is unknown; the lookup ignores
    /// case.
    /// </summary>
    public List<SchemaField> getExtPropTableFields(string sExtPropTable)
    {
      List<SchemaField> extPropTableFields = null;

      if (m_extPropTableWalker.ContainsKey(sExtPropTable))
        extPropTableFields = m_extPropTableWalker[sExtPropTable];

      return extPropTableFields;
    }
	}
}
