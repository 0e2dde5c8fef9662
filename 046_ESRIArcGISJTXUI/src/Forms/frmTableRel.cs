/*
 * Shows a modal dialog that adds or edits an extended property table relationship in the JTX
 * configuration. The ShowDialog overload fills the cardinality and display-type lists, then sets
 * up one of two modes. In add mode the user picks a table and link field and OK creates the
 * relationship. In edit mode the table and link field are fixed, and each listed field's display
 * type is written to the relationship at once. The settings control for that type then fills
 * pnlProperty. m_relationship is shared by every handler and also tells them which mode is active.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.ExtendedPropControls;
using Resources = ESRI.ArcGIS.JTXUI.Properties.Resources;

namespace ESRI.ArcGIS.JTX.Forms
{
    /// <summary>
    /// An extended property table: its name, the table and the field of it that holds the job ID (chosen when the table
    /// is added), and its cardinality. A stored table lists its fields: each gets a display type, and the settings of
    /// that type (defaults, filters, table lists) are made in the matching extended property control, which stores them
    /// as they change. An empty name, and a table that is an extended property table already, are refused.
    /// </summary>
    internal class frmTableRel : Form
    {
        private IJTXDatabase m_db;
        /// <summary>
        /// Null in add mode until OK creates the relationship; in edit mode it is the relationship
        /// passed in.
        /// </summary>
        private IJTXTableRelationship m_relationship;
        /// <summary>
        /// True while lstFields_SelectedIndexChanged selects the stored display type, so
        /// cboDisplayType_SelectedIndexChanged does not write that selection back.
        /// </summary>
        private bool m_loading;
        private Label lblName, lblTable, lblLinkField, lblCardinality, lblFields, lblDisplayType;
        private TextBox txtName;
        private ComboBox cboTable, cboLinkField, cboCardinality, cboDisplayType;
        private ListBox lstFields;
        private Panel pnlProperty;
        private Button cmdOK, cmdCancel;

        public frmTableRel()
        {
            InitializeComponent();
        }

        public DialogResult ShowDialog(IJTXDatabase database, IJTXTableRelationship tableRelationship)
        {
            m_db = database;
            m_relationship = tableRelationship;
            // Item order matters: index 0 is one-to-one and index 1 is one-to-many, matching the
            // indexes set below.
            cboCardinality.Items.Add(new DisplayItem<esriRelCardinality>(Resources.CardinalityLabelOneToOne, esriRelCardinality.esriRelCardinalityOneToOne));
            cboCardinality.Items.Add(new DisplayItem<esriRelCardinality>(Resources.CardinalityLabelOneToMany, esriRelCardinality.esriRelCardinalityOneToMany));
            foreach (var type in new[] {
                new DisplayItem<jtxExtendedPropertiesDisplayType>(Resources.DisplayTypeText, jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeText),
                new DisplayItem<jtxExtendedPropertiesDisplayType>(Resources.DisplayTypeDate, jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeDate),
                new DisplayItem<jtxExtendedPropertiesDisplayType>(Resources.DisplayTypeDomain, jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeDomain),
                new DisplayItem<jtxExtendedPropertiesDisplayType>(Resources.DisplayTypeFile, jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeFile),
                new DisplayItem<jtxExtendedPropertiesDisplayType>(Resources.DisplayTypeFolder, jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeFolder),
                new DisplayItem<jtxExtendedPropertiesDisplayType>(Resources.DisplayTypeTableList, jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeTableList),
                new DisplayItem<jtxExtendedPropertiesDisplayType>(Resources.DisplayTypeMultilevelTableList, jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeMultipleTableList) })
                cboDisplayType.Items.Add(type);
            // In add mode the table list comes from the JTX workspace. OK stays disabled until a
            // table is picked. The field list and display types stay disabled because no
            // relationship exists yet.
            if (tableRelationship == null)
            {
                IEnumDatasetName names = database.JTXWorkspace.get_DatasetNames(esriDatasetType.esriDTTable);
                for (IDatasetName name = names.Next(); name != null; name = names.Next())
                    cboTable.Items.Add(name.Name);
                cboCardinality.SelectedIndex = 0;
                cmdOK.Enabled = lstFields.Enabled = cboDisplayType.Enabled = false;
            }
            else
            {
                IJTXAuxContainerConfig2 config = (IJTXAuxContainerConfig2)tableRelationship;
                txtName.Text = tableRelationship.Name;
                cboTable.Items.Add(tableRelationship.TableName);
                cboLinkField.Items.Add(tableRelationship.LinkField);
                // m_relationship is already set, so the table change event fired here returns
                // early and the single link field item is kept.
                cboTable.SelectedIndex = cboLinkField.SelectedIndex = 0;
                cboTable.Enabled = cboLinkField.Enabled = false;
                // Any cardinality other than one-to-one maps to index 1.
                cboCardinality.SelectedIndex = tableRelationship.Cardinality == esriRelCardinality.esriRelCardinalityOneToOne ? 0 : 1;
                // Fields are listed in the configuration's order, so a list index is also the
                // field index passed to get_DisplayType and Initialize.
                for (int i = 0; i < config.Count; i++)
                    lstFields.Items.Add(config.get_FieldName(i));
                // Selecting the first field fires lstFields_SelectedIndexChanged, which loads that
                // field's display type and settings control.
                if (lstFields.Items.Count > 0)
                    lstFields.SelectedIndex = 0;
            }
            return ShowDialog();
        }

        /// <summary>Lists the fields of the table chosen as link fields, the job ID field first chosen.</summary>
        private void cboTable_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Only add mode lists link fields. Edit mode keeps the single stored field.
            if (m_relationship != null)
                return;
            cboLinkField.Items.Clear();
            IFields fields = ((IFeatureWorkspace)m_db.JTXWorkspace).OpenTable((string)cboTable.SelectedItem).Fields;
            for (int i = 0; i < fields.FieldCount; i++)
                cboLinkField.Items.Add(fields.get_Field(i).Name);
            // FindStringExact returns -1 when no field is named JOB_ID, and Math.Max turns that
            // into the first field. For example, [OBJECTID, NAME, JOB_ID] selects 2, and
            // [OBJECTID, NAME] selects 0.
            cboLinkField.SelectedIndex = Math.Max(0, cboLinkField.FindStringExact("JOB_ID"));
            cmdOK.Enabled = true;
        }

        /// <summary>Shows the display type of the field chosen.</summary>
        private void lstFields_SelectedIndexChanged(object sender, EventArgs e)
        {
            // SelectedIndex is -1 while no field is selected, and there is nothing to show.
            if (lstFields.SelectedIndex < 0)
                return;
            jtxExtendedPropertiesDisplayType type = ((IJTXAuxContainerConfig2)m_relationship).get_DisplayType(lstFields.SelectedIndex);
            m_loading = true;
            // Text is the fallback if the stored type matches no item. Setting it before the loop
            // means an unmatched type still leaves a valid selection.
            cboDisplayType.SelectedIndex = 0;
            for (int i = 0; i < cboDisplayType.Items.Count; i++)
            {
                if (((DisplayItem<jtxExtendedPropertiesDisplayType>)cboDisplayType.Items[i]).Value == type)
                    cboDisplayType.SelectedIndex = i;
            }
            m_loading = false;
            // Called directly because the display type event was suppressed while m_loading was
            // set.
            ShowProperty();
        }

        /// <summary>Stores the display type chosen for the field and shows its settings.</summary>
        private void cboDisplayType_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Without the m_loading check, the fallback to index 0 above would store Text over the
            // field's real type before the loop found it.
            if (m_loading || lstFields.SelectedIndex < 0)
                return;
            ((IJTXAuxContainerConfig2)m_relationship).set_DisplayType(lstFields.SelectedIndex, ((DisplayItem<jtxExtendedPropertiesDisplayType>)cboDisplayType.SelectedItem).Value);
            ShowProperty();
        }

        /// <summary>Puts the extended property control of the field's display type (none for text) in the panel.</summary>
        private void ShowProperty()
        {
            // The controls are copied out first so they can still be disposed after Clear empties
            // the collection.
            Control[] shown = new Control[pnlProperty.Controls.Count];
            pnlProperty.Controls.CopyTo(shown, 0);
            pnlProperty.Controls.Clear();
            foreach (Control old in shown)
                old.Dispose();
            Control control;
            // Text has no settings control, so the default case leaves the panel empty.
            switch (((DisplayItem<jtxExtendedPropertiesDisplayType>)cboDisplayType.SelectedItem).Value)
            {
                case jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeDate: control = new DateControl(); break;
                case jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeDomain: control = new DomainControl(); break;
                case jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeFile: control = new FileControl(); break;
                case jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeFolder: control = new FolderControl(); break;
                case jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeTableList: control = new TableListControl(); break;
                case jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeMultipleTableList: control = new MultiLevelTableListControl(); break;
                default: return;
            }
            // The control gets the workspace, the relationship and the field index. It stores its
            // own settings as they change, so OK does not save them.
            try
            {
                ((IExtendedPropertyConfiguration)control).Initialize(m_db.JTXWorkspace, (IJTXAuxContainerConfig)m_relationship, lstFields.SelectedIndex);
                control.Dock = DockStyle.Fill;
                pnlProperty.Controls.Add(control);
            }
            catch (Exception ex)
            {
                // A control that failed to initialise is disposed instead of being added.
                control.Dispose();
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            IJTXConfigurationEdit2 config = (IJTXConfigurationEdit2)m_db.ConfigurationManager;
            if (txtName.Text.Trim().Length == 0)
            {
                MessageBox.Show(Resources.SpecifyName);
                return;
            }
            // Only a new relationship is checked, by table name. An edit keeps its table and so
            // cannot clash.
            if (m_relationship == null && ((IJTXConfiguration2)config).GetTableRelationship((string)cboTable.SelectedItem) != null)
            {
                MessageBox.Show(Resources.ErrorRelationshipExists, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            try
            {
                // The relationship is created only after both checks pass. It uses the selected
                // table and link field.
                if (m_relationship == null)
                    m_relationship = config.AddTableRelationship((string)cboTable.SelectedItem, (string)cboLinkField.SelectedItem);
                IJTXTableRelationshipConfig relationship = (IJTXTableRelationshipConfig)m_relationship;
                relationship.Name = txtName.Text.Trim();
                relationship.Cardinality = ((DisplayItem<esriRelCardinality>)cboCardinality.SelectedItem).Value;
                // Store saves the name and cardinality. Display types and control settings were
                // already written as they changed.
                relationship.Store();
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                // The dialog stays open on failure because DialogResult is not set.
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmTableRel));
            lblName = new Label { Name = "lblName" };
            txtName = new TextBox { Name = "txtName" };
            lblTable = new Label { Name = "lblTable" };
            cboTable = new ComboBox { Name = "cboTable", DropDownStyle = ComboBoxStyle.DropDownList, Sorted = true };
            lblLinkField = new Label { Name = "lblLinkField" };
            cboLinkField = new ComboBox { Name = "cboLinkField", DropDownStyle = ComboBoxStyle.DropDownList };
            lblCardinality = new Label { Name = "lblCardinality" };
            cboCardinality = new ComboBox { Name = "cboCardinality", DropDownStyle = ComboBoxStyle.DropDownList };
            lblFields = new Label { Name = "lblFields" };
            lstFields = new ListBox { Name = "lstFields" };
            lblDisplayType = new Label { Name = "lblDisplayType" };
            cboDisplayType = new ComboBox { Name = "cboDisplayType", DropDownStyle = ComboBoxStyle.DropDownList };
            pnlProperty = new Panel { Name = "pnlProperty" };
            cmdOK = new Button { Name = "cmdOK" };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblName, txtName, lblTable, cboTable, lblLinkField, cboLinkField, lblCardinality, cboCardinality, lblFields, lstFields, lblDisplayType, cboDisplayType, pnlProperty, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            cboTable.SelectedIndexChanged += cboTable_SelectedIndexChanged;
            lstFields.SelectedIndexChanged += lstFields_SelectedIndexChanged;
            cboDisplayType.SelectedIndexChanged += cboDisplayType_SelectedIndexChanged;
            cmdOK.Click += cmdOK_Click;
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmTableRel";
            ResumeLayout(false);
        }
    }
}
