/*
 * Provides a grid-based filter builder whose rows (And/Or, Field, Operator, Value, hidden ID) are
 * converted to and from a SQL condition string. On Load it fills shared drop-down lists for
 * connectors, operators and job-table fields, and records each field label in m_schemaFieldLookup.
 * That lookup is read by SQL generation, by the Tables property and by the cell-leave handler.
 * Setting SQL tokenizes the string and rebuilds rows; getting SQL walks the rows and emits
 * qualified names, quoted strings and DBMS dates formatted through Database's workspace. Per-row
 * value lists named by each row's GUID supply coded values, and grid events keep the first row's
 * connector blank and raise OnGridChanged.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using System.Text.RegularExpressions;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.Geodatabase;

using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinDataSource;

namespace ESRI.ArcGIS.JTXUI.QueryBuilder
{
    public class QueryFilterControl : UserControl
    {
        /// <summary>
        /// Supplies the field enumeration, table/field alias translation, field domains and record
        /// queries; the constructor sets its QueryFilter to Both.
        /// </summary>
        protected SchemaXMLWalker m_schemaWalker;
        /// <summary>
        /// Keys are display labels of the form "ParentTableAlias.FieldAliasOrShortName", filled
        /// only by LoadFieldSchema; a row whose Field text is not a key is ignored by SQL
        /// generation and Tables.
        /// </summary>
        private Dictionary<String, SchemaField> m_schemaFieldLookup;
        /// <summary>
        /// Its JTXWorkspace is needed to format and parse datetime values and to query field
        /// records; in ConvertGridToSQL a failure there falls back to quoting the text, while in
        /// ConvertSQLToGrid it clears every row.
        /// </summary>
        public IJTXDatabase Database = null;

        private System.ComponentModel.IContainer components = null;
        private Infragistics.Win.UltraWinDataSource.UltraDataSource dataSource_filters;
        private Infragistics.Win.UltraWinGrid.UltraGrid ultraGrid_inputFilter;
        private System.Windows.Forms.CheckBox checkBox_queryValueRecords;
        private System.Windows.Forms.CheckBox checkBox_autoQuoteStrings;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;

        /// <summary>
        /// Raised after rows are deleted or a row is updated; inserting rows or assigning SQL does
        /// not raise it.
        /// </summary>
        public delegate void GridChangedEventHandler();
        public event GridChangedEventHandler OnGridChanged;

        /// <summary>
        /// Only column captions are set here; the drop-down value lists stay empty until the Load
        /// event fills them.
        /// </summary>
        public QueryFilterControl()
        {
            InitializeComponent();
            m_schemaFieldLookup = new Dictionary<string, SchemaField>();
            m_schemaWalker = new SchemaXMLWalker();
            m_schemaWalker.QueryFilter = QueryTypeFilter.Both;
            
            //Set Column headers
            this.ultraGrid_inputFilter.DisplayLayout.Bands[0].Columns["And/Or"].Header.Caption = Properties.Resources.QueryFilterAndOrCol;
            this.ultraGrid_inputFilter.DisplayLayout.Bands[0].Columns["Field"].Header.Caption = Properties.Resources.QueryFilterFieldCol;
            this.ultraGrid_inputFilter.DisplayLayout.Bands[0].Columns["Operator"].Header.Caption = Properties.Resources.QueryFilterOperatorCol;
            this.ultraGrid_inputFilter.DisplayLayout.Bands[0].Columns["Value"].Header.Caption = Properties.Resources.QueryFilterValueCol;
        }

        /// <summary>
        /// Connector and operator lists come first, then the field list, which also rebuilds
        /// m_schemaFieldLookup.
        /// </summary>
        private void QueryFilterControl_Load(object sender, EventArgs e)
        {
            PopulateConditionList();
            PopulateOperatorList();
            LoadFieldSchema();
        }

        /// <summary>
        /// The setter rebuilds rows before reloading the field schema, so ConvertSQLToGrid's
        /// datetime detection uses the lookup as left by the previous load.
        /// </summary>
        public string SQL
        {
            get { return ConvertGridToSQL(ultraGrid_inputFilter.Rows); }
            set { ConvertSQLToGrid(value); LoadFieldSchema(); }
        }

        /// <summary>
        /// Yields one entry per row whose Field label is in the lookup, in row order, with no
        /// de-duplication: two rows on the same table list that table twice.
        /// </summary>
        public List<String> Tables
        {
            get 
            {
                List<String> tables = new List<String>();
                foreach (UltraGridRow row in ultraGrid_inputFilter.Rows)
                {
                    String sFieldAlias = (string)row.Cells["Field"].Value;
                    SchemaField fld = null;
                    if (m_schemaFieldLookup.TryGetValue(sFieldAlias, out fld))
                    {
                        tables.Add(fld.ParentTable);
                    }
                }
                return tables;
            }
        }

        /// <summary>
        /// An existing list of the same name is cleared rather than re-added, so repeated calls do
        /// not duplicate AND/OR items.
        /// </summary>
        protected void PopulateConditionList()
        {
            ValueList vales = null;

            // Set the valuelist for the Conditions combobox drop down
            if (ultraGrid_inputFilter.DisplayLayout.ValueLists.Exists("GlobalConditionList"))
            {
                vales = this.ultraGrid_inputFilter.DisplayLayout.ValueLists["GlobalConditionList"];
                vales.ValueListItems.Clear();
            }
            else
            {
                vales = this.ultraGrid_inputFilter.DisplayLayout.ValueLists.Add("GlobalConditionList");
            }

            ValueListItemsCollection itemsForConditions = vales.ValueListItems;
            itemsForConditions.Add("AND");
            itemsForConditions.Add("OR");

            this.ultraGrid_inputFilter.DisplayLayout.Bands[0].Columns["And/Or"].ValueList = vales;
        }
        /// <summary>
        /// Builds two operator lists: the plain one is the column default, and the one with
        /// CONTAINS / DOES NOT CONTAIN is attached per row only for string fields in
        /// BeforeCellDeactivate.
        /// </summary>
        protected void PopulateOperatorList()
        {
            ValueList vales = null;
            
            //Set the valuelist for the Operator combobox drop down
            if (ultraGrid_inputFilter.DisplayLayout.ValueLists.Exists("GlobalOperatorList"))
            {
                vales = this.ultraGrid_inputFilter.DisplayLayout.ValueLists["GlobalOperatorList"];
                vales.ValueListItems.Clear();
            }
            else
            {
                vales = this.ultraGrid_inputFilter.DisplayLayout.ValueLists.Add("GlobalOperatorList");
            }

            ValueListItemsCollection itemsForOperators = vales.ValueListItems;
            itemsForOperators.Add("=");
            itemsForOperators.Add("!=");
            itemsForOperators.Add("<=");
            itemsForOperators.Add(">=");
            itemsForOperators.Add("<");
            itemsForOperators.Add(">");
            itemsForOperators.Add("IN");

            this.ultraGrid_inputFilter.DisplayLayout.Bands[0].Columns["Operator"].ValueList = vales;

            // This second list is created here but not assigned to any column.
            if (ultraGrid_inputFilter.DisplayLayout.ValueLists.Exists("GlobalOperatorListContains"))
            {
                vales = this.ultraGrid_inputFilter.DisplayLayout.ValueLists["GlobalOperatorListContains"];
                vales.ValueListItems.Clear();
            }
            else
            {
                vales = this.ultraGrid_inputFilter.DisplayLayout.ValueLists.Add("GlobalOperatorListContains");
            }

            itemsForOperators = vales.ValueListItems;
            itemsForOperators.Add("=");
            itemsForOperators.Add("!=");
            itemsForOperators.Add("<=");
            itemsForOperators.Add(">=");
            itemsForOperators.Add("<");
            itemsForOperators.Add(">");
            itemsForOperators.Add("IN");
            itemsForOperators.Add("CONTAINS");
            itemsForOperators.Add("DOES NOT CONTAIN");
        }
        /// <summary>
        /// Rebuilds the Field drop-down and the label-to-field lookup from the schema walker,
        /// keeping only non-blob fields whose parent table is the jobs table.
        /// </summary>
        private void LoadFieldSchema()
        {
            ValueList vales = null;
            m_schemaFieldLookup.Clear();

            //Load the Job Table Fields to show the user when making a query
            if (ultraGrid_inputFilter.DisplayLayout.ValueLists.Exists("GlobalFieldList"))
            {
                vales = this.ultraGrid_inputFilter.DisplayLayout.ValueLists["GlobalFieldList"];
                vales.ValueListItems.Clear();
            }
            else
            {
                vales = this.ultraGrid_inputFilter.DisplayLayout.ValueLists.Add("GlobalFieldList");
            }
            
            SchemaFieldEnumerator enumerator = m_schemaWalker.GetFieldEnumerator();
            SchemaField schemaField = null;
            while (enumerator.MoveNext())
            {
                schemaField = enumerator.Current;
                if (schemaField.FieldType != "blob" && schemaField.ParentTable == Constants.JTX_JOBS_TABLE)
                {
                    // The label prefers the field alias and falls back to the short name; e.g.
                    // table alias "T" with an empty alias and short name "X" gives "T.X". Two
                    // fields producing the same label would make Dictionary.Add throw.
                    String sFieldName = !string.IsNullOrEmpty(schemaField.FieldAlias) ? schemaField.FieldAlias : schemaField.FieldShortName;

                    vales.ValueListItems.Add(schemaField.ParentTableAlias + "." + sFieldName);
                    m_schemaFieldLookup.Add(schemaField.ParentTableAlias + "." + sFieldName, schemaField);
                }
            }

            this.ultraGrid_inputFilter.DisplayLayout.Bands[0].Columns["Field"].ValueList = vales;
        }

        /// <summary>
        /// Returns the SQL value for a row: if the row has its own value list (named by its ID) and
        /// an item's display text equals the cell text, that item's Tag is returned instead; e.g. a
        /// boolean row showing "True" yields "-1". Items with a null Tag, or no match, return the
        /// cell text unchanged.
        /// </summary>
        private String GetRowValueField(UltraGridRow row)
        {
            String sValue = (String)(row.Cells["Value"].Value);
            String sIdField = row.Cells["ID"].Value.ToString();
            if (ultraGrid_inputFilter.DisplayLayout.ValueLists.Exists(sIdField))
            {
                ValueListItemsCollection listItems_prev = ultraGrid_inputFilter.DisplayLayout.ValueLists[sIdField].ValueListItems;
                int count = listItems_prev.Count;
                for (int i = 0; i < count; i++)
                {
                    ValueListItem item = listItems_prev[i];
                    if (item.DataValue.ToString() == sValue)
                    {
                        if (item.Tag == null)
                            return sValue;
                        return item.Tag.ToString();
                    }
                }
            }

            return sValue;
        }

        /// <summary>
        /// Emits one condition per row whose Field label is in the lookup, joined by each row's
        /// connector; any exception anywhere discards the whole string and returns "".
        /// </summary>
        protected string ConvertGridToSQL(RowsCollection rowCollection)
        {
            string sql = "";
            try
            {
                foreach (UltraGridRow row in rowCollection)
                {
                    String strFldName = (string)(row.Cells["Field"].Value);
                    SchemaField fld = null;
                    if (m_schemaFieldLookup.TryGetValue(strFldName, out fld))
                    {
                        // The SQL uses the real table name and short field name, not the display
                        // aliases shown in the grid.
                        String aliasFldName = fld.ParentTable + "." + fld.FieldShortName;
                        // The first row's connector is kept as "", so no connector is written
                        // before the first condition.
                        String conditional = (row.Cells["And/Or"].Value).ToString();
                        String comparer = (String)(row.Cells["Operator"].Value);
                        String strFldValue = GetRowValueField(row);

                        // Negation is written as a NOT prefix: "!=" becomes "NOT t.f = v" and DOES
                        // NOT CONTAIN becomes "NOT t.f LIKE '%v%'", which
                        // ParseSQLString/ConvertSQLToGrid map back.
                        bool isNegativeComparer = (comparer == "!=" || comparer == "DOES NOT CONTAIN");

                        // For IN, only datetime fields have their items rebuilt; for other types
                        // strValue stays empty and the typed text is kept, only gaining missing
                        // outer parentheses, e.g. "1,2" becomes "(1,2)".
                        if (!String.IsNullOrEmpty(strFldValue) && comparer == "IN")
                        {
                            //assume multipe formatted correctly for passed in values (i.e. '...','...' or 1,2 or 3)
                            //need to format the value if it is a date or string.
                            String strValue = "";
                            // Splitting on parentheses and commas accepts both "(a, b)" and "a,
                            // b"; empty pieces are dropped.
                            String[] items = strFldValue.Split(new char[] { '(', ')', ',' }, StringSplitOptions.RemoveEmptyEntries);
                            for (int j = 0; j < items.Length; j++)
                            {
                                String val = items[j].Trim();

                                if (fld.FieldType == "datetime")
                                {
                                    try
                                    {
                                        IWorkspace workspace = Database.JTXWorkspace;
                                        DateTime dateVal;
                                        if (DateTime.TryParse(val, out dateVal))
                                        {
                                            val = JTXUtilities.GenerateDBMSDate(workspace, dateVal);
                                            if (String.IsNullOrEmpty(val))
                                                val = String.Format("'{0}'", dateVal.ToString());
                                        }
                                        else
                                        {
                                            val = JTXUtilities.GenerateDBMSDate(workspace, val);
                                        }
                                        strValue += String.Format("{0}, ", val);
                                    }
                                    catch (Exception) { strValue += String.Format("{0}, ", val); }
                                }
                            }

                            // Strips the trailing ", " left by the loop before wrapping the
                            // rebuilt list in parentheses.
                            if (strValue.Length > 2)
                                strFldValue = "(" + strValue.Remove(strValue.Length - 2) + ")";

                            // Indexing is valid here because the IN branch is entered only with a
                            // non-empty value.
                            if (strFldValue[0] != '(')
                                strFldValue = strFldValue.Insert(0, "(");
                            if (strFldValue[strFldValue.Length - 1] != ')')
                                strFldValue = strFldValue.Insert(strFldValue.Length, ")");
                        }
                        else if (fld.FieldType == "string")
                        {
                            // With auto-quote on, embedded quotes are doubled and the value
                            // wrapped, e.g. O'Neil becomes 'O''Neil', and null becomes ''; with it
                            // off the text is passed through as typed.
                            strFldValue = this.checkBox_autoQuoteStrings.Checked ? "'" + (strFldValue ?? String.Empty).Replace("'", "''") + "'" : strFldValue;
                            // CONTAINS is rewritten as LIKE with wildcards placed inside the
                            // quotes, e.g. 'abc' becomes '%abc%'; the index 1 and Length-2
                            // positions assume the value is wrapped in quotes, and existing % at
                            // those spots is not doubled.
                            if (!String.IsNullOrEmpty(strFldValue) && (comparer == "CONTAINS" || comparer == "DOES NOT CONTAIN"))
                            {
                                comparer = "LIKE";
                                if (strFldValue[1] != '%')
                                    strFldValue = strFldValue.Insert(1, "%"); //want to insert after the openning quote 
                                if (strFldValue[strFldValue.Length - 2] != '%')
                                    strFldValue = strFldValue.Insert(strFldValue.Length - 1, "%"); //want to insert before the ending quote
                            }
                        }
                        else if (fld.FieldType == "datetime")
                        {
                            // Parseable text goes to the DateTime overload of GenerateDBMSDate,
                            // with a quoted DateTime.ToString() if that returns empty; other text
                            // goes to the string overload; any exception falls back to wrapping
                            // the raw text in quotes.
                            try
                            {
                                IWorkspace workspace = Database.JTXWorkspace;
                                DateTime dateVal;
                                if (DateTime.TryParse(strFldValue, out dateVal))
                                {
                                    strFldValue = JTXUtilities.GenerateDBMSDate(workspace, dateVal);
                                    if (String.IsNullOrEmpty(strFldValue))
                                        strFldValue = String.Format("'{0}'", dateVal.ToString());
                                }
                                else
                                {
                                    strFldValue = JTXUtilities.GenerateDBMSDate(workspace, strFldValue);
                                }
                            }
                            catch (Exception) { strFldValue = "'" + strFldValue + "'"; }
                        }

                        if (!String.IsNullOrEmpty(conditional))
                            sql += " " + conditional + " ";
                        // Produces "[NOT ]Table.Field op value", e.g. a second row with AND, "=",
                        // 'x' appends " AND T.F = 'x'"; the single spaces around each token are
                        // what ParseSQLString later splits on.
                        sql += (isNegativeComparer ? "NOT " : "") + aliasFldName + " " + (isNegativeComparer && comparer == "!=" ? "=" : comparer) + " " + strFldValue;
                    }
                }
            }
            catch (Exception) { sql = ""; }
            return sql;
        }

        /// <summary>
        /// Tokenizes a condition string by splitting on spaces outside quotes and parentheses, e.g.
        /// "T.A = 'x y' AND T.B IN (1, 2)" gives T.A, =, 'x y', AND, T.B, IN, (1, 2). Consecutive
        /// spaces enqueue an empty token.
        /// </summary>
        private Queue<String> ParseSQLString(String sql)
        {
            Queue<String> queue = new Queue<String>();
            StringBuilder sb = new StringBuilder();
            bool inQuotes = false;
            int parenctCnt = 0;

            string copy = string.Copy(sql);
            try
            {
                // Removing "TO_DATE(" together with its trailing ", '<format>')" and unwrapping
                // date(...) leaves the bare date literal and keeps the parenthesis count balanced;
                // if any replacement throws, the untouched copy is used.
                sql = Regex.Replace(sql, "TO_DATE\\(", "");
                sql = Regex.Replace(sql, ", \\'" + Constants.OracleDateFormatString + "\\'\\)", "");
                sql = Regex.Replace(sql, @"date\((.*?)\)", "$1");
            }
            catch (Exception)
            {
                sql = copy;
            }

            // Parentheses are counted even inside quotes, and a quote toggles the in-quotes state
            // without regard to doubled quotes.
            foreach (char ch in sql)
            {
                if (ch == '(') parenctCnt++;
                if (ch == ')') parenctCnt--;
                if (ch == '\'') inQuotes = !inQuotes;
                if (!inQuotes && parenctCnt == 0 && ch == ' ')
                {
                    queue.Enqueue(sb.ToString());
                    sb.Remove(0, sb.Length);
                }
                else
                    sb.Append(ch);
            }

            //Check for last element
            if (sb.Length > 0)
            {
                queue.Enqueue(sb.ToString());
                sb.Remove(0, sb.Length);
            }

            return queue;
        }

        /// <summary>
        /// Rebuilds the grid by consuming tokens in the order [connector] [NOT] Table.Field
        /// operator value, with no connector for the first condition; any exception, such as
        /// running out of tokens, leaves the grid empty.
        /// </summary>
        protected void ConvertSQLToGrid(String strSQL)
        {
            try
            {
                dataSource_filters.Rows.Clear();
                if (!String.IsNullOrEmpty(strSQL))
                {
                    //Separate string and process each element
                    bool firstScan = true;
                    Queue<String> strQueue = ParseSQLString(strSQL);
                    while (strQueue.Count > 0)
                    {
                        UltraDataRow newDataSourceRow = dataSource_filters.Rows.Add();
                        String strTmpSQLEl = "";
                        bool isNegativeComparer = false;
                        bool isContainsComparer = false;

                        // A fresh GUID names this row's private value list, looked up later by
                        // GetRowValueField and BeforeCellDeactivate.
                        newDataSourceRow["ID"] = Guid.NewGuid();

                        newDataSourceRow["And/Or"] = firstScan ? "" : strQueue.Dequeue();
                        strTmpSQLEl = strQueue.Peek();
                        if (strTmpSQLEl.Equals("NOT", StringComparison.OrdinalIgnoreCase))
                        {
                            isNegativeComparer = true;
                            strQueue.Dequeue();
                        }
                        else
                            isNegativeComparer = false;
                        string[] keyword = strQueue.Dequeue().Split(new char[] { '.' });
                        // Real table and field names are translated back to display aliases so the
                        // label matches the keys of m_schemaFieldLookup and the Field drop-down.
                        newDataSourceRow["Field"] = m_schemaWalker.GetTableAlias(keyword[0]) + "." + m_schemaWalker.GetFieldAlias(keyword[0], keyword[1]);

                        strTmpSQLEl = strQueue.Dequeue();
                        // NOT LIKE maps to DOES NOT CONTAIN, and NOT with any other operator maps
                        // to "!=", matching how ConvertGridToSQL writes "!=" as NOT ... =; plain
                        // LIKE maps to CONTAINS.
                        if (isNegativeComparer)
                        {
                            if (strTmpSQLEl == "LIKE")
                            {
                                newDataSourceRow["Operator"] = "DOES NOT CONTAIN";
                                isContainsComparer = true;
                            }
                            else
                                newDataSourceRow["Operator"] = "!=";
                        }
                        else
                        {
                            if (strTmpSQLEl == "LIKE")
                            {
                                newDataSourceRow["Operator"] = "CONTAINS";
                                isContainsComparer = true;
                            }
                            else
                                newDataSourceRow["Operator"] = strTmpSQLEl;
                        }
                        

                        String fldVal = strQueue.Dequeue();

                        //Process escape character for time
                        SchemaField fld = null;
                        // A value containing a "[...]" pair is treated as already using a time
                        // function and skips date conversion.
                        int idxBr = fldVal.IndexOf('[');
                        bool timeFnApplied = (idxBr >= 0 && fldVal.IndexOf(']',idxBr + 1) > 0);

                        if (m_schemaFieldLookup.TryGetValue((string)newDataSourceRow["Field"],out fld) && fld.FieldType == "datetime" && !timeFnApplied)
                        {
                            // Single datetime values are parsed with the flag true, IN lists with
                            // false; the IN text first loses its outer parentheses via Substring,
                            // e.g. "(a, b)" becomes "a, b", and items that fail conversion are
                            // kept as they are.
                            if (strTmpSQLEl != "IN")
                            {
                                DateTime calVal = JTXUtilities.GenerateDateString(Database.JTXWorkspace, fldVal, true);
                                fldVal = calVal.ToString();
                            }
                            else
                            {
                                fldVal = fldVal.Substring(1, fldVal.Length - 2);
                                if (fldVal.IndexOf(',') > 0)
                                {//found multiple date values
                                    String strValue = "";
                                    String[] items = fldVal.Split(new char[] { '(', ')', ',' }, StringSplitOptions.RemoveEmptyEntries);
                                    for (int j = 0; j < items.Length; j++)
                                    {
                                        String val = items[j].Trim();
                                        try
                                        {
                                            val = JTXUtilities.GenerateDateString(Database.JTXWorkspace, val, false).ToString();
                                            strValue += String.Format("{0}, ", val);
                                        }
                                        catch (Exception) { strValue += String.Format("{0}, ", val); }
                                    }

                                    if (strValue.Length > 2)
                                        fldVal = strValue.Remove(strValue.Length - 2);
                                }
                                else
                                {
                                    DateTime calVal = JTXUtilities.GenerateDateString(Database.JTXWorkspace, fldVal.Trim(), false);
                                    fldVal = calVal.ToString();
                                }
                            }
                        }
                        else
                        {
                            // Non-date values lose surrounding quotes, and with auto-quote on
                            // (except for IN) doubled quotes collapse back, e.g. '%O''Neil%'
                            // becomes %O'Neil% and then, for CONTAINS, O'Neil.
                            fldVal = fldVal.TrimStart(new char[] { '\'' });
                            fldVal = fldVal.TrimEnd(new char[] { '\'' });
                            if (this.checkBox_autoQuoteStrings.Checked && strTmpSQLEl != "IN")
                                fldVal = fldVal.Replace("''", "'");
                            if (isContainsComparer)
                            {
                                fldVal = fldVal.TrimStart(new char[] { '%' });
                                fldVal = fldVal.TrimEnd(new char[] { '%' });
                            }                            
                        }
                        newDataSourceRow["Value"] = fldVal;

                        if (firstScan)
                            firstScan = false;
                    }

                    // The first row never has a connector, so its And/Or cell is hidden and
                    // blanked after rebuilding.
                    if (ultraGrid_inputFilter.Rows.Count > 0)
                    {
                        UltraGridCell cell = ultraGrid_inputFilter.Rows[0].Cells["And/Or"];
                        cell.Hidden = true;
                        cell.Value = "";
                    }
                }
            }
            catch (Exception) { dataSource_filters.Rows.Clear(); }
        }

        /// <summary>
        /// New grid rows get a GUID in the data source at the same list index, because the ID
        /// column is read-only and not nullable; a row inserted at position 0 has its connector
        /// hidden.
        /// </summary>
        private void ultraGrid_inputFilter_AfterRowInsert(object sender, RowEventArgs e)
        {
            dataSource_filters.Rows[e.Row.ListIndex]["ID"] = Guid.NewGuid();

            if (e.Row.ListIndex == 0)
            {
                UltraGridCell cell = ultraGrid_inputFilter.Rows[0].Cells["And/Or"];
                cell.Hidden = true;
                cell.Value = "";
            }
        }
        /// <summary>
        /// When the user leaves a Field cell holding a known label, the row's Value drop-down is
        /// rebuilt with the first case that applies: domain entries, then boolean True/False, then
        /// distinct records if record querying is checked; then the operator list is chosen by
        /// field type.
        /// </summary>
        private void ultraGrid_inputFilter_BeforeCellDeactivate(object sender, CancelEventArgs e)
        {
            UltraGridCell cell = this.ultraGrid_inputFilter.ActiveCell;
            if ((string)cell.Column.Key == "Field" && cell.Value != null)
            {
                SchemaField schemaField = null;
                if (cell.Value is string && m_schemaFieldLookup.TryGetValue(cell.Value as string, out schemaField))
                {

                    // MoveNext is called once to learn whether the domain has entries; the
                    // do/while then consumes that first entry before advancing, so no entry is
                    // skipped.
                    IEnumerator<KeyValuePair<string, int>> enumerator = m_schemaWalker.GetFieldDomain(schemaField).DomainEnumerator;
                    ValueList list = null;
                    if (enumerator.MoveNext())
                    {
                        String strID = ultraGrid_inputFilter.ActiveRow.Cells["ID"].Value.ToString();
                        if (this.ultraGrid_inputFilter.DisplayLayout.ValueLists.Exists(strID))
                        {
                            list = this.ultraGrid_inputFilter.DisplayLayout.ValueLists[strID];
                            list.ValueListItems.Clear();
                        }
                        else
                        {
                            list = this.ultraGrid_inputFilter.DisplayLayout.ValueLists.Add(strID);
                        }

                        do
                        {
                            KeyValuePair<string, int> kvp = enumerator.Current;
                            ValueListItem item = new ValueListItem();
                            item.DataValue = kvp.Key;
                            // The Tag holds the domain's integer code, which GetRowValueField
                            // writes into the SQL in place of the displayed name.
                            item.Tag = kvp.Value;
                            list.ValueListItems.Add(item);
                        }
                        while (enumerator.MoveNext());
                        ultraGrid_inputFilter.ActiveRow.Cells["Value"].ValueList = list;
                    }
                    //handle boolean case
                    else if (schemaField.FieldType == "boolean")
                    {
                        String strID = ultraGrid_inputFilter.ActiveRow.Cells["ID"].Value.ToString();
                        if (this.ultraGrid_inputFilter.DisplayLayout.ValueLists.Exists(strID))
                        {
                            list = this.ultraGrid_inputFilter.DisplayLayout.ValueLists[strID];
                            list.ValueListItems.Clear();
                        }
                        else
                        {
                            list = this.ultraGrid_inputFilter.DisplayLayout.ValueLists.Add(strID);
                        }

                        ValueListItem item1 = new ValueListItem();
                        ValueListItem item2 = new ValueListItem();
                        item1.DataValue = "True";
                        item2.DataValue = "False";
                        // These tags are the numbers written to SQL: True becomes -1 and False
                        // becomes 0.
                        item1.Tag = -1;
                        item2.Tag = 0;
                        list.ValueListItems.Add(item1);
                        list.ValueListItems.Add(item2);

                        ultraGrid_inputFilter.ActiveRow.Cells["Value"].ValueList = list;
                    }
                    else if (this.checkBox_queryValueRecords.Checked)
                    {
                        String strID = ultraGrid_inputFilter.ActiveRow.Cells["ID"].Value.ToString();
                        if (this.ultraGrid_inputFilter.DisplayLayout.ValueLists.Exists(strID))
                        {
                            list = this.ultraGrid_inputFilter.DisplayLayout.ValueLists[strID];
                            list.ValueListItems.Clear();
                        }
                        else
                        {
                            list = this.ultraGrid_inputFilter.DisplayLayout.ValueLists.Add(strID);
                        }

                        try
                        {
                            // Each record's first column becomes a drop-down entry with a null
                            // Tag, so the displayed value itself goes into the SQL; a failing row
                            // is skipped and a failing query leaves the list as built so far.
                            ICursor cursor = m_schemaWalker.QueryFieldRecords(schemaField, Database);

                            IRow row = null;
                            while ((row = cursor.NextRow()) != null)
                            {
                                try
                                {
                                    ValueListItem item1 = new ValueListItem();

                                    item1.DataValue = row.get_Value(0);
                                    item1.Tag = null;
                                    list.ValueListItems.Add(item1);

                                    ultraGrid_inputFilter.ActiveRow.Cells["Value"].ValueList = list;
                                }
                                catch (Exception) { }
                            }

                            // The cursor is a COM object, so it is released explicitly rather than
                            // left to garbage collection.
                            Marshal.FinalReleaseComObject(cursor);
                            cursor = null;
                        }
                        catch (Exception) { }
                    }
                    

                    list = null;
                    // String fields get the operator list that includes CONTAINS / DOES NOT
                    // CONTAIN; all others get the plain list.
                    if (schemaField.FieldType == "string" && this.ultraGrid_inputFilter.DisplayLayout.ValueLists.Exists("GlobalOperatorListContains"))
                        list = this.ultraGrid_inputFilter.DisplayLayout.ValueLists["GlobalOperatorListContains"];
                    else if (this.ultraGrid_inputFilter.DisplayLayout.ValueLists.Exists("GlobalOperatorList"))
                        list = this.ultraGrid_inputFilter.DisplayLayout.ValueLists["GlobalOperatorList"];

                    if (list != null)
                        ultraGrid_inputFilter.ActiveRow.Cells["Operator"].ValueList = list;
                }
            }

            // Re-applied on every cell leave so edits cannot give the first row a visible
            // connector.
            if (ultraGrid_inputFilter.Rows.Count > 0)
            {
                UltraGridCell cell2 = ultraGrid_inputFilter.Rows[0].Cells["And/Or"];
                cell2.Hidden = true;
                cell2.Value = "";
            }
        }
        /// <summary>
        /// Deleting rows can make a different row first, so its connector is hidden and blanked
        /// before listeners are notified.
        /// </summary>
        private void ultraGrid_inputFilter_AfterRowsDeleted(object sender, EventArgs e)
        {
            if (ultraGrid_inputFilter.Rows.Count > 0)
            {
                UltraGridCell cell = ultraGrid_inputFilter.Rows[0].Cells["And/Or"];
                cell.Hidden = true;
                cell.Value = "";
            }

            if (this.OnGridChanged != null)
                this.OnGridChanged();
        }

        /// <summary>
        /// Fires after each committed row edit so owners can re-read SQL or Tables.
        /// </summary>
        private void ultraGrid_inputFilter_AfterRowUpdate(object sender, RowEventArgs e)
        {
            if (this.OnGridChanged != null)
                this.OnGridChanged();
        }

        /// <summary>
        /// Disposes the designer container, which owns the data source, before base disposal.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the five-column data source (ID is a non-null, read-only Guid) and the grid bound
        /// to it. The grid has a fixed add-row at the bottom, AND as the default connector, and a
        /// free-text Value drop-down while the other columns validate against their lists. It also
        /// sets both check boxes checked by default and wires the grid and Load events.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn1 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("And/Or");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn2 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Field");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn3 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Operator");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn4 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("Value");
            Infragistics.Win.UltraWinDataSource.UltraDataColumn ultraDataColumn5 = new Infragistics.Win.UltraWinDataSource.UltraDataColumn("ID");
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.UltraWinGrid.UltraGridBand ultraGridBand1 = new Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1);
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn1 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("And/Or");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn2 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Field");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn3 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Operator");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn4 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("Value");
            Infragistics.Win.UltraWinGrid.UltraGridColumn ultraGridColumn5 = new Infragistics.Win.UltraWinGrid.UltraGridColumn("ID");
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(QueryFilterControl));
            this.dataSource_filters = new Infragistics.Win.UltraWinDataSource.UltraDataSource(this.components);
            this.ultraGrid_inputFilter = new Infragistics.Win.UltraWinGrid.UltraGrid();
            this.checkBox_queryValueRecords = new System.Windows.Forms.CheckBox();
            this.checkBox_autoQuoteStrings = new System.Windows.Forms.CheckBox();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            ((System.ComponentModel.ISupportInitialize)(this.dataSource_filters)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid_inputFilter)).BeginInit();
            this.tableLayoutPanel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // dataSource_filters
            // 
            ultraDataColumn1.AllowDBNull = Infragistics.Win.DefaultableBoolean.False;
            ultraDataColumn1.ReadOnly = Infragistics.Win.DefaultableBoolean.False;
            ultraDataColumn2.ReadOnly = Infragistics.Win.DefaultableBoolean.False;
            ultraDataColumn3.ReadOnly = Infragistics.Win.DefaultableBoolean.False;
            ultraDataColumn4.ReadOnly = Infragistics.Win.DefaultableBoolean.False;
            ultraDataColumn5.AllowDBNull = Infragistics.Win.DefaultableBoolean.False;
            ultraDataColumn5.DataType = typeof(System.Guid);
            ultraDataColumn5.ReadOnly = Infragistics.Win.DefaultableBoolean.True;
            this.dataSource_filters.Band.Columns.AddRange(new object[] {
            ultraDataColumn1,
            ultraDataColumn2,
            ultraDataColumn3,
            ultraDataColumn4,
            ultraDataColumn5});
            // 
            // ultraGrid_inputFilter
            // 
            this.tableLayoutPanel1.SetColumnSpan(this.ultraGrid_inputFilter, 2);
            this.ultraGrid_inputFilter.DataSource = this.dataSource_filters;
            this.ultraGrid_inputFilter.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.SystemColors.ButtonHighlight;
            this.ultraGrid_inputFilter.DisplayLayout.AddNewBox.Prompt = resources.GetString("ultraGrid_inputFilter.DisplayLayout.AddNewBox.Prompt");
            appearance1.BackColor = System.Drawing.SystemColors.Window;
            appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption;
            this.ultraGrid_inputFilter.DisplayLayout.Appearance = appearance1;
            this.ultraGrid_inputFilter.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn;
            ultraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            ultraGridColumn1.DefaultCellValue = "AND";
            ultraGridColumn1.Header.VisiblePosition = 0;
            ultraGridColumn1.Nullable = Infragistics.Win.UltraWinGrid.Nullable.EmptyString;
            ultraGridColumn1.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
            ultraGridColumn1.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownValidate;
            ultraGridColumn1.Width = 43;
            ultraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            ultraGridColumn2.Header.VisiblePosition = 1;
            ultraGridColumn2.Nullable = Infragistics.Win.UltraWinGrid.Nullable.Disallow;
            ultraGridColumn2.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
            ultraGridColumn2.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownValidate;
            ultraGridColumn2.Width = 185;
            ultraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            ultraGridColumn3.Header.VisiblePosition = 2;
            ultraGridColumn3.Nullable = Infragistics.Win.UltraWinGrid.Nullable.Disallow;
            ultraGridColumn3.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
            ultraGridColumn3.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownValidate;
            ultraGridColumn3.Width = 55;
            ultraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            ultraGridColumn4.Header.VisiblePosition = 3;
            ultraGridColumn4.Nullable = Infragistics.Win.UltraWinGrid.Nullable.Disallow;
            ultraGridColumn4.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled;
            ultraGridColumn4.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDown;
            ultraGridColumn4.Width = 130;
            ultraGridColumn5.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False;
            ultraGridColumn5.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False;
            ultraGridColumn5.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None;
            ultraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit;
            ultraGridColumn5.Header.VisiblePosition = 4;
            ultraGridColumn5.Hidden = true;
            ultraGridColumn5.HiddenWhenGroupBy = Infragistics.Win.DefaultableBoolean.True;
            ultraGridColumn5.Nullable = Infragistics.Win.UltraWinGrid.Nullable.Disallow;
            ultraGridColumn5.Width = 14;
            ultraGridBand1.Columns.AddRange(new object[] {
            ultraGridColumn1,
            ultraGridColumn2,
            ultraGridColumn3,
            ultraGridColumn4,
            ultraGridColumn5});
            this.ultraGrid_inputFilter.DisplayLayout.BandsSerializer.Add(ultraGridBand1);
            this.ultraGrid_inputFilter.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ultraGrid_inputFilter.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False;
            appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder;
            appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal;
            appearance2.BorderColor = System.Drawing.SystemColors.Window;
            this.ultraGrid_inputFilter.DisplayLayout.GroupByBox.Appearance = appearance2;
            appearance3.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ultraGrid_inputFilter.DisplayLayout.GroupByBox.BandLabelAppearance = appearance3;
            this.ultraGrid_inputFilter.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid;
            this.ultraGrid_inputFilter.DisplayLayout.GroupByBox.Hidden = true;
            appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight;
            appearance4.BackColor2 = System.Drawing.SystemColors.Control;
            appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical;
            appearance4.ForeColor = System.Drawing.SystemColors.GrayText;
            this.ultraGrid_inputFilter.DisplayLayout.GroupByBox.PromptAppearance = appearance4;
            this.ultraGrid_inputFilter.DisplayLayout.MaxColScrollRegions = 1;
            this.ultraGrid_inputFilter.DisplayLayout.MaxRowScrollRegions = 1;
            appearance5.BackColor = System.Drawing.SystemColors.Window;
            appearance5.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ultraGrid_inputFilter.DisplayLayout.Override.ActiveCellAppearance = appearance5;
            appearance6.ForeColor = System.Drawing.SystemColors.ControlText;
            this.ultraGrid_inputFilter.DisplayLayout.Override.ActiveRowAppearance = appearance6;
            this.ultraGrid_inputFilter.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnBottom;
            this.ultraGrid_inputFilter.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed;
            this.ultraGrid_inputFilter.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed;
            this.ultraGrid_inputFilter.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True;
            this.ultraGrid_inputFilter.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False;
            this.ultraGrid_inputFilter.DisplayLayout.Override.AllowGroupMoving = Infragistics.Win.UltraWinGrid.AllowGroupMoving.NotAllowed;
            this.ultraGrid_inputFilter.DisplayLayout.Override.AllowGroupSwapping = Infragistics.Win.UltraWinGrid.AllowGroupSwapping.NotAllowed;
            this.ultraGrid_inputFilter.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True;
            this.ultraGrid_inputFilter.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted;
            this.ultraGrid_inputFilter.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted;
            appearance7.BackColor = System.Drawing.SystemColors.Window;
            this.ultraGrid_inputFilter.DisplayLayout.Override.CardAreaAppearance = appearance7;
            appearance8.BorderColor = System.Drawing.Color.Silver;
            appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter;
            this.ultraGrid_inputFilter.DisplayLayout.Override.CellAppearance = appearance8;
            this.ultraGrid_inputFilter.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText;
            this.ultraGrid_inputFilter.DisplayLayout.Override.CellPadding = 0;
            appearance9.BackColor = System.Drawing.SystemColors.Control;
            appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark;
            appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element;
            appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical;
            appearance9.BorderColor = System.Drawing.SystemColors.Window;
            this.ultraGrid_inputFilter.DisplayLayout.Override.GroupByRowAppearance = appearance9;
            resources.ApplyResources(appearance10, "appearance10");
            appearance10.ForceApplyResources = "";
            this.ultraGrid_inputFilter.DisplayLayout.Override.HeaderAppearance = appearance10;
            this.ultraGrid_inputFilter.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.Select;
            this.ultraGrid_inputFilter.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand;
            appearance11.BackColor = System.Drawing.SystemColors.Window;
            appearance11.BorderColor = System.Drawing.Color.Silver;
            this.ultraGrid_inputFilter.DisplayLayout.Override.RowAppearance = appearance11;
            this.ultraGrid_inputFilter.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.True;
            this.ultraGrid_inputFilter.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.Single;
            this.ultraGrid_inputFilter.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None;
            this.ultraGrid_inputFilter.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single;
            appearance12.BackColor = System.Drawing.SystemColors.ControlLight;
            this.ultraGrid_inputFilter.DisplayLayout.Override.TemplateAddRowAppearance = appearance12;
            this.ultraGrid_inputFilter.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem;
            this.ultraGrid_inputFilter.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate;
            this.ultraGrid_inputFilter.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand;
            this.ultraGrid_inputFilter.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy;
            resources.ApplyResources(this.ultraGrid_inputFilter, "ultraGrid_inputFilter");
            this.ultraGrid_inputFilter.Name = "ultraGrid_inputFilter";
            this.ultraGrid_inputFilter.AfterRowsDeleted += new System.EventHandler(this.ultraGrid_inputFilter_AfterRowsDeleted);
            this.ultraGrid_inputFilter.AfterRowInsert += new Infragistics.Win.UltraWinGrid.RowEventHandler(this.ultraGrid_inputFilter_AfterRowInsert);
            this.ultraGrid_inputFilter.AfterRowUpdate += new Infragistics.Win.UltraWinGrid.RowEventHandler(this.ultraGrid_inputFilter_AfterRowUpdate);
            this.ultraGrid_inputFilter.BeforeCellDeactivate += new System.ComponentModel.CancelEventHandler(this.ultraGrid_inputFilter_BeforeCellDeactivate);
            // 
            // checkBox_queryValueRecords
            // 
            resources.ApplyResources(this.checkBox_queryValueRecords, "checkBox_queryValueRecords");
            this.checkBox_queryValueRecords.Checked = true;
            this.checkBox_queryValueRecords.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBox_queryValueRecords.Name = "checkBox_queryValueRecords";
            this.checkBox_queryValueRecords.UseVisualStyleBackColor = true;
            // 
            // checkBox_autoQuoteStrings
            // 
            resources.ApplyResources(this.checkBox_autoQuoteStrings, "checkBox_autoQuoteStrings");
            this.checkBox_autoQuoteStrings.Checked = true;
            this.checkBox_autoQuoteStrings.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBox_autoQuoteStrings.Name = "checkBox_autoQuoteStrings";
            this.checkBox_autoQuoteStrings.UseVisualStyleBackColor = true;
            // 
            // tableLayoutPanel1
            // 
            resources.ApplyResources(this.tableLayoutPanel1, "tableLayoutPanel1");
            this.tableLayoutPanel1.Controls.Add(this.ultraGrid_inputFilter, 0, 1);
            this.tableLayoutPanel1.Controls.Add(this.checkBox_queryValueRecords, 1, 0);
            this.tableLayoutPanel1.Controls.Add(this.checkBox_autoQuoteStrings, 0, 0);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            // 
            // QueryFilterControl
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.tableLayoutPanel1);
            this.Name = "QueryFilterControl";
            this.Load += new System.EventHandler(this.QueryFilterControl_Load);
            ((System.ComponentModel.ISupportInitialize)(this.dataSource_filters)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ultraGrid_inputFilter)).EndInit();
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel1.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}
