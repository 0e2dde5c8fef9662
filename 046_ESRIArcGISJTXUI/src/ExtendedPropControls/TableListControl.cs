/*
 * Edits a table-list extended property: which table supplies the values, which field is shown,
 * which field is stored, and which row is the default. Initialize fills the table list and selects
 * the saved choices. Choosing a table refills the field lists, choosing a display or store field
 * reruns a query that refills the default choices, and choosing a default writes its stored value.
 * Each handler writes to the config only while m_pContainerConfig is set. That field is assigned
 * at the end of Initialize and cleared by ClearProperty.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.ExtendedPropControls
{
    public class TableListControl : UserControl, IExtendedPropertyConfiguration
    {
        private IWorkspace m_pWorkspace;
        private IJTXAuxContainerConfig2 m_pContainerConfig;
        private int m_iIndex;
        /// <summary>
        /// Data type of the property being edited. Only table fields of exactly this type are
        /// offered as store fields.
        /// </summary>
        private esriFieldType m_eFieldType;
        /// <summary>
        /// Set after the first Initialize, so the workspace's table names are listed only once.
        /// Later calls reuse that list even if they pass a different workspace.
        /// </summary>
        private bool m_bAlreadyGotDatasets;
        private IContainer components;
        private ComboBox cboDefault;
        private Label lblDefault;
        private ComboBox cboTable;
        private Label lblTable;
        private ComboBox cboDisplayField;
        private Label lblDisplayField;
        private ComboBox cboStoreField;
        private Label lblStoreField;

        public TableListControl()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Called when a Container field is selected in the Extended Properties area of the Configuration Manager 
        /// </summary>
        /// <param name="pWorkspace">IWorkspace - Current workspace connection</param>
        /// <param name="pAuxConfig">IJTXAuxContainerConfig - Auxiliary Container config</param>
        /// <param name="index">Integer - Index of the field being updated</param>
        public void Initialize(IWorkspace pWorkspace, IJTXAuxContainerConfig pAuxConfig, int index)
        {
            m_pWorkspace = pWorkspace;
            m_iIndex = index;
            m_eFieldType = pAuxConfig.get_DataType(index);

            IJTXAuxContainerConfig2 config2 = (IJTXAuxContainerConfig2)pAuxConfig;

            // Get the list of valid classes
            if (!m_bAlreadyGotDatasets)
            {
                IEnumDatasetName datasetNames = m_pWorkspace.get_DatasetNames(esriDatasetType.esriDTTable);
                datasetNames.Reset();
                IDatasetName dName;
                while ((dName = datasetNames.Next()) != null)
                {
                    // Names are lowercased here and the saved class name is lowercased below, so
                    // the match ignores case. Example: a saved "Parcels" selects the listed
                    // "parcels".
                    cboTable.Items.Add(dName.Name.ToLower());
                }
                m_bAlreadyGotDatasets = true;
            }

            // Set the table choice list 
            String className = (config2.get_TableListClass(m_iIndex)).ToLower();
            // A change of selection fires cboTable_SelectedIndexChanged, which rebuilds the
            // display and store lists from that table. The field lookups below therefore search
            // the new table's fields.
            if (cboTable.Items.Contains(className))
            {
                cboTable.SelectedItem = className;
            }
            else
            {
                cboTable.SelectedIndex = -1;
            }

            // Set the display field - if that exists
            if (cboDisplayField.Items.Contains(config2.get_TableListDisplayField(m_iIndex)))
            {
                cboDisplayField.SelectedItem = config2.get_TableListDisplayField(m_iIndex);
            }
            else
            {
                cboDisplayField.SelectedIndex = -1;
            }

            // Set the storage field
            if (cboStoreField.Items.Contains(config2.get_TableListStoreField(m_iIndex)))
            {
                cboStoreField.SelectedItem = config2.get_TableListStoreField(m_iIndex);
            }
            else
            {
                cboStoreField.SelectedIndex = -1;
            }

            // Set the default value
            cboDefault.SelectedIndex = -1;
            // A null or DBNull default leaves nothing selected. Otherwise the default is compared
            // with each FieldPair's Store text, and if several match, the last one stays selected.
            if (pAuxConfig.get_DefaultValue(index) != null && pAuxConfig.get_DefaultValue(index) != System.DBNull.Value)
            {
                for (int i = 0; i < cboDefault.Items.Count; i++)
                {
                    if (((FieldPair)(cboDefault.Items[i])).Store.ToString() == (String)config2.get_DefaultValue(m_iIndex))
                    {
                        cboDefault.SelectedIndex = i;
                    }
                }
            }

            // Save for use later
            m_pContainerConfig = (IJTXAuxContainerConfig2)pAuxConfig;
        }

        /// <summary>
        /// Called when you need to clear the property page
        /// </summary>
        public void ClearProperty()
        {
            // Clear the properties so we can't change them if the right-hand side is clicked
            m_iIndex = -1;
            // With the config null, the handlers still update the lists but write nothing back.
            m_pContainerConfig = null;
        }

        /// <summary>
        /// Right now this method is not implemented
        /// </summary>
        public void UpdateAuxProps()
        {
            // throw an exception if this gets called
            throw new Exception(Resources.MethodNotImplemented);
        }

        private void cboTable_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Make sure a selection has been made
            if (cboTable.SelectedIndex < 0)
            {
                // With no table selected, the field lists keep their items and are re-enabled, and
                // nothing is written to the config.
                cboDisplayField.Enabled = true;
                cboStoreField.Enabled = true;
                cboDefault.Enabled = true;
                return;
            }

            // Get the table
            IFeatureWorkspace fWorkspace = (IFeatureWorkspace)m_pWorkspace;
            // The workspace is cast to IFeatureWorkspace, so a workspace without that interface
            // throws InvalidCastException here.
            ITable inputTable = fWorkspace.OpenTable((String)cboTable.SelectedItem);

            // Loop through each of the fields, repopuplating the store/display lists
            // Once done - re-select the values
            cboDisplayField.Items.Clear();
            cboStoreField.Items.Clear();
            // Example: for a string property, a table with an integer field and two string fields
            // offers all three as display fields but only the two string fields as store fields.
            for (int i = 0; i < inputTable.Fields.FieldCount; i++)
            {
                // Cache it
                IField currentField = inputTable.Fields.get_Field(i);

                // The store field must match the class field
                if (currentField.Type == m_eFieldType)
                {
                    cboStoreField.Items.Add(currentField.Name);
                }

                // Always add it as an option
                cboDisplayField.Items.Add(currentField.Name);
            }

            // The new table name is written first. The saved display and store fields are kept
            // only if the new table still offers them. Otherwise the selection is cleared and an
            // empty name is stored.
            if (m_pContainerConfig != null)
            {
                // Set the class
                m_pContainerConfig.set_TableListClass(m_iIndex, cboTable.Text);

                // Set the display field, if it exists
                if (cboDisplayField.Items.Contains(m_pContainerConfig.get_TableListDisplayField(m_iIndex)))
                {
                    cboDisplayField.SelectedItem = m_pContainerConfig.get_TableListDisplayField(m_iIndex);
                }
                else
                {
                    cboDisplayField.SelectedIndex = -1;
                    m_pContainerConfig.set_TableListDisplayField(m_iIndex, "");
                }

                // Set the storage field, if it exists
                if (cboStoreField.Items.Contains(m_pContainerConfig.get_TableListStoreField(m_iIndex)))
                {
                    cboStoreField.SelectedItem = m_pContainerConfig.get_TableListStoreField(m_iIndex);
                }
                else
                {
                    cboStoreField.SelectedIndex = -1;
                    m_pContainerConfig.set_TableListStoreField(m_iIndex, "");
                }
            }
        }

        /// <summary>
        /// Builds the default choices from the chosen table's display and store columns, one
        /// FieldPair per returned row.
        /// </summary>
        private void UpdateDefaultValueList()
        {
            // These must be selected before we can add it
            if (cboDisplayField.SelectedIndex < 0 || cboStoreField.SelectedIndex < 0)
            {
                // Returns without clearing, so the earlier default choices stay listed until both
                // fields are chosen.
                return;
            }

            // Empty it because we will be resetting it
            cboDefault.Items.Clear();

            // Cache the QueryDef
            IQueryDef queryDef = ((IFeatureWorkspace)m_pWorkspace).CreateQueryDef();
            queryDef.Tables = cboTable.Text;
            // The order of these two names decides that row value 0 is the display text and value
            // 1 is the store text.
            queryDef.SubFields = cboDisplayField.Text + "," + cboStoreField.Text;

            // Loop through each row
            ICursor distinctCursor = queryDef.Evaluate();
            IRow currentRow;
            while ((currentRow = distinctCursor.NextRow()) != null)
            {
                cboDefault.Items.Add(new FieldPair(currentRow.get_Value(0).ToString(), currentRow.get_Value(1).ToString()));
            }
        }

        private void cboDisplayField_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The list is rebuilt before the config is written. Both steps also run when the
            // selection is changed from code in Initialize or cboTable_SelectedIndexChanged.
            UpdateDefaultValueList();

            // Set the display field, if exists
            if (m_pContainerConfig != null)
            {
                m_pContainerConfig.set_TableListDisplayField(m_iIndex, cboDisplayField.Text);
            }
        }

        private void cboStoreField_SelectedIndexChanged(object sender, EventArgs e)
        {
            UpdateDefaultValueList();

            // Set the storage field, if exists
            if (m_pContainerConfig != null)
            {
                m_pContainerConfig.set_TableListStoreField(m_iIndex, cboStoreField.Text);
            }
        }

        private void cboDefault_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Make sure an item is selected
            if (cboDefault.SelectedItem == null)
            {
                return;
            }

            // Set the default
            if (m_pContainerConfig != null)
            {
                // Only the Store half of the pair is saved. Initialize later matches the default
                // by this same Store text.
                m_pContainerConfig.set_DefaultValue(m_iIndex, ((FieldPair)cboDefault.SelectedItem).Store);
            }
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // Only designer components are disposed. The workspace and config references are left
            // as they are.
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(TableListControl));
            this.cboDefault = new System.Windows.Forms.ComboBox();
            this.lblDefault = new System.Windows.Forms.Label();
            this.cboTable = new System.Windows.Forms.ComboBox();
            this.lblTable = new System.Windows.Forms.Label();
            this.cboDisplayField = new System.Windows.Forms.ComboBox();
            this.lblDisplayField = new System.Windows.Forms.Label();
            this.cboStoreField = new System.Windows.Forms.ComboBox();
            this.lblStoreField = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // cboDefault
            // 
            this.cboDefault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            resources.ApplyResources(this.cboDefault, "cboDefault");
            this.cboDefault.FormattingEnabled = true;
            this.cboDefault.Name = "cboDefault";
            this.cboDefault.Sorted = true;
            this.cboDefault.SelectedIndexChanged += new System.EventHandler(this.cboDefault_SelectedIndexChanged);
            // 
            // lblDefault
            // 
            resources.ApplyResources(this.lblDefault, "lblDefault");
            this.lblDefault.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblDefault.Name = "lblDefault";
            // 
            // cboTable
            // 
            this.cboTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            resources.ApplyResources(this.cboTable, "cboTable");
            this.cboTable.FormattingEnabled = true;
            this.cboTable.Name = "cboTable";
            this.cboTable.Sorted = true;
            this.cboTable.SelectedIndexChanged += new System.EventHandler(this.cboTable_SelectedIndexChanged);
            // 
            // lblTable
            // 
            resources.ApplyResources(this.lblTable, "lblTable");
            this.lblTable.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblTable.Name = "lblTable";
            // 
            // cboDisplayField
            // 
            this.cboDisplayField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            resources.ApplyResources(this.cboDisplayField, "cboDisplayField");
            this.cboDisplayField.FormattingEnabled = true;
            this.cboDisplayField.Name = "cboDisplayField";
            this.cboDisplayField.SelectedIndexChanged += new System.EventHandler(this.cboDisplayField_SelectedIndexChanged);
            // 
            // lblDisplayField
            // 
            resources.ApplyResources(this.lblDisplayField, "lblDisplayField");
            this.lblDisplayField.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblDisplayField.Name = "lblDisplayField";
            // 
            // cboStoreField
            // 
            this.cboStoreField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            resources.ApplyResources(this.cboStoreField, "cboStoreField");
            this.cboStoreField.FormattingEnabled = true;
            this.cboStoreField.Name = "cboStoreField";
            this.cboStoreField.SelectedIndexChanged += new System.EventHandler(this.cboStoreField_SelectedIndexChanged);
            // 
            // lblStoreField
            // 
            resources.ApplyResources(this.lblStoreField, "lblStoreField");
            this.lblStoreField.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblStoreField.Name = "lblStoreField";
            // 
            // TableListControl
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.cboStoreField);
            this.Controls.Add(this.lblStoreField);
            this.Controls.Add(this.cboDisplayField);
            this.Controls.Add(this.lblDisplayField);
            this.Controls.Add(this.cboTable);
            this.Controls.Add(this.lblTable);
            this.Controls.Add(this.cboDefault);
            this.Controls.Add(this.lblDefault);
            this.Name = "TableListControl";
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
