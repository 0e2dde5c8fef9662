/*
 * Shows an editable grid that maps database field names to presentation aliases and lets the user
 * reorder those rows. The grid is bound to dataSource_fieldAliases, so the methods edit the data
 * source rows and read them back through the grid rows. LoadFieldAliasesFromSQL fills the grid
 * from scratch, RefreshFields syncs it with a new field list, and FieldAliasSet reads the result
 * in display order. The hidden DBField column holds the raw field name and is the key that all
 * three match on. The move buttons and the row-activation handler share the active row, and
 * OnGridChanged is raised after a row edit is committed.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.QueryBuilder
{
    public partial class QueryFieldAliasControl : UserControl
    {
        /// <summary>
        /// Turns raw table and field names into their alias names for the "Database Field Name"
        /// column.
        /// </summary>
        private SchemaXMLWalker m_schemaWalker;

        public QueryFieldAliasControl()
        {
            InitializeComponent();
            m_schemaWalker = new SchemaXMLWalker();
            ///////// Set caption
            ultraGrid_fieldAliases.DisplayLayout.Bands[0].Columns["Database Field Name"].Header.Caption = Resources.QueryFieldAliasDatabaseFieldCol;
            ultraGrid_fieldAliases.DisplayLayout.Bands[0].Columns["Presentation Name" ].Header.Caption = Resources.QueryFieldAliasPresentationCol;
        }

        /// <summary>
        /// Pairs each row's raw DBField name with its presentation alias, in the order the grid
        /// shows the rows, so moving a row changes the order of this list.
        /// </summary>
        public List<KeyValuePair<string, string>> FieldAliasSet
        {
            get 
            {
                List<KeyValuePair<string, string>> fieldAliasSet = 
                    new List<KeyValuePair<string, string>>();
                foreach (Infragistics.Win.UltraWinGrid.UltraGridRow row in ultraGrid_fieldAliases.Rows)
                {
                    fieldAliasSet.Add(new KeyValuePair<string, string>(
                        (string)row.Cells["DBField"].Value,
                        (string)row.Cells["Presentation Name"].Value));
                }
                return fieldAliasSet;
            }
        }

        /// <summary>
        /// Rebuilds all rows from two comma-separated lists that are matched by position, such as
        /// "T.A,T.B" with "Alpha,Beta".
        /// </summary>
        public void LoadFieldAliasesFromSQL(string strFieldNamesStream, string strFieldAliasesStream)
        {
            // Clearing first means a call with an empty or null names list leaves the grid empty.
            dataSource_fieldAliases.Rows.Clear();
            if (!String.IsNullOrEmpty(strFieldNamesStream))
            {
                var strFieldNames = strFieldNamesStream.Split(new char[] { ',' });
                var strFieldAliases = strFieldAliasesStream.Split(new char[] { ',' });
                int cntFieldNames = strFieldNames.Length;
                int cntFieldAlias = strFieldAliases.Length;

                for (int i = 0; i < cntFieldNames; ++i)
                {
                    var row = dataSource_fieldAliases.Rows.Add();
                    // Each name must contain a '.', because the second part is indexed directly.
                    string[] fieldParts = strFieldNames[i].Split(new char[] { '.' });
                    string[] fineFieldNm = new string[] { m_schemaWalker.GetTableAlias(fieldParts[0]), m_schemaWalker.GetFieldAlias(fieldParts[0], fieldParts[1]) };
                    // The alias form "TableAlias.FieldAlias" is shown only when both lookups
                    // return text; otherwise the raw name is shown.
                    if (String.IsNullOrEmpty(fineFieldNm[0]) || String.IsNullOrEmpty(fineFieldNm[1]))
                        row["Database Field Name"] = strFieldNames[i];
                    else
                        row["Database Field Name"] = String.Format("{0}.{1}", fineFieldNm[0], fineFieldNm[1]);
                    // A name beyond the end of the alias list gets a fallback value instead of an
                    // alias.
                    row["Presentation Name"] = i < cntFieldAlias ? strFieldAliases[i] : fineFieldNm[0];
                    // The raw name is kept unchanged here so that FieldAliasSet and RefreshFields
                    // can match on it.
                    row["DBField"] = strFieldNames[i];

                }
            }

        }

        /// <summary>
        /// Syncs the grid with fieldList while keeping the order and edited aliases of rows that
        /// remain. Example: rows [A.x, B.y] and list [B.y, C.z] drop A.x, keep B.y as it is, and
        /// add C.z at the end.
        /// </summary>
        public void RefreshFields(List<string> fieldList)
        {
            var fieldRows = ultraGrid_fieldAliases.Rows;
            // The current names are copied into a list first, so that rows can be removed without
            // changing a collection while it is being looped over.
            List<string> interimFields = new List<string>();
            foreach (Infragistics.Win.UltraWinGrid.UltraGridRow row in fieldRows)
            {
                interimFields.Add((string)row.Cells["DBField"].Value);
            }

            foreach (var fieldName in interimFields)
            {
                if (!fieldList.Contains(fieldName))
                {
                    int i, rowCount = dataSource_fieldAliases.Rows.Count;
                    bool find = false;
                    // The find flag stops the loop after the first matching row, so only one row
                    // is removed for each name that is gone.
                    for (i = 0; !find && i < rowCount; ++i)
                    {
                        var row = dataSource_fieldAliases.Rows[i];
                        if ((string)row["DBField"] == fieldName)
                        {
                            dataSource_fieldAliases.Rows.Remove(row);
                            find = true;
                        }
                    }
                }
            }

            foreach (var fieldName in fieldList)
            {
                if (!interimFields.Contains(fieldName))
                {
                    var row = dataSource_fieldAliases.Rows.Add();
                    string[] fieldParts = fieldName.Split(new char[] { '.' });

                    string[] fineFieldNm = new string[] { m_schemaWalker.GetTableAlias(fieldParts[0]), m_schemaWalker.GetFieldAlias(fieldParts[0], fieldParts[1]) };
                    if (String.IsNullOrEmpty(fineFieldNm[0]) || String.IsNullOrEmpty(fineFieldNm[1]))
                        row["Database Field Name"] = fieldName;
                    else
                        row["Database Field Name"] = String.Format("{0}.{1}", fineFieldNm[0], fineFieldNm[1]);
                    row["DBField"] = fieldName;
                    // A new row's alias defaults to the field alias, or to the raw name if no
                    // field alias is found.
                    row["Presentation Name"] = !String.IsNullOrEmpty(fineFieldNm[1]) ? fineFieldNm[1] : fieldName;
                }
            }
        }

        #region callback
        /// <summary>
        /// Enables only the moves that stay inside the list. Example: with 3 rows, the row at index
        /// 2 allows only Up, and a single row allows neither.
        /// </summary>
        private void ultraGrid_fieldAliases_AfterRowActivate(object sender, EventArgs e)
        {
            var row = ultraGrid_fieldAliases.ActiveRow;
            if (row != null)
            {
                var index = row.Index;
                int rowCount = ultraGrid_fieldAliases.Rows.Count;
                if (index == 0)
                {
                    if (rowCount > 1)
                    {
                        button_moveAliasFieldDown.Enabled = true;
                        button_moveAliasFieldUp.Enabled = false;
                    }
                    else
                    {
                        button_moveAliasFieldDown.Enabled = false;
                        button_moveAliasFieldUp.Enabled = false;
                    }
                }
                else if (index == rowCount - 1)
                {
                    button_moveAliasFieldDown.Enabled = false;
                    button_moveAliasFieldUp.Enabled = true;
                }
                else
                {
                    button_moveAliasFieldDown.Enabled = true;
                    button_moveAliasFieldUp.Enabled = true;
                }
            }
            else
            {
                button_moveAliasFieldUp.Enabled = false;
                button_moveAliasFieldDown.Enabled = false;
            }
        }

        /// <summary>
        /// Moves a row up by removing it and inserting a copy one place earlier. This handler
        /// relies on Up being disabled for the first row, since index - 1 would be -1.
        /// </summary>
        private void button_moveAliasFieldUp_Click(object sender, EventArgs e)
        {
            var row = ultraGrid_fieldAliases.ActiveRow;
            if (row != null)
            {
                // ListIndex is the row's position in the data source, which is the collection that
                // RemoveAt and Insert act on.
                int index = row.ListIndex;
                // construct a new row
                var oldRow = dataSource_fieldAliases.Rows[index];
                string dbFieldName = (string)oldRow["Database Field Name"];
                string aliasFieldName = (string)oldRow["Presentation Name"];
                string dbField = (string)oldRow["DBField"];
                // The values are read before RemoveAt because the old row is gone after it.
                dataSource_fieldAliases.Rows.RemoveAt(index);

                var newRow = dataSource_fieldAliases.Rows.Insert(index - 1, false);
                newRow["Database Field Name"] = dbFieldName;
                newRow["Presentation Name"] = aliasFieldName;
                newRow["DBField"] = dbField;
                // Making the moved row active again lets the activation handler update the buttons
                // for its new position.
                ultraGrid_fieldAliases.ActiveRow = ultraGrid_fieldAliases.Rows[index - 1];
            }
        }

        /// <summary>
        /// Mirrors the Up handler. It relies on Down being disabled for the last row, since index +
        /// 1 would be past the end.
        /// </summary>
        private void button_moveAliasFieldDown_Click(object sender, EventArgs e)
        {
            var row = ultraGrid_fieldAliases.ActiveRow;
            if (row != null)
            {
                int index = row.ListIndex;
                // construct a new row
                var oldRow = dataSource_fieldAliases.Rows[index];
                string dbFieldName = (string)oldRow["Database Field Name"];
                string aliasFieldName = (string)oldRow["Presentation Name"];
                string dbField = (string)oldRow["DBField"];
                dataSource_fieldAliases.Rows.RemoveAt(index);

                var newRow = dataSource_fieldAliases.Rows.Insert(index + 1, false);
                newRow["Database Field Name"] = dbFieldName;
                newRow["Presentation Name"] = aliasFieldName;
                newRow["DBField"] = dbField;
                ultraGrid_fieldAliases.ActiveRow = ultraGrid_fieldAliases.Rows[index + 1];
            }
        }


        /// <summary>
        /// Fires after an edited row is committed, for example a changed alias. The null check
        /// skips the call when nothing has subscribed.
        /// </summary>
        private void ultraGrid_fieldAliases_AfterRowUpdate(object sender, Infragistics.Win.UltraWinGrid.RowEventArgs e)
        {
            if (OnGridChanged != null)
                OnGridChanged();
        }
        #endregion
    }
}
