/*
 * Lets a user pick one stored value from a table by narrowing through several display fields in
 * turn, with one dropdown per field. SetPropertyValue reads the table, the comma-separated display
 * fields and the store field from the aux record, builds the dropdowns through PopulateControls,
 * fills the top level with DISTINCT values and restores a saved value through SelectExisting.
 * Choosing in a non-final level runs cboItems_SelectedIndexChanged, which filters the table by
 * every choice so far and fills the next level. The final level holds display/store pairs, and its
 * handler writes the chosen store value back to the record.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using Infragistics.Win.UltraWinGrid;

namespace ESRI.ArcGIS.JTXUI.Controls
{
  /// <summary>
  /// Workspace, record, index and query are kept in fields so that the selection handlers can run
  /// their own queries later.
  /// </summary>
  public class CtrlMultiLevelTableList : UserControl, IExtendedPropertyControl
  {
    private IWorkspace m_pWorkspace;
    private IJTXAuxRecord m_pAuxRecord;
    private int m_iIndex;
    private string m_strAlias;
    private object m_data;
    private List<CtrlDropdownBase> m_pDropdowns;
    private TableListQuery m_pTableListQuery;

    private System.ComponentModel.IContainer components;
    private CtrlDropdownBase ctrlDropdownBase1;
    private GroupBox grpMultilevel;
    private FlowLayoutPanel flowLayoutPanel1;

    public CtrlMultiLevelTableList(int levels)
    {
      InitializeComponent();

      m_pDropdowns = new List<CtrlDropdownBase>();

      // The group box is sized for the requested number of levels: padding, 20 for the caption,
      // then one dropdown height plus margins per level. For example, with padding 10, height 27,
      // margin 6 and three levels: 10 + 20 + 33 * 3 = 129.
      int height = grpMultilevel.Padding.Vertical + 20
        + (ctrlDropdownBase1.Height + ctrlDropdownBase1.Margin.Vertical) * levels;
      grpMultilevel.Height = height;
      this.Height = grpMultilevel.Height + grpMultilevel.Margin.Vertical;
    }

    #region IExtendedPropertyControl Members
    public void SetPropertyValue(IWorkspace pWorkspace, IJTXAuxRecord pAuxRecord, int index)
    {
      this.Cursor = Cursors.WaitCursor;

      try
      {
        m_pWorkspace = pWorkspace;
        m_pAuxRecord = pAuxRecord;
        m_iIndex = index;
        object value = pAuxRecord.get_Data(index);
        IJTXAuxRecord2 pAuxRecord2 = (IJTXAuxRecord2)pAuxRecord;
        m_pTableListQuery = new TableListQuery(pAuxRecord2.get_TableListClass(index), pAuxRecord2.get_TableListDisplayField(index),
           pAuxRecord2.get_TableListStoreField(index));

        // Display fields are one comma-separated string, so "A,B,C" gives three levels whose field
        // names, in that order, also become the dropdowns' Tags.
        string[] displayFields = m_pTableListQuery.DisplayField.Split(',');

        PopulateControls(displayFields);

        // Only the first level is filled here; deeper levels stay empty until a choice above them
        // runs cboItems_SelectedIndexChanged.
        IQueryDef2 pQuery = ((IFeatureWorkspace)pWorkspace).CreateQueryDef() as IQueryDef2;
        pQuery.Tables = m_pTableListQuery.Table;
        pQuery.SubFields = displayFields[0];
        // With a single display field the top level is also the last, so it needs the store field.
        if (displayFields.Length == 1)
          pQuery.SubFields += "," + m_pTableListQuery.StoreField;
        pQuery.PrefixClause = "DISTINCT";
        ICursor pCursor = pQuery.Evaluate();

        int iFldIndex = pCursor.FindField(displayFields[0]);
        IRow pRow;
        while ((pRow = pCursor.NextRow()) != null)
        {
          // A NULL value becomes an empty string, which the filter treats as a blank choice.
          string value0 = pRow.get_Value(iFldIndex).ToString();
          if (displayFields.Length == 1)
            m_pDropdowns[0].cboItems.Items.Add(new FieldPair(pRow.get_Value(0), pRow.get_Value(1)));
          else
            m_pDropdowns[0].cboItems.Items.Add(value0);
        }

        // Must run after the top level is filled, because it selects existing items and depends on
        // the change handlers filling each deeper level.
        SelectExisting();

        bool canUpdate = pAuxRecord.get_CanUpdate(index);
        grpMultilevel.Enabled = canUpdate;

        string required = "";
        if (pAuxRecord.get_Required(index))
        {
          required = "*";
          grpMultilevel.ForeColor = Color.Blue;
          grpMultilevel.Font = new Font(grpMultilevel.Font, grpMultilevel.Font.Style | FontStyle.Bold);

          // Because this won't be properly sized yet if it's required and we only set the size of the control in the initial
          // ResumeLayout while the default value is non-bold...
          foreach (CtrlDropdownBase dropdown in m_pDropdowns)
          {
            dropdown.Size = ctrlDropdownBase1.Size;
            dropdown.cboItems.Left = 236;
            dropdown.cboItems.Width = dropdown.Width - dropdown.cboItems.Left - 17;
          }
        }
        // The alias keeps the "*" prefix so the handler can rebuild the same caption after each
        // selection.
        m_strAlias = required + pAuxRecord.get_PropAlias(index);

        // DBNull is shown as an empty value in the caption, e.g. "Alias (STORE_FIELD: )".
        string strValue = (DBNull.Value == pAuxRecord2.get_Data(index)) ? "" : pAuxRecord2.get_Data(index).ToString();
        grpMultilevel.Text = string.Format("{0} ({1}: {2})", m_strAlias,
          pAuxRecord2.get_TableListStoreField(index), strValue);

        m_data = pAuxRecord2.get_Data(index);
      }
      finally
      {
        this.Cursor = Cursors.Default;
      }
    }

    public bool PropertyValueIsDefined
    {
      get {
        // Only the final level counts, since only it holds a store value; a choice in an upper
        // level alone leaves the property undefined.
        return (m_pDropdowns != null && m_pDropdowns[m_pDropdowns.Count - 1] != null && m_pDropdowns[m_pDropdowns.Count - 1].cboItems.SelectedItem != null);
      }
    }

    public bool IsRequired
    {
      get { return (m_pAuxRecord.get_Required(m_iIndex)); }
    }

    public event ExtPropUpdatedEventHandler PropertyUpdated;

    private bool bNoUpdate = false;
    public bool NoUpdate
    {
      get { return bNoUpdate; }
      set { bNoUpdate = value; }
    }

    public object Data
    {
      get
      {
        return m_data;
      }
    }
    #endregion

    /// <summary>
    /// Only the final dropdown is wired here. The record is assigned before SelectExisting runs, so
    /// restored selections also reach this handler, and NoUpdate is what keeps them from being
    /// written.
    /// </summary>
    private void lastDropdown_ItemsSelectedIndexChanged(object sender, EventArgs e)
    {            
      ComboBox comboBox = (sender as CtrlDropdownBase).cboItems;
      if (m_pAuxRecord == null || !m_pAuxRecord.get_CanUpdate(m_iIndex) || comboBox.SelectedIndex < 0)
        return;

      // Final-level items are always FieldPair, so the cast takes the store value, not the
      // displayed text.
      m_data = ((FieldPair)comboBox.SelectedItem).Store;
      string strValue = (DBNull.Value == m_data) ? "" : m_data.ToString();
      grpMultilevel.Text = string.Format("{0} ({1}: {2})", m_strAlias,
        ((IJTXAuxRecord2)m_pAuxRecord).get_TableListStoreField(m_iIndex), strValue);

      if (!NoUpdate)
      {
        m_pAuxRecord.set_Data(m_iIndex, m_data);
        if (PropertyUpdated != null)
          PropertyUpdated(this, new ExtPropChangedArgs(comboBox.SelectedItem == null));
      }
    }

    private void cboItems_SelectedIndexChanged(object sender, EventArgs e)
    {
      this.Cursor = Cursors.WaitCursor;
      try
      {
        CtrlDropdownBase control = (sender as CtrlDropdownBase);
        if (control.cboItems.SelectedIndex < 0)
          return;

        // Never called for the final dropdown, so the next level always exists.
        CtrlDropdownBase nextDropdown = m_pDropdowns[control.Index + 1];

        //build string
        StringBuilder sb = new StringBuilder();
        // The filter repeats every choice from the top level down to this one, so each deeper
        // level is narrowed by all levels above it.
        for (int i = 0; i <= control.Index; i++)
        {
          string selValue = m_pDropdowns[i].cboItems.SelectedItem.ToString();
          if (string.IsNullOrEmpty(selValue))
            sb.AppendFormat("({0} IS NULL OR {0} = '') AND ", m_pDropdowns[i].Tag.ToString());
          else
            sb.AppendFormat("UPPER({0}) = UPPER('{1}') AND ", m_pDropdowns[i].Tag.ToString(), selValue.Replace("'", "''"));
        }
        // Strips the trailing " AND " (five characters) left by the loop.
        sb.Remove(sb.Length - 5, 5);

        IQueryDef2 pQuery = ((IFeatureWorkspace)m_pWorkspace).CreateQueryDef() as IQueryDef2;
        pQuery.Tables = m_pTableListQuery.Table;
        pQuery.SubFields = nextDropdown.Tag as string;
        pQuery.PrefixClause = "DISTINCT";
        pQuery.WhereClause = sb.ToString();
        // The store field is added only for the final level, which is the only one that needs
        // display/store pairs.
        if (nextDropdown.Index == m_pDropdowns.Count - 1)
          pQuery.SubFields+= "," + m_pTableListQuery.StoreField;

        ICursor pCurs = pQuery.Evaluate();

        ComboBox.ObjectCollection items = nextDropdown.cboItems.Items;
        items.Clear();
          
        IRow pRow;
        while ((pRow = pCurs.NextRow()) != null)
        {
          if (nextDropdown.Index == m_pDropdowns.Count - 1) // last field, use FieldPair
            items.Add(new FieldPair(pRow.get_Value(0), pRow.get_Value(1)));
          else
            items.Add(pRow.get_Value(0).ToString());
        }

        // A single match is selected at once and the method returns before the clearing loop
        // below.
        if (items.Count == 1)
        {
          nextDropdown.cboItems.SelectedIndex = 0;
          return;
        }
        // Levels below the refilled one are cleared because their items were built from the
        // previous choice.
        for (int i = nextDropdown.Index + 1; i < m_pDropdowns.Count; i++)
        {
          m_pDropdowns[i].cboItems.Items.Clear();
        }
      }
      finally
      {
        this.Cursor = Cursors.Default;
      }
    }

    private void PopulateControls(string[] displayFields)
    {
      // Layout is suspended while dropdowns are added and resumed in finally, even if an exception
      // is thrown.
      grpMultilevel.SuspendLayout();
      try
      {
        ctrlDropdownBase1.Width = flowLayoutPanel1.Width - 3;
        ctrlDropdownBase1.cboItems.Width = ctrlDropdownBase1.Width - ctrlDropdownBase1.cboItems.Left - 17;
        ctrlDropdownBase1.lblPropertyName.Text = displayFields[0];
        ctrlDropdownBase1.Tag = displayFields[0];
        // The designer's dropdown is level 0; when it is the only level it gets the final-level
        // handler.
        if (displayFields.Length == 1)
          ctrlDropdownBase1.ItemsSelectedIndexChanged += new EventHandler(lastDropdown_ItemsSelectedIndexChanged);
        else
          ctrlDropdownBase1.ItemsSelectedIndexChanged += new EventHandler(cboItems_SelectedIndexChanged);
        m_pDropdowns.Add(ctrlDropdownBase1);

        for (int i = 1; i < displayFields.Length; i++)
        {
          CtrlDropdownBase dropdown = new CtrlDropdownBase();
          if (i == displayFields.Length - 1)
            dropdown.ItemsSelectedIndexChanged += new EventHandler(lastDropdown_ItemsSelectedIndexChanged);
          else
            dropdown.ItemsSelectedIndexChanged += new EventHandler(cboItems_SelectedIndexChanged);

          dropdown.lblPropertyName.Text = displayFields[i];
          dropdown.Tag = displayFields[i];
          dropdown.Size = ctrlDropdownBase1.Size;
          ctrlDropdownBase1.cboItems.Width = ctrlDropdownBase1.Width - ctrlDropdownBase1.cboItems.Left - 17;
          // Index tells cboItems_SelectedIndexChanged which level fired and which one to fill
          // next.
          dropdown.Index = i;
          flowLayoutPanel1.Controls.Add(dropdown);
          m_pDropdowns.Add(dropdown);
        }
      }
      finally
      {
        grpMultilevel.ResumeLayout(true);
      }
    }

    private void SelectExisting()
    {
      object existingValue = m_pAuxRecord.get_Data(m_iIndex);
      if (DBNull.Value != existingValue)
      {
        // Looks up the saved store value with a case-insensitive match and doubled quotes, as in
        // the level filters.
        string whereClause = string.Format("UPPER({0}) = UPPER('{1}')", m_pTableListQuery.StoreField, existingValue.ToString().Replace("'", "''"));

        StringBuilder fields = new StringBuilder();
        for (int i = 0; i < m_pDropdowns.Count; i++)
        {
          fields.AppendFormat("{0},", m_pDropdowns[i].Tag.ToString());
        }
        // Drops the trailing comma, so "A,B,C," becomes "A,B,C", giving one column per level in
        // level order.
        fields.Remove(fields.Length - 1, 1);

        IQueryDef pQuery = ((IFeatureWorkspace)m_pWorkspace).CreateQueryDef();
        pQuery.Tables = m_pTableListQuery.Table;
        pQuery.SubFields = fields.ToString();
        pQuery.WhereClause = whereClause;
        IRow pRow = pQuery.Evaluate().NextRow();
        if (pRow != null)
        {
          // Upper levels hold plain strings and are matched by text; each assignment takes only if
          // that text is already among the combo's items.
          for (int i = 0; i < m_pDropdowns.Count - 1; i++)
          {
            m_pDropdowns[i].cboItems.SelectedItem = pRow.get_Value(i).ToString();
          }

          ComboBox combo = m_pDropdowns[m_pDropdowns.Count - 1].cboItems;
          foreach (FieldPair pair in combo.Items)
          {
            // Store values are compared as strings, so a numeric store value matches the record's
            // value by its text form.
            if (pair != null && (pair.Store).ToString() == existingValue.ToString())
            {
              combo.SelectedItem = pair;
              return;
            }
          }
        }
      }
    }

    protected override void Dispose(bool disposing)
    {
      if (disposing && components != null)
        components.Dispose();
      base.Dispose(disposing);
    }

    private void InitializeComponent()
    {
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CtrlMultiLevelTableList));
      this.grpMultilevel = new GroupBox();
      this.flowLayoutPanel1 = new FlowLayoutPanel();
      this.ctrlDropdownBase1 = new CtrlDropdownBase();
      this.grpMultilevel.SuspendLayout();
      this.flowLayoutPanel1.SuspendLayout();
      this.SuspendLayout();
      // 
      // grpMultilevel
      // 
      resources.ApplyResources(this.grpMultilevel, "grpMultilevel");
      this.grpMultilevel.Controls.Add(this.flowLayoutPanel1);
      this.grpMultilevel.Name = "grpMultilevel";
      this.grpMultilevel.TabStop = false;
      // 
      // flowLayoutPanel1
      // 
      this.flowLayoutPanel1.Controls.Add(this.ctrlDropdownBase1);
      resources.ApplyResources(this.flowLayoutPanel1, "flowLayoutPanel1");
      this.flowLayoutPanel1.Name = "flowLayoutPanel1";
      // 
      // ctrlDropdownBase1
      // 
      this.ctrlDropdownBase1.Index = 0;
      resources.ApplyResources(this.ctrlDropdownBase1, "ctrlDropdownBase1");
      this.ctrlDropdownBase1.Name = "ctrlDropdownBase1";
      // 
      // CtrlMultiLevelTableList
      // 
      resources.ApplyResources(this, "$this");
      this.AutoScaleMode = AutoScaleMode.Font;
      this.Controls.Add(this.grpMultilevel);
      this.Name = "CtrlMultiLevelTableList";
      this.grpMultilevel.ResumeLayout(false);
      this.flowLayoutPanel1.ResumeLayout(false);
      this.ResumeLayout(false);
    }
  }
}
