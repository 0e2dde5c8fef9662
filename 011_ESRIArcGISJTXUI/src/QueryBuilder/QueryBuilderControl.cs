/*
 * Builds a job query from five text boxes (select fields, field descriptions, from tables, where
 * clause, order by) and checks it against a JTX database. InitializeQueryBuilder must run first:
 * it reads every table and feature class in the database's workspace into m_pTableList and the
 * tables list. Choosing a table fills the fields list, and choosing a field fills the
 * unique-values list. Double-clicks and the operator buttons route text through PutText into the
 * box held in m_pCurTextBox, which the Enter handlers keep current. Verify, the Ctrl+Space handler
 * and the token picture all use m_database, while ExportQuery and ImportQuery move the five boxes
 * to and from a file in one fixed line order.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using System.IO;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.QueryBuilder
{
    public class QueryBuilderControl : UserControl
    {
        /// <summary>
        /// Workspace taken from the JTX database; GetDatasets enumerates its tables and feature
        /// classes.
        /// </summary>
        private IFeatureWorkspace m_pFeatWorkspace;
        private IJTXJobQueryContainer m_ipContainer;
        private IJTXJobQuery m_pJobQuery;
        private Label label1;
        private Label label2;
        private Label label3;
        private Label label4;
        private Label label5;
        private Label label6;
        private ListBox ltbFields;
        private ListBox ltbTables;
        private ListBox ltbUniqueValues;
        private TextBox txtSelect;
        private TextBox txtFrom;
        private TextBox txtWhere;

        /// <summary>
        /// Table for the current selection in ltbTables; the fields list and the unique values are
        /// read from it.
        /// </summary>
        private ITable m_pTable;
        private Button cmdEqual;
        private Button cmdNotEqual;
        private Button cmdBigger;
        private Button cmdBiggerEqual;
        private Button cmdLess;
        private Button cmdLessEqual;
        private Button cmdVerify;
        private GroupBox groupBox1;
        private Button cmdLike;
        private Button cmdAnd;
        private Button cmdOr;
        private Button cmdNot;
        private Button cmdParathesis;
        private GroupBox groupBox2;
        private Label label7;
        private Button cmdUnder;
        private Button cmdWild;
        private Button CmdIs;
        /// <summary>
        /// Box that receives field names on a field double-click. It is set by the Enter handlers,
        /// by ShowPicBeside and by the table and field double-click handlers.
        /// </summary>
        private TextBox m_pCurTextBox;
        private ToolTip m_pToolTip;
        private TextBox txtNameAs;
        private Label label8;
        private Button cmdClear;
        /// <summary>
        /// Index of the field whose unique values were last loaded; -1 means none. It is reset on
        /// every table change, so the same index in a new table still reloads.
        /// </summary>
        private int m_lSelFieldIndex = -1;
        /// <summary>
        /// Total distinct count from the last GetUniqueValues call. It decides whether a "More"
        /// entry is shown and sets the limit when all values are fetched.
        /// </summary>
        private int m_lUniqueValues;
        /// <summary>
        /// Datasets keyed by short table name, or by full name when the short name occurs more than
        /// once; the keys are what ltbTables shows.
        /// </summary>
        private IDictionary<string, IDataset> m_pTableList;
        private IJTXDatabase m_database;
        /// <summary>
        /// Set only after a successful load. It stops a second InitializeQueryBuilder call from
        /// adding every table to the list again, and a failed load can be retried.
        /// </summary>
        private bool m_bInitialized;
        private PictureBox picTokens;
        private ToolTip toolTip1;
        /// <summary>
        /// Backs RequireJobTable; when true, Verify refuses a FROM text that lacks the jobs table.
        /// </summary>
        private bool requireJobTable = true;
        private TextBox txtOrderBy;
        private System.ComponentModel.IContainer components;

        public QueryBuilderControl()
        {
            InitializeComponent();

            // Separate tooltip created in code for the select box, next to the designer-created
            // toolTip1 that serves picTokens.
            m_pToolTip = new ToolTip();
            m_pToolTip.ShowAlways = true;
            m_pToolTip.SetToolTip(txtSelect, "select");
            m_bInitialized = false;
        }

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(QueryBuilderControl));
            this.ltbFields = new System.Windows.Forms.ListBox();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.ltbTables = new System.Windows.Forms.ListBox();
            this.ltbUniqueValues = new System.Windows.Forms.ListBox();
            this.label3 = new System.Windows.Forms.Label();
            this.cmdEqual = new System.Windows.Forms.Button();
            this.label4 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.txtSelect = new System.Windows.Forms.TextBox();
            this.txtFrom = new System.Windows.Forms.TextBox();
            this.txtWhere = new System.Windows.Forms.TextBox();
            this.cmdNotEqual = new System.Windows.Forms.Button();
            this.cmdBigger = new System.Windows.Forms.Button();
            this.cmdBiggerEqual = new System.Windows.Forms.Button();
            this.cmdLess = new System.Windows.Forms.Button();
            this.cmdLessEqual = new System.Windows.Forms.Button();
            this.cmdVerify = new System.Windows.Forms.Button();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.txtOrderBy = new System.Windows.Forms.TextBox();
            this.picTokens = new System.Windows.Forms.PictureBox();
            this.label8 = new System.Windows.Forms.Label();
            this.txtNameAs = new System.Windows.Forms.TextBox();
            this.label7 = new System.Windows.Forms.Label();
            this.cmdLike = new System.Windows.Forms.Button();
            this.cmdAnd = new System.Windows.Forms.Button();
            this.cmdOr = new System.Windows.Forms.Button();
            this.cmdNot = new System.Windows.Forms.Button();
            this.cmdParathesis = new System.Windows.Forms.Button();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.cmdUnder = new System.Windows.Forms.Button();
            this.cmdWild = new System.Windows.Forms.Button();
            this.CmdIs = new System.Windows.Forms.Button();
            this.cmdClear = new System.Windows.Forms.Button();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picTokens)).BeginInit();
            this.groupBox2.SuspendLayout();
            this.SuspendLayout();
            // 
            // ltbFields
            // 
            resources.ApplyResources(this.ltbFields, "ltbFields");
            this.ltbFields.Name = "ltbFields";
            this.ltbFields.SelectedIndexChanged += new System.EventHandler(this.ltbFields_SelectedIndexChanged);
            this.ltbFields.DoubleClick += new System.EventHandler(this.ltbFields_DoubleClick);
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label1.Name = "label1";
            // 
            // label2
            // 
            resources.ApplyResources(this.label2, "label2");
            this.label2.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label2.Name = "label2";
            // 
            // ltbTables
            // 
            resources.ApplyResources(this.ltbTables, "ltbTables");
            this.ltbTables.Name = "ltbTables";
            this.ltbTables.Sorted = true;
            this.ltbTables.SelectedIndexChanged += new System.EventHandler(this.ltbTables_SelectedIndexChanged);
            this.ltbTables.DoubleClick += new System.EventHandler(this.ltbTables_DoubleClick);
            // 
            // ltbUniqueValues
            // 
            resources.ApplyResources(this.ltbUniqueValues, "ltbUniqueValues");
            this.ltbUniqueValues.Name = "ltbUniqueValues";
            this.ltbUniqueValues.DoubleClick += new System.EventHandler(this.ltbUniqueValues_DoubleClick);
            // 
            // label3
            // 
            resources.ApplyResources(this.label3, "label3");
            this.label3.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label3.Name = "label3";
            // 
            // cmdEqual
            // 
            resources.ApplyResources(this.cmdEqual, "cmdEqual");
            this.cmdEqual.Name = "cmdEqual";
            this.cmdEqual.Click += new System.EventHandler(this.cmdEqual_Click);
            // 
            // label4
            // 
            resources.ApplyResources(this.label4, "label4");
            this.label4.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label4.Name = "label4";
            // 
            // label5
            // 
            resources.ApplyResources(this.label5, "label5");
            this.label5.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label5.Name = "label5";
            // 
            // label6
            // 
            resources.ApplyResources(this.label6, "label6");
            this.label6.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label6.Name = "label6";
            // 
            // txtSelect
            // 
            resources.ApplyResources(this.txtSelect, "txtSelect");
            this.txtSelect.Name = "txtSelect";
            this.txtSelect.Enter += new System.EventHandler(this.txtSelect_Enter);
            // 
            // txtFrom
            // 
            resources.ApplyResources(this.txtFrom, "txtFrom");
            this.txtFrom.Name = "txtFrom";
            this.txtFrom.Enter += new System.EventHandler(this.txtFrom_Enter);
            // 
            // txtWhere
            // 
            resources.ApplyResources(this.txtWhere, "txtWhere");
            this.txtWhere.HideSelection = false;
            this.txtWhere.Name = "txtWhere";
            this.txtWhere.KeyDown += new System.Windows.Forms.KeyEventHandler(this.OnKeyDown);
            this.txtWhere.Leave += new System.EventHandler(this.HidePic);
            this.txtWhere.Enter += new System.EventHandler(this.ShowPicBeside);
            // 
            // cmdNotEqual
            // 
            resources.ApplyResources(this.cmdNotEqual, "cmdNotEqual");
            this.cmdNotEqual.Name = "cmdNotEqual";
            this.cmdNotEqual.Click += new System.EventHandler(this.cmdNotEqual_Click);
            // 
            // cmdBigger
            // 
            resources.ApplyResources(this.cmdBigger, "cmdBigger");
            this.cmdBigger.Name = "cmdBigger";
            this.cmdBigger.Click += new System.EventHandler(this.cmdBigger_Click);
            // 
            // cmdBiggerEqual
            // 
            resources.ApplyResources(this.cmdBiggerEqual, "cmdBiggerEqual");
            this.cmdBiggerEqual.Name = "cmdBiggerEqual";
            this.cmdBiggerEqual.Click += new System.EventHandler(this.cmdBiggerEqual_Click);
            // 
            // cmdLess
            // 
            resources.ApplyResources(this.cmdLess, "cmdLess");
            this.cmdLess.Name = "cmdLess";
            this.cmdLess.Click += new System.EventHandler(this.cmdLess_Click);
            // 
            // cmdLessEqual
            // 
            resources.ApplyResources(this.cmdLessEqual, "cmdLessEqual");
            this.cmdLessEqual.Name = "cmdLessEqual";
            this.cmdLessEqual.Click += new System.EventHandler(this.cmdLessEqual_Click);
            // 
            // cmdVerify
            // 
            resources.ApplyResources(this.cmdVerify, "cmdVerify");
            this.cmdVerify.Name = "cmdVerify";
            this.cmdVerify.Click += new System.EventHandler(this.cmdVerify_Click);
            // 
            // groupBox1
            // 
            resources.ApplyResources(this.groupBox1, "groupBox1");
            this.groupBox1.Controls.Add(this.txtOrderBy);
            this.groupBox1.Controls.Add(this.picTokens);
            this.groupBox1.Controls.Add(this.label8);
            this.groupBox1.Controls.Add(this.txtNameAs);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.txtFrom);
            this.groupBox1.Controls.Add(this.txtSelect);
            this.groupBox1.Controls.Add(this.txtWhere);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.label5);
            this.groupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.TabStop = false;
            // 
            // txtOrderBy
            // 
            resources.ApplyResources(this.txtOrderBy, "txtOrderBy");
            this.txtOrderBy.Name = "txtOrderBy";
            this.txtOrderBy.Enter += new System.EventHandler(this.txtOrderBy_Enter);
            // 
            // picTokens
            // 
            this.picTokens.Image = global::ESRI.ArcGIS.JTXUI.Properties.Resources.TokenBuilder;
            resources.ApplyResources(this.picTokens, "picTokens");
            this.picTokens.Name = "picTokens";
            this.picTokens.TabStop = false;
            this.toolTip1.SetToolTip(this.picTokens, resources.GetString("picTokens.ToolTip"));
            this.picTokens.Click += new System.EventHandler(this.picTokens_Click);
            // 
            // label8
            // 
            resources.ApplyResources(this.label8, "label8");
            this.label8.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label8.Name = "label8";
            // 
            // txtNameAs
            // 
            resources.ApplyResources(this.txtNameAs, "txtNameAs");
            this.txtNameAs.Name = "txtNameAs";
            this.txtNameAs.Enter += new System.EventHandler(this.txtNameAs_Enter);
            // 
            // label7
            // 
            resources.ApplyResources(this.label7, "label7");
            this.label7.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label7.Name = "label7";
            // 
            // cmdLike
            // 
            resources.ApplyResources(this.cmdLike, "cmdLike");
            this.cmdLike.Name = "cmdLike";
            this.cmdLike.Click += new System.EventHandler(this.cmdLike_Click);
            // 
            // cmdAnd
            // 
            resources.ApplyResources(this.cmdAnd, "cmdAnd");
            this.cmdAnd.Name = "cmdAnd";
            this.cmdAnd.Click += new System.EventHandler(this.cmdAnd_Click);
            // 
            // cmdOr
            // 
            resources.ApplyResources(this.cmdOr, "cmdOr");
            this.cmdOr.Name = "cmdOr";
            this.cmdOr.Click += new System.EventHandler(this.cmdOr_Click);
            // 
            // cmdNot
            // 
            resources.ApplyResources(this.cmdNot, "cmdNot");
            this.cmdNot.Name = "cmdNot";
            this.cmdNot.Click += new System.EventHandler(this.cmdNot_Click);
            // 
            // cmdParathesis
            // 
            resources.ApplyResources(this.cmdParathesis, "cmdParathesis");
            this.cmdParathesis.Name = "cmdParathesis";
            this.cmdParathesis.Click += new System.EventHandler(this.cmdParathesis_Click);
            // 
            // groupBox2
            // 
            resources.ApplyResources(this.groupBox2, "groupBox2");
            this.groupBox2.Controls.Add(this.label1);
            this.groupBox2.Controls.Add(this.label2);
            this.groupBox2.Controls.Add(this.ltbTables);
            this.groupBox2.Controls.Add(this.ltbUniqueValues);
            this.groupBox2.Controls.Add(this.label3);
            this.groupBox2.Controls.Add(this.ltbFields);
            this.groupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.TabStop = false;
            // 
            // cmdUnder
            // 
            resources.ApplyResources(this.cmdUnder, "cmdUnder");
            this.cmdUnder.Name = "cmdUnder";
            this.cmdUnder.Click += new System.EventHandler(this.cmdUnder_Click);
            // 
            // cmdWild
            // 
            resources.ApplyResources(this.cmdWild, "cmdWild");
            this.cmdWild.Name = "cmdWild";
            this.cmdWild.Click += new System.EventHandler(this.cmdWild_Click);
            // 
            // CmdIs
            // 
            resources.ApplyResources(this.CmdIs, "CmdIs");
            this.CmdIs.Name = "CmdIs";
            this.CmdIs.Click += new System.EventHandler(this.CmdIs_Click);
            // 
            // cmdClear
            // 
            resources.ApplyResources(this.cmdClear, "cmdClear");
            this.cmdClear.Name = "cmdClear";
            this.cmdClear.Click += new System.EventHandler(this.cmdClear_Click);
            // 
            // QueryBuilderControl
            // 
            this.Controls.Add(this.cmdClear);
            this.Controls.Add(this.CmdIs);
            this.Controls.Add(this.cmdWild);
            this.Controls.Add(this.cmdUnder);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.cmdParathesis);
            this.Controls.Add(this.cmdNot);
            this.Controls.Add(this.cmdOr);
            this.Controls.Add(this.cmdAnd);
            this.Controls.Add(this.cmdLike);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.cmdVerify);
            this.Controls.Add(this.cmdLessEqual);
            this.Controls.Add(this.cmdLess);
            this.Controls.Add(this.cmdBiggerEqual);
            this.Controls.Add(this.cmdBigger);
            this.Controls.Add(this.cmdNotEqual);
            this.Controls.Add(this.cmdEqual);
            this.Name = "QueryBuilderControl";
            resources.ApplyResources(this, "$this");
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picTokens)).EndInit();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.ResumeLayout(false);

		}
		#endregion

		#region event Handler for Tables and Unique Values
		/// <summary>
		/// Loads the dataset list once per control. Later calls return at once, even with another
		/// database.
		/// </summary>
		public void InitializeQueryBuilder(IJTXDatabase database)
        {
            if (m_bInitialized)
            {
                return;
            }
            try
            {
                m_database = database;
                // If the workspace is not an IFeatureWorkspace this gives null, GetDatasets then
                // throws, and the catch below reports it.
                m_pFeatWorkspace = m_database.JTXWorkspace as IFeatureWorkspace;
                m_pTableList = GetDatasets(m_pFeatWorkspace);

                foreach (var ipDataset in m_pTableList)
                {
                    // ltbTables is sorted, so the keys show alphabetically and not in dictionary
                    // order.
                    ltbTables.Items.Add(ipDataset.Key);
                }

                m_bInitialized = true;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Write-only switch. List boxes are disabled and text boxes made read-only, except the
        /// order-by box, which is disabled and so also cannot take focus.
        /// </summary>
        public bool Editable
        {
            set
            {
                bool enabled = value;
                this.ltbTables.Enabled = enabled;
                this.ltbFields.Enabled = enabled;
                this.ltbUniqueValues.Enabled = enabled;
                this.txtFrom.ReadOnly = !enabled;
                this.txtNameAs.ReadOnly = !enabled;
                this.txtSelect.ReadOnly = !enabled;
                this.txtWhere.ReadOnly = !enabled;
                this.txtOrderBy.Enabled = enabled;

            }
        }


        /// <summary>
        /// Swaps the current table, clears the unique values and rebuilds the fields list from the
        /// newly selected dataset.
        /// </summary>
        private void ltbTables_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (ltbTables.SelectedItem == null) return;

            try
            {
                ltbUniqueValues.Items.Clear();

                IDataset pTable =  m_pTableList[ltbTables.SelectedItem.ToString()];
                // The cast throws if the dataset is not a table; the catch below shows the
                // message.
                m_pTable = (ITable)pTable;

                if (m_pTable != null)
                {
                    //Clear current fields in the fields lsit
                    ltbFields.Items.Clear();
                    // Without this reset, picking the field at the same position in the new table
                    // would be skipped by ltbFields_SelectedIndexChanged.
                    m_lSelFieldIndex = -1;

                    //Get fields from FeatureClass
                    IFields fields = m_pTable.Fields;
                    // Null for plain tables; for those, only the type filter below applies.
                    IFeatureClass fClass = m_pTable as IFeatureClass;
                    for (int i = 0; i < fields.FieldCount; i++)
                    {
                        IField field = fields.get_Field(i);
                        //Filter out Geometry, LOB, and Raster field
                        if (field.Type != esriFieldType.esriFieldTypeGeometry
                            && field.Type != esriFieldType.esriFieldTypeBlob
                            && field.Type != esriFieldType.esriFieldTypeRaster)
                        {
                            // For feature classes, also leaves out the shape field by name and the
                            // area and length fields.
                            if (fClass == null || (field.Name != fClass.ShapeFieldName
                                && field != fClass.AreaField
                                && field != fClass.LengthField))
                            {
                                ltbFields.Items.Add(fields.get_Field(i).Name);
                            }
                        }
                    }
                }
            }

            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }  
        #endregion

        #region event Handler for Fields

        /// <summary>
        /// Ignores a repeat of the same index and the -1 that clearing the list causes, so unique
        /// values load only on a real field change.
        /// </summary>
        private void ltbFields_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (ltbFields.SelectedIndex == m_lSelFieldIndex || ltbFields.SelectedIndex < 0) return;
            m_lSelFieldIndex = ltbFields.SelectedIndex;
            // First load shows at most 50 values; the "More" entry offers the rest.
            GetUniqueValues(m_pTable, ltbFields.SelectedItem.ToString(), 50);
        }

        /// <summary>
        /// Adds the dataset's full name to the FROM box, with a comma separator from PutText.
        /// </summary>
        private void ltbTables_DoubleClick(object sender, System.EventArgs e)
        {
            if (ltbTables.SelectedItem == null) return;

            m_pCurTextBox = txtFrom;
            string strTable = m_pTableList[ltbTables.SelectedItem.ToString()].Name;
            int lRightDotPos = strTable.LastIndexOf('.');

            // Skips the add when either the full name or the part after its last dot is already in
            // the text. For example, with "owner.JOBS" and FROM text "JOBS", nothing is added.
            if (txtFrom.Text.IndexOf(strTable) < 0 && lRightDotPos > 0 && txtFrom.Text.IndexOf(strTable.Substring(lRightDotPos + 1)) < 0)
            {
                PutText(txtFrom, strTable);
            }
        }

        /// <summary>
        /// Inserts table.field into the current box if that is the where, description or order-by
        /// box; otherwise it goes to the select box.
        /// </summary>
        private void ltbFields_DoubleClick(object sender, System.EventArgs e)
        {
            if (ltbTables.SelectedItem == null || ltbFields.SelectedItem == null) return;

            if (!ReferenceEquals(m_pCurTextBox, txtWhere) && !ReferenceEquals(m_pCurTextBox, txtNameAs) && !ReferenceEquals(m_pCurTextBox, txtOrderBy))
            {
                m_pCurTextBox = txtSelect;
            }
            string strTable = m_pTableList[ltbTables.SelectedItem.ToString()].Name;
            // Uses the dataset's full name, not the list key, so the reference matches what the
            // FROM box receives.
            string strTableField = m_pTableList[ltbTables.SelectedItem.ToString()].Name + "." + ltbFields.SelectedItem.ToString();


            // For the select box, also puts the table into FROM under the same rule as
            // ltbTables_DoubleClick, so the selected field has its table listed.
            if (ReferenceEquals(m_pCurTextBox, txtSelect))
            {
                int lRightDotPos = strTable.LastIndexOf('.');
                if (txtFrom.Text.IndexOf(strTable) < 0 && lRightDotPos > 0 && txtFrom.Text.IndexOf(strTable.Substring(lRightDotPos + 1)) < 0)
                {
                    PutText(txtFrom, strTable);
                }
                PutText(txtSelect, strTableField);
            }
            else
            {
                PutText(m_pCurTextBox, strTableField);
            }
        }

        private void ltbUniqueValues_DoubleClick(object sender, System.EventArgs e)
        {
            if (ltbUniqueValues.SelectedItem == null) return;

            string strValue = ltbUniqueValues.SelectedItem.ToString();
            // The "More" entry fetches the remaining values instead of being pasted as text.
            if (strValue != Resources.More)
            {
                PutText(txtWhere, strValue);
            }
            else
            {
                GetAllValues();
            }
        }

        #endregion

        #region event Handler for Operator

        /// <summary>
        /// Operator buttons always write to the where box, whichever box has focus, padded with
        /// spaces so tokens stay apart.
        /// </summary>
        private void cmdEqual_Click(object sender, System.EventArgs e)
        {
            PutText(txtWhere, " = ");
        }

        private void cmdNotEqual_Click(object sender, System.EventArgs e)
        {
            PutText(txtWhere, " <> ");
        }

        private void cmdBigger_Click(object sender, System.EventArgs e)
        {
            PutText(txtWhere, " > ");
        }

        private void cmdBiggerEqual_Click(object sender, System.EventArgs e)
        {
            PutText(txtWhere, " >= ");
        }

        private void cmdLess_Click(object sender, System.EventArgs e)
        {
            PutText(txtWhere, " < ");
        }

        private void cmdLessEqual_Click(object sender, System.EventArgs e)
        {
            PutText(txtWhere, " <= ");
        }

        private void cmdParathesis_Click(object sender, System.EventArgs e)
        {
            PutText(txtWhere, " () ");
            // After pasting " () " the caret is four characters past the insert point; moving back
            // two puts it between the parentheses.
            txtWhere.SelectionStart = txtWhere.SelectionStart - 2;
        }
        #endregion

        #region event Handler for Connector

        private void cmdLike_Click(object sender, System.EventArgs e)
        {
            PutText(txtWhere, " LIKE ");
        }

        private void cmdAnd_Click(object sender, System.EventArgs e)
        {
            PutText(txtWhere, " AND ");
        }

        private void cmdOr_Click(object sender, System.EventArgs e)
        {
            PutText(txtWhere, " OR ");
        }

        private void cmdNot_Click(object sender, System.EventArgs e)
        {
            PutText(txtWhere, " NOT ");
        }

        #endregion

        #region event Handler for Wildcard

        private void cmdUnder_Click(object sender, System.EventArgs e)
        {
            // Wildcards are pasted without spaces so they join the text of a LIKE pattern.
            PutText(txtWhere, "_");
        }

        private void cmdWild_Click(object sender, System.EventArgs e)
        {
            PutText(txtWhere, "%");
        }
        #endregion

        private void CmdIs_Click(object sender, System.EventArgs e)
        {
            PutText(txtWhere, " IS ");
        }

        private void txtSelect_Enter(object sender, System.EventArgs e)
        {
            m_pCurTextBox = txtSelect;
        }

        private void txtFrom_Enter(object sender, System.EventArgs e)
        {
            m_pCurTextBox = txtFrom;
        }

        private void txtOrderBy_Enter(object sender, System.EventArgs e)
        {
            m_pCurTextBox = txtOrderBy;
        }

        /// <summary>
        /// Checks the text locally, then has the database parse and evaluate a query built from all
        /// five boxes.
        /// </summary>
        private void cmdVerify_Click(object sender, System.EventArgs e)
        {
            //If set to be required the from table plz include the GP_JOBS table
            if (RequireJobTable && txtFrom.Text.IndexOf(Constants.JTX_JOBS_TABLE, StringComparison.OrdinalIgnoreCase) < 0)
            {
                MessageBox.Show(Resources.MissingJobTable);
                return;
            }
            // Rejects a star at the start or after a comma with or without one space, such as "*",
            // "a,*" or "a, *".
            if (txtSelect.Text.StartsWith("*") || txtSelect.Text.Contains(",*") || txtSelect.Text.Contains(", *"))
            {
                MessageBox.Show(Resources.SelectStarNotAllowed);
                return;
            }

            try
            {
                IJTXQuery pJTXQuery = m_database.CreateQuery();
                pJTXQuery.Tables = txtFrom.Text;
                pJTXQuery.FieldNames = txtSelect.Text;
                pJTXQuery.FieldDescriptions = txtNameAs.Text;
                pJTXQuery.WhereClause = txtWhere.Text;
                pJTXQuery.OrderBy = txtOrderBy.Text;
                (pJTXQuery as IJTXQueryTokenSettings).TokenParse = true;
                // A query the database cannot evaluate throws here; the catch shows the error text
                // with the ErrorInQuery prefix.
                pJTXQuery.EvaluateXML();
                
                MessageBox.Show(Resources.QueryVerified, Resources.VerifyingQuery);
            }
            catch (Exception ex)
            {
                MessageBox.Show(Resources.ErrorInQuery + "\n" + ex.Message, Resources.VerifyingQuery);
            }
        }

        #region Member functions
        /// <summary>Returns a dictionary of the datasets in the workspace in IDataset format. 
        /// The key is the dataset's table name without the database and owner name, or the full name when that table name is not unique. </summary>
        private IDictionary<string, IDataset> GetDatasets(IFeatureWorkspace pFeatWork)
        {
            IDictionary<string, IDataset> datasets = new Dictionary<string, IDataset>();
            // Shared by all AddDatasets calls, so a table and a feature class with the same short
            // name are also caught as duplicates.
            IDictionary<string, bool> isDuplicate = new Dictionary<string, bool>();
            ISQLSyntax pSQLSyntax = (ISQLSyntax)pFeatWork;
            IWorkspace pWorkspace = (IWorkspace)pFeatWork;

            //Add the standalone tables
            IEnumDataset pTables = pWorkspace.get_Datasets(esriDatasetType.esriDTTable);
            AddDatasets(pSQLSyntax, datasets, isDuplicate, pTables);

            //Add the standalone feature classes
            IEnumDataset pFeatClasses = pWorkspace.get_Datasets(esriDatasetType.esriDTFeatureClass);
            AddDatasets(pSQLSyntax, datasets, isDuplicate, pFeatClasses);

            //Add the feature classes in feature datasets
            IEnumDataset pFeatDatasets = pWorkspace.get_Datasets(esriDatasetType.esriDTFeatureDataset);
            // Feature datasets are not added themselves; only the feature classes inside each one
            // are.
            IDataset pDataset = pFeatDatasets.Next();

            while (pDataset != null)
            {
                IEnumDataset pFeatClasses2 = pDataset.Subsets;

                AddDatasets(pSQLSyntax, datasets, isDuplicate, pFeatClasses2);

                pDataset = pFeatDatasets.Next();
            }          

            return datasets;
        }

        /// <summary>Adds the datasets keyed by table name; datasets whose table name is not unique are keyed by their full name.</summary>
        private static void AddDatasets(ISQLSyntax pSqlSyntax, IDictionary<string, IDataset> pDatasets, IDictionary<string, bool> pDuplicates, IEnumDataset pEnumDS)
        {
            // Worked example: "a.ROADS" is first keyed "ROADS". When "b.ROADS" arrives, the first
            // is re-keyed to "a.ROADS", "b.ROADS" is added under its full name, and "ROADS" is
            // marked duplicate, so a third ROADS goes straight to its full name.
            string owner, db, table;

            IDataset pDS = pEnumDS.Next();

            while (pDS != null)
            {
                // Splits the qualified name; only the bare table part is used as the short key.
                pSqlSyntax.ParseTableName(pDS.Name, out owner, out db, out table);

                if (pDuplicates.ContainsKey(table))
                {
                    // Dictionary.Add throws if the same full name comes twice.
                    pDatasets.Add(pDS.Name, pDS);
                }
                else
                {
                    if (pDatasets.ContainsKey(table))
                    {
                        //Remove the duplicate so it is added with the long name
                        IDataset pDuplicate = pDatasets[table];
                        pDatasets.Remove(table);
                        pDatasets.Add(pDuplicate.Name, pDuplicate);
                        pDatasets.Add(pDS.Name, pDS);

                        //Add both tables to the duplicate list
                        pDuplicates.Add(table, true);
                    }
                    else
                    {
                        pDatasets.Add(table, pDS);
                    }
                }

                pDS = pEnumDS.Next();
            }
        }

        /// <summary>
        /// Pastes over the box's selection and leaves the caret after it. Boxes other than where
        /// get comma separators, while where text is pasted as given because operators carry their
        /// own spaces.
        /// </summary>
        private void PutText(TextBox tb, string text)
        {
            if (!ReferenceEquals(tb, txtWhere))
            {
                // Adds a leading comma unless the caret is at the start or already follows one.
                // With "A.x" and the caret at the end, "A.y" becomes "A.x,A.y".
                if (tb.SelectionStart != 0 && !tb.Text.Substring(0, tb.SelectionStart).EndsWith(","))
                {
                    text = "," + text;
                }
                
                // Adds a trailing comma when text follows the selection and does not start with
                // one. With "A.x" and the caret at 0, the result is "A.y,A.x".
                if (tb.SelectionStart + tb.SelectionLength < tb.Text.Length && !tb.Text.Substring(tb.SelectionStart + tb.SelectionLength).StartsWith(","))
                {
                    text += ",";
                }
            }
            tb.Paste(text);
            tb.SelectionStart = tb.SelectionStart + tb.SelectionLength;
        }

        /// <summary>
        /// Fills ltbUniqueValues with up to lNumValues distinct values of one field, sorted, quoted
        /// where needed, then NULL and "More" entries when they apply.
        /// </summary>
        private void GetUniqueValues(ITable pTable, string strField, int lNumValues)
        {
            ltbUniqueValues.Items.Clear();

            IQueryFilter pQuery = new QueryFilterClass();
            // Asks the data source for distinct values of the field only.
            pQuery.SubFields = "DISTINCT(" + strField + ")";

            ICursor pCursor;
            try
            {
                // A field name the data source rejects fails here and gets its own message instead
                // of the general one.
                pCursor = pTable.Search(pQuery, false);
            }
            catch (Exception)
            {
                MessageBox.Show(Resources.FieldInvalid, Resources.InvalidField);
                return;
            }

            try
            {
                IDataStatistics pData = new DataStatisticsClass();
                pData.Field = strField;
                pData.Cursor = pCursor;

                // Reading UniqueValues is what yields UniqueValueCount, the total used for the
                // "More" decision.
                IEnumerator pEnumerator = pData.UniqueValues;

                m_lUniqueValues = pData.UniqueValueCount;

                int fieldIndex = pTable.FindField(strField);
                esriFieldType fieldType = pTable.Fields.get_Field(fieldIndex).Type;

                // A second cursor with the same filter feeds the listed rows, since the first was
                // given to the statistics object.
                ICursor cursor = pTable.Search(pQuery, false);
                IRow row = cursor.NextRow();

                //Need to add from a list to filter out the NULLs and add out of order to deal with default.gdb
                int lCount = 0;
                SortedList list = new SortedList();
                bool bNullExists = false;
                // The null row counts toward the limit too, so at most lNumValues rows are read.
                while (row != null && lCount < lNumValues)
                {
                    object value = row.get_Value(fieldIndex);
                    if (value == DBNull.Value)
                        bNullExists = true;
                    else
                        list.Add(value, value);
                    row = cursor.NextRow();
                    ++lCount;
                }
                System.Collections.IEnumerator enumerator = list.Values.GetEnumerator();
                while (enumerator.MoveNext())
                {
                    // Dates and strings are wrapped in single quotes for the where clause: text
                    // abc lists as 'abc', while the number 5 lists as 5.
                    if ((fieldType == esriFieldType.esriFieldTypeDate)
                       || (fieldType == esriFieldType.esriFieldTypeString))
                    {
                        ltbUniqueValues.Items.Add("'" + enumerator.Current.ToString() + "'");
                    }
                    else
                    {
                        ltbUniqueValues.Items.Add(enumerator.Current.ToString());
                    }
                }

                if (bNullExists) ltbUniqueValues.Items.Add("NULL");

                // For example, with 120 distinct values and a limit of 50, fifty rows are listed
                // and "More" is appended.
                if (m_lUniqueValues > lNumValues)
                {
                    ltbUniqueValues.Items.Add(Resources.More);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Asks for confirmation with the total count, then reloads with that total as the limit,
        /// so "More" does not appear again.
        /// </summary>
        private void GetAllValues()
        {
            if (ltbFields.SelectedIndex < 0) return;

            if (MessageBox.Show(string.Format(Resources.RetrieveAllUniques, m_lUniqueValues.ToString()), Resources.RetrieveAll, MessageBoxButtons.YesNo) == DialogResult.Yes)
            {
                GetUniqueValues(m_pTable, ltbFields.SelectedItem.ToString(), m_lUniqueValues);
            }
        }

        /// <summary>
        /// Empties all five query boxes; the table, field and value lists are kept.
        /// </summary>
        private void cmdClear_Click(object sender, EventArgs e)
        {
            txtSelect.Clear();
            txtFrom.Clear();
            txtNameAs.Clear();
            txtWhere.Clear();
            txtOrderBy.Text= "";
        }

        private void txtNameAs_Enter(object sender, EventArgs e)
        {
            m_pCurTextBox = txtNameAs;
        }
        #endregion

        #region QueryBuilder Properties

        /// <summary>
        /// Gets or sets a flag indicating whether the From Tables must include the GP_Jobs table.
        /// </summary>
        /// <value>True if From Table clause requires GP_Jobs</value>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [EditorBrowsable(EditorBrowsableState.Always), Browsable(true), Bindable(false), DefaultValue(true)]
        public bool RequireJobTable
        {
            get { return requireJobTable; }
            set { requireJobTable = value; }
        }

        /// <summary>
        /// Get the text of textbox txtFrom
        /// </summary>

        public string Tables
        {
            get { return txtFrom.Text; }
            set
            {
                // Caret goes to the end so later PutText calls append after the loaded text.
                txtFrom.Text = value;
                this.txtFrom.SelectionStart = this.txtFrom.Text.Length;
            }
        }
        /// <summary>
        /// Get the list of tables from the txtFrom
        /// </summary>
        public List<string> TableList
        {
            get
            {
                // Removes all spaces, then splits on commas: "A, B" gives ["A","B"], and empty
                // text gives one empty entry.
                string[] strTables = txtFrom.Text.Replace(" ", "").Split(',');
                List<string> tableList = new List<string>();
                foreach (var tableName in strTables)
                {
                    tableList.Add(tableName);
                }
                return tableList;
            }
        }


        /// <summary>
        /// Get the text of textbox txtSelect
        /// </summary>

        public string Fields
        {
            get
            {
                return txtSelect.Text;
            }
            set
            {
                txtSelect.Text = value;
                this.txtSelect.SelectionStart = this.txtSelect.Text.Length;
            }
        }

        /// <summary>
        /// Get the text of textbox txtWhere
        /// </summary>

        public string Where
        {
            get
            {
                return txtWhere.Text;
            }
            set
            {
                txtWhere.Text = value;
                this.txtWhere.SelectionStart = this.txtWhere.Text.Length;
            }
        }

        public string OrderBy
        {
            get
            {
                return txtOrderBy.Text;
            }
            set
            {
                // Unlike the other setters, the caret is left where the TextBox puts it.
                txtOrderBy.Text = value;
            }
        }

        /// <summary>
        /// Get the text of textbox txtNameAs
        /// </summary>

        public string FieldDescs
        {
            get
            {
                return txtNameAs.Text;
            }
            set
            {
                txtNameAs.Text = value;
                this.txtNameAs.SelectionStart = this.txtNameAs.Text.Length;
            }
        }

        /// <summary>
        /// Stored and returned as set; the control's own code does not read it.
        /// </summary>
        public IJTXJobQuery JobQuery
        {
            get { return m_pJobQuery; }
            set { m_pJobQuery = value; }
        }
        public IJTXJobQueryContainer QueryContainer
        {
            set { m_ipContainer = value; }
        }

        #endregion

        /// <summary>
        /// Export all the controls in the Queryfilter control to a file.
        /// </summary>
        public void ExportQuery(string strFile)
        {
            // Writes one line per box in the order select, descriptions, from, order by, where;
            // ImportQuery reads in the same order, so the two must change together. Write errors
            // reach the caller.
            StreamWriter streamWriter = new StreamWriter(strFile);

            streamWriter.WriteLine(txtSelect.Text);
            streamWriter.WriteLine(txtNameAs.Text);
            streamWriter.WriteLine(txtFrom.Text);
            streamWriter.WriteLine(txtOrderBy.Text);
            streamWriter.WriteLine(txtWhere.Text);
            streamWriter.Close();
        }

        /// <summary>
        /// Import all the controls in the queryfilter control from a file.
        /// </summary>
        public void ImportQuery(string strFile)
        {
            try
            {
                // Assigns lines in the order ExportQuery wrote them; read errors are shown in a
                // message box instead of thrown.
                TextReader tr = new StreamReader(strFile);
                txtSelect.Text = tr.ReadLine();
                txtNameAs.Text = tr.ReadLine();
                txtFrom.Text = tr.ReadLine();
                txtOrderBy.Text = tr.ReadLine();
                txtWhere.Text = tr.ReadLine();

                tr.Close();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        private void cmdExport_Click(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Ctrl+Space in the where box opens the token builder for that box; the key press is
        /// suppressed so no space is typed.
        /// </summary>
        private void OnKeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Space && e.Control)
            {
                TextBox textBoxToUpdate = sender as TextBox;
                ControlPopupWrapper popup = new ControlPopupWrapper(new TokenBuilderPopup(m_database, textBoxToUpdate));
                popup.Show(textBoxToUpdate);
                e.SuppressKeyPress = true;
            }
        }

        /// <summary>
        /// Opens the token builder for the box that ShowPicBeside last stored in the picture's Tag.
        /// </summary>
        private void picTokens_Click(object sender, EventArgs e)
        {
            if (picTokens.Tag != null && picTokens.Tag is TextBox)
            {
                TextBox textBoxToUpdate = picTokens.Tag as TextBox;
                ControlPopupWrapper popup = new ControlPopupWrapper(new TokenBuilderPopup(m_database, textBoxToUpdate));
                popup.Show(textBoxToUpdate);
            }
        }

        /// <summary>
        /// Runs when the where box gains focus: makes it the current box, places the token picture
        /// at its left and tags the picture with it.
        /// </summary>
        private void ShowPicBeside(object sender, EventArgs e)
        {
            TextBox tb = sender as TextBox;
            m_pCurTextBox = tb;

            if (tb != null)
            {
                picTokens.Visible = true;
                // Picture and box share groupBox1, so their coordinates match. With box Left 100,
                // left margin 3 and picture width 16, the picture's Left is 81.
                picTokens.Left = tb.Left - tb.Margin.Left - picTokens.Width;
                picTokens.Top = tb.Top;
                picTokens.Tag = tb;
            }
        }

        private void HidePic(object sender, EventArgs e)
        {
            // Runs when the where box loses focus, hiding the token picture shown by
            // ShowPicBeside.
            picTokens.Visible = false;
        }
    }
}
