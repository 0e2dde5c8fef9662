/*
 * Edits the table-list settings of one extended property in a JTX auxiliary container
 * configuration: the source table, the store field, the ordered display fields and a default
 * value. Initialize fills the table list from the workspace and replays the stored settings
 * through the combo boxes, whose SelectedIndexChanged handlers cascade: choosing a table loads its
 * fields, and choosing a store field queries that column's values into the default list. Each
 * handler writes back to the configuration at m_iIndex, but only while a configuration object is
 * held. ClearProperty drops that object, so later UI changes stop writing.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Display;

namespace ESRI.ArcGIS.JTXUI.ExtendedPropControls
{
    /// <summary>
    /// UpdateAuxProps throws, so settings reach the configuration only through the event handlers,
    /// as the user edits them.
    /// </summary>
    public class MultiLevelTableListControl : UserControl, IExtendedPropertyConfiguration
    {
        private IWorkspace m_pWorkspace;
        private IJTXAuxContainerConfig2 m_pContainerConfig;
        /// <summary>
        /// Position of the edited property in the configuration; -1 after ClearProperty.
        /// </summary>
        private int m_iIndex;
        /// <summary>
        /// Data type of the property; only table fields of exactly this type are offered as store
        /// fields.
        /// </summary>
        private esriFieldType m_eFieldType;
        /// <summary>
        /// The table list is filled once per control instance, so a later Initialize call keeps the
        /// names read from the first workspace.
        /// </summary>
        private bool m_bAlreadyGotDatasets;
        /// <summary>
        /// Kept in a field so Initialize can detach and reattach the same handler around its bulk
        /// check changes.
        /// </summary>
        private ItemCheckedEventHandler m_itemChecked;

        private IContainer components = null;
        private ComboBox cboStoreField;
        private Label lblStoreField;
        private ComboBox cboTable;
        private Label lblTable;
        private ComboBox cboDefault;
        private Label lblDefault;
        private Label lblDisplayField;
        private Button cmdUp;
        private Button cmdDown;
        private ListView lstDisplayFields;
        private ColumnHeader clmField;

        public MultiLevelTableListControl()
        {
            this.InitializeComponent();

            m_itemChecked = new ItemCheckedEventHandler(this.lstDisplayFields_ItemChecked);
            this.lstDisplayFields.ItemChecked += m_itemChecked;
        }

        #region IExtendedPropertyConfiguration Members

        public void Initialize(IWorkspace pWorkspace, IJTXAuxContainerConfig pAuxConfig, int index)
        {
            try
            {
                this.Cursor = Cursors.WaitCursor;

                m_pWorkspace = pWorkspace;
                m_iIndex = index;
                // Read before the table selection below, because cboTable_SelectedIndexChanged
                // filters the store fields by this type.
                m_eFieldType = pAuxConfig.get_DataType(index);

                IJTXAuxContainerConfig2 pAuxConfig2 = (IJTXAuxContainerConfig2)pAuxConfig;

                if (!m_bAlreadyGotDatasets)
                {
                    IEnumDatasetName pEnumDatasets = m_pWorkspace.get_DatasetNames(esriDatasetType.esriDTTable);
                    pEnumDatasets.Reset();

                    IDatasetName pDatasetName;
                    while ((pDatasetName = pEnumDatasets.Next()) != null)
                    {
                        // Names are lowercased here and the stored class name is lowercased at the
                        // lookup below, so the match ignores case.
                        this.cboTable.Items.Add(pDatasetName.Name.ToLower());
                    }

                    m_bAlreadyGotDatasets = true;
                }

                // Detached so that SelectFields, which checks and unchecks items one by one, does
                // not write partial display lists; one UpdateTableDisplayField call follows
                // instead.
                this.lstDisplayFields.ItemChecked -= m_itemChecked;
                try
                {
                    String tableClass = pAuxConfig2.get_TableListClass(m_iIndex).ToLower();
                    if (cboTable.Items.Contains(tableClass))
                    {
                        // Setting the selection fires cboTable_SelectedIndexChanged, which fills
                        // lstDisplayFields and cboStoreField before SelectFields and the
                        // store-field lookup run.
                        cboTable.SelectedItem = tableClass;
                    }
                    else
                    {
                        // this will happen if the class is in the config, but not in the GDB
                        cboTable.SelectedIndex = -1;
                    }

                    // A stored value such as "NAME,CODE" yields one entry per field; an empty
                    // string yields one empty entry, which matches no list item, so nothing is
                    // checked.
                    string[] displayFields = pAuxConfig2.get_TableListDisplayField(m_iIndex).Split(',');
                    this.SelectFields(displayFields);
                    this.UpdateTableDisplayField();
                }
                finally
                {
                    this.lstDisplayFields.ItemChecked += m_itemChecked;
                }

                // Unlike the table name, the store field is matched case-sensitively against the
                // field names.
                if (cboStoreField.Items.Contains(pAuxConfig2.get_TableListStoreField(m_iIndex)))
                {
                    // Selecting the store field fires cboStoreField_SelectedIndexChanged, which
                    // refills cboDefault with that column's values.
                    cboStoreField.SelectedItem = pAuxConfig2.get_TableListStoreField(m_iIndex);
                } 
                else
                {
                    // this will happen if the field is in the config, but not in the GDB
                    cboStoreField.SelectedIndex = -1;
                }

                cboDefault.SelectedIndex = -1;
                // Both null and DBNull leave the default box empty.
                if (pAuxConfig.get_DefaultValue(index) != null && pAuxConfig.get_DefaultValue(index) != System.DBNull.Value) {
                    cboDefault.Text = pAuxConfig.get_DefaultValue(index).ToString();
                }

                // Assigned last so that, when it was null before, the selection changes above are
                // not written back into the configuration.
                m_pContainerConfig = (IJTXAuxContainerConfig2)pAuxConfig;
            }
            finally
            {
                this.Cursor = Cursors.Default;
            }
        }

        /// <summary>
        /// Detaches the control from the configuration; the handlers check for a null configuration
        /// and stop writing.
        /// </summary>
        public void ClearProperty()
        {
            m_iIndex = -1;
            m_pContainerConfig = null;
        }

        public void UpdateAuxProps()
        {
            throw new Exception(Properties.Resources.MethodNotImplemented);
        }

        #endregion

        private void cboTable_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                this.Cursor = Cursors.WaitCursor;

                // With no table selected, all three lists are emptied and left enabled.
                if (cboTable.SelectedIndex < 0)
                {
                    this.lstDisplayFields.Enabled = true;
                    this.cboStoreField.Enabled = true;
                    this.cboDefault.Enabled = true;

                    this.lstDisplayFields.Items.Clear();
                    this.cboStoreField.Items.Clear();
                    this.cboDefault.Items.Clear();
                    return;
                }

                IFeatureWorkspace pFWS = (IFeatureWorkspace)m_pWorkspace;
                // The selected item is the lowercased dataset name stored by Initialize.
                ITable pTable = pFWS.OpenTable((String)cboTable.SelectedItem);

                this.lstDisplayFields.Items.Clear();
                this.cboStoreField.Items.Clear();

                // Every field goes into the display list, but only type-matching fields go into
                // the store list.
                for (int i = 0; i < pTable.Fields.FieldCount; i++)
                {
                    IField pField = pTable.Fields.get_Field(i);

                    // only add fields that match the type
                    if (pField.Type == m_eFieldType)
                    {
                        this.cboStoreField.Items.Add(pField.Name);
                    }

                    ListViewItem lvi = new ListViewItem(pField.Name);
                    // The key lets SelectFields find an item by field name with ContainsKey.
                    lvi.Name = pField.Name;
                    this.lstDisplayFields.Items.Add(lvi);
                }

                if (m_pContainerConfig != null)
                {
                    // Stores the lowercased name taken from the combo box text.
                    m_pContainerConfig.set_TableListClass(m_iIndex, cboTable.Text);

                    // The stored list is read before SelectFields starts, because ItemChecked is
                    // attached here and each check change rewrites the stored display list.
                    string[] displayFields = m_pContainerConfig.get_TableListDisplayField(m_iIndex).Split(',');
                    this.SelectFields(displayFields);

                    // this needs to happen after cboStoreField is populated (the SelectedIndexChanged updates
                    // the default values combo box)
                    if (cboStoreField.Items.Contains(m_pContainerConfig.get_TableListStoreField(m_iIndex)))
                    {
                        cboStoreField.SelectedItem = m_pContainerConfig.get_TableListStoreField(m_iIndex);
                    }
                    else
                    {
                        // this will happen if the field is in the config, but not in the GDB
                        cboStoreField.SelectedIndex = -1;
                        // Clears the stored store field so the configuration no longer names a
                        // field missing from the new table.
                        m_pContainerConfig.set_TableListStoreField(m_iIndex, "");
                    }
                }
            }
            finally
            {
                this.Cursor = Cursors.Default;
            }
        }

        private void cboStoreField_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                this.Cursor = Cursors.WaitCursor;

                // Clearing the selection leaves cboDefault and the stored store field unchanged.
                if (cboStoreField.SelectedIndex < 0)
                {
                    return;
                }

                // save away the value
                if (m_pContainerConfig != null)
                {
                    m_pContainerConfig.set_TableListStoreField(m_iIndex, cboStoreField.Text);
                }

                this.cboDefault.Items.Clear();

                IFeatureWorkspace pFWS = (IFeatureWorkspace)m_pWorkspace;
                // The query has no filter, so every row is returned: for example, Tables "parcels"
                // and SubFields "CODE" list each row's CODE value, duplicates included, in the
                // sorted cboDefault.
                IQueryDef pQD = pFWS.CreateQueryDef();
                pQD.Tables = this.cboTable.Text;
                pQD.SubFields = this.cboStoreField.Text;
                ICursor pCursor = pQD.Evaluate();
                IRow pRow;
                while ((pRow = pCursor.NextRow()) != null)
                {
                    this.cboDefault.Items.Add(pRow.get_Value(0).ToString());
                }
            }
            finally
            {
                this.Cursor = Cursors.Default;
            }
        }

        private void cboDefault_Validating(object sender, CancelEventArgs e)
        {
            // An empty box is accepted; any other text must equal one of the queried values
            // exactly, or focus stays on the box.
            if (!String.IsNullOrEmpty(cboDefault.Text) && !cboDefault.Items.Contains(cboDefault.Text))
            {
                MessageBox.Show(Properties.Resources.InvalidDefault,
                                Properties.Resources.InvalidExtProp,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error);
                e.Cancel = true;
                return;
            }
        }

        private void cboDefault_Validated(object sender, EventArgs e)
        {
            // An empty box writes nothing, so the previously stored default stays in the
            // configuration.
            if (String.IsNullOrEmpty(cboDefault.Text)) return;

            if (m_pContainerConfig != null)
            {
                m_pContainerConfig.set_DefaultValue(m_iIndex, cboDefault.Text);
            }
        }

        private void lstDisplayFields_ItemChecked(object sender, ItemCheckedEventArgs e)
        {
            this.UpdateTableDisplayField();
        }

        private void cmdUp_Click(object sender, EventArgs e)
        {
            ListViewItem focusIt = this.lstDisplayFields.FocusedItem;
            // Items are moved one place up in list order; an item already at index 0 stays put.
            foreach (ListViewItem item in this.lstDisplayFields.SelectedItems)
            {
                int iIndex = item.Index;

                // If item is not already at top..
                if (iIndex != 0)
                {
                    // Replace item with one above it.
                    this.lstDisplayFields.Items.Remove(item);
                    this.lstDisplayFields.Items.Insert(iIndex - 1, item);
                    // Ensure replaced item is still selected.
                    item.Selected = true;
                }
            }
            // The stored display list follows the list order, so reordering checked items changes
            // the stored order.
            this.UpdateTableDisplayField();
            // Set the Focus flag on the previously focused item.
            if (focusIt != null)
            {
                focusIt.Focused = true;
                focusIt.EnsureVisible();
            }
            // Ensure list and its contents are refreshed.
            this.lstDisplayFields.Refresh();
            this.lstDisplayFields.Focus();
        }

        private void cmdDown_Click(object sender, EventArgs e)
        {
            ListViewItem focusIt = this.lstDisplayFields.FocusedItem;

            // Loop backwards through the list of selected items
            // (we do this to avoid the index shifting problem that
            // would occur if we moved the items from top to bottom).
            for (int i = this.lstDisplayFields.SelectedItems.Count - 1; i >= 0; i--)
            {
                // Each selected item is removed and reinserted one index lower in the list, unless
                // it is already last.
                ListViewItem item = this.lstDisplayFields.SelectedItems[i];
                int iIndex = item.Index;

                // If item is not already at bottom..
                if (iIndex != this.lstDisplayFields.Items.Count - 1)
                {
                    // Replace item with one below it.
                    this.lstDisplayFields.Items.Remove(item);
                    this.lstDisplayFields.Items.Insert(iIndex + 1, item);
                    // Ensure replaced item is selected.
                    item.Selected = true;
                }
            }
            // Rewrites the stored display list in the new order.
            this.UpdateTableDisplayField();
            // Set the Focus flag on the previously focused item.
            if (focusIt != null)
            {
                focusIt.Focused = true;
                focusIt.EnsureVisible();
            }
            // Ensure list and its contents are refreshed.
            this.lstDisplayFields.Refresh();
            this.lstDisplayFields.Focus();
        }

        /// <summary>
        /// Joins the checked field names in list order, e.g. "NAME,CODE"; with nothing checked the
        /// stored value becomes an empty string.
        /// </summary>
        private void UpdateTableDisplayField()
        {
            StringBuilder sb = new StringBuilder();
            foreach (ListViewItem lvi in this.lstDisplayFields.CheckedItems)
            {
                sb.AppendFormat("{0},", lvi.Text);
            }

            // Drops the trailing comma left by the loop.
            if (sb.Length > 0) sb.Remove(sb.Length - 1, 1);

            if (m_pContainerConfig != null)
            {
                m_pContainerConfig.set_TableListDisplayField(m_iIndex, sb.ToString());
            }
        }

        /// <summary>
        /// Checks the named fields and reorders them so that, among checked items, they appear in
        /// the order given. Names not found in the list are skipped.
        /// </summary>
        private void SelectFields(string[] strFields)
        {
            int previousFieldIndex = -1;

            foreach (ListViewItem lvi in this.lstDisplayFields.CheckedItems)
            {
                lvi.Checked = false;
            }

            foreach (string strField in strFields)
            {
                if (this.lstDisplayFields.Items.ContainsKey(strField))
                {
                    ListViewItem lvi = this.lstDisplayFields.Items[strField];
                    // Moves a field that sits above the previously placed one directly after it.
                    // With [A,B,C] and "C,A", C stays at 2; A is removed, giving [B,C], and
                    // reinserted at 2, giving [B,C,A].
                    if (lvi.Index < previousFieldIndex)
                    {
                        this.lstDisplayFields.Items.Remove(lvi);
                        this.lstDisplayFields.Items.Insert(previousFieldIndex, lvi);
                    }
                    // The next named field must end up below this index.
                    previousFieldIndex = lvi.Index;
                    lvi.Checked = true;
                }
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout and event wiring; ItemChecked is wired in the constructor instead, so
        /// Initialize can detach it.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(MultiLevelTableListControl));
            this.cboStoreField = new ComboBox();
            this.lblStoreField = new Label();
            this.cboTable = new ComboBox();
            this.lblTable = new Label();
            this.cboDefault = new ComboBox();
            this.lblDefault = new Label();
            this.lblDisplayField = new Label();
            this.cmdUp = new Button();
            this.cmdDown = new Button();
            this.lstDisplayFields = new ListView();
            this.clmField = new ColumnHeader();
            this.SuspendLayout();
            // 
            // cboStoreField
            // 
            this.cboStoreField.DropDownStyle = ComboBoxStyle.DropDownList;
            resources.ApplyResources(this.cboStoreField, "cboStoreField");
            this.cboStoreField.FormattingEnabled = true;
            this.cboStoreField.Name = "cboStoreField";
            this.cboStoreField.SelectedIndexChanged += new EventHandler(this.cboStoreField_SelectedIndexChanged);
            // 
            // lblStoreField
            // 
            resources.ApplyResources(this.lblStoreField, "lblStoreField");
            this.lblStoreField.FlatStyle = FlatStyle.System;
            this.lblStoreField.Name = "lblStoreField";
            // 
            // cboTable
            // 
            this.cboTable.DropDownStyle = ComboBoxStyle.DropDownList;
            resources.ApplyResources(this.cboTable, "cboTable");
            this.cboTable.FormattingEnabled = true;
            this.cboTable.Name = "cboTable";
            this.cboTable.Sorted = true;
            this.cboTable.SelectedIndexChanged += new EventHandler(this.cboTable_SelectedIndexChanged);
            // 
            // lblTable
            // 
            resources.ApplyResources(this.lblTable, "lblTable");
            this.lblTable.FlatStyle = FlatStyle.System;
            this.lblTable.Name = "lblTable";
            // 
            // cboDefault
            // 
            this.cboDefault.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
            this.cboDefault.AutoCompleteSource = AutoCompleteSource.ListItems;
            resources.ApplyResources(this.cboDefault, "cboDefault");
            this.cboDefault.FormattingEnabled = true;
            this.cboDefault.Name = "cboDefault";
            this.cboDefault.Sorted = true;
            this.cboDefault.Validating += new CancelEventHandler(this.cboDefault_Validating);
            this.cboDefault.Validated += new EventHandler(this.cboDefault_Validated);
            // 
            // lblDefault
            // 
            resources.ApplyResources(this.lblDefault, "lblDefault");
            this.lblDefault.FlatStyle = FlatStyle.System;
            this.lblDefault.Name = "lblDefault";
            // 
            // lblDisplayField
            // 
            resources.ApplyResources(this.lblDisplayField, "lblDisplayField");
            this.lblDisplayField.FlatStyle = FlatStyle.System;
            this.lblDisplayField.Name = "lblDisplayField";
            // 
            // cmdUp
            // 
            resources.ApplyResources(this.cmdUp, "cmdUp");
            this.cmdUp.Name = "cmdUp";
            this.cmdUp.UseVisualStyleBackColor = true;
            this.cmdUp.Click += new EventHandler(this.cmdUp_Click);
            // 
            // cmdDown
            // 
            resources.ApplyResources(this.cmdDown, "cmdDown");
            this.cmdDown.Name = "cmdDown";
            this.cmdDown.UseVisualStyleBackColor = true;
            this.cmdDown.Click += new EventHandler(this.cmdDown_Click);
            // 
            // lstDisplayFields
            // 
            this.lstDisplayFields.CheckBoxes = true;
            this.lstDisplayFields.Columns.AddRange(new ColumnHeader[] { this.clmField });
            this.lstDisplayFields.HeaderStyle = ColumnHeaderStyle.None;
            resources.ApplyResources(this.lstDisplayFields, "lstDisplayFields");
            this.lstDisplayFields.Name = "lstDisplayFields";
            this.lstDisplayFields.UseCompatibleStateImageBehavior = false;
            this.lstDisplayFields.View = View.Details;
            // 
            // clmField
            // 
            resources.ApplyResources(this.clmField, "clmField");
            // 
            // MultiLevelTableListControl
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = AutoScaleMode.Font;
            this.Controls.Add(this.cmdDown);
            this.Controls.Add(this.cmdUp);
            this.Controls.Add(this.lblDisplayField);
            this.Controls.Add(this.cboStoreField);
            this.Controls.Add(this.lblStoreField);
            this.Controls.Add(this.cboTable);
            this.Controls.Add(this.lblTable);
            this.Controls.Add(this.cboDefault);
            this.Controls.Add(this.lblDefault);
            this.Controls.Add(this.lstDisplayFields);
            this.Name = "MultiLevelTableListControl";
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
