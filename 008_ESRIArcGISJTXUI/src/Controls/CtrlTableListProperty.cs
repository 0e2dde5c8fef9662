/*
 * Shows a single dropdown of display/store pairs read from a table named by an aux record
 * property, and writes the chosen store value back to the record. SetPropertyValue loads the
 * pairs, caching them in a static dictionary shared by all instances, selects the saved value and
 * only then stores the record. cboItems_SelectedIndexChanged writes the value, and it ignores
 * changes made while the record field is unset.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using Infragistics.Win.UltraWinGrid;

namespace ESRI.ArcGIS.JTXUI.Controls
{
  internal class CtrlTableListProperty : UserControl, IExtendedPropertyControl
  {
    /// <summary>
    /// Entries are added and never removed here, so a table's rows are read at most once per
    /// matching query for the life of the process. Lookups use TableListQuery's own equality.
    /// </summary>
    private static Dictionary<TableListQuery, List<FieldPair>> m_pTableLists =
      new Dictionary<TableListQuery, List<FieldPair>>();

    private IWorkspace m_pWorkspace;
    private IJTXAuxRecord m_pAuxRecord;
    private int m_iIndex;

    private System.ComponentModel.IContainer components;
    private CtrlDropdownBase ctrlDropdownBase;

    public CtrlTableListProperty()
    {
      InitializeComponent();
    }

    private bool GetTableList(TableListQuery pQuery, out List<FieldPair> pFieldPairs)
    {
      if (m_pTableLists.ContainsKey(pQuery))
      {
        pFieldPairs = m_pTableLists[pQuery];
        return true;
      }

      pFieldPairs = null;
      return false;
    }

    #region IExtendedPropertyControl Members

    public void SetPropertyValue(IWorkspace pWorkspace, IJTXAuxRecord pAuxRecord, int index)
    {
      object value = pAuxRecord.get_Data(index);
      IJTXAuxRecord2 pAuxRecord2 = (IJTXAuxRecord2)pAuxRecord;
      TableListQuery pQuery = new TableListQuery(pAuxRecord2.get_TableListClass(index), pAuxRecord2.get_TableListDisplayField(index),
        pAuxRecord2.get_TableListStoreField(index));

      List<FieldPair> Values;
      if (!GetTableList(pQuery, out Values))
      {
        // Unlike the multi-level control, this query has no DISTINCT, so each row gives one pair,
        // with the display value first and the store value second.
        IQueryDef pCursor = ((IFeatureWorkspace)pWorkspace).CreateQueryDef();
        pCursor.Tables = pAuxRecord2.get_TableListClass(index);
        pCursor.SubFields = pAuxRecord2.get_TableListDisplayField(index) + "," + pAuxRecord2.get_TableListStoreField(index);
        ICursor pCurs = pCursor.Evaluate();

        Values = new List<FieldPair>();
        IRow pRow;
        while ((pRow = pCurs.NextRow()) != null)
        {
          Values.Add(new FieldPair(pRow.get_Value(0), pRow.get_Value(1)));
        }
        m_pTableLists.Add(pQuery, Values);
      }

      m_pAuxRecord = null;
      ctrlDropdownBase.cboItems.Items.Clear();
      // Items are rebuilt from the list on each call, and the saved value is matched against store
      // values by their text form.
      for (int i = 0; i < Values.Count; i++)
      {
        ctrlDropdownBase.cboItems.Items.Add(Values[i]);
        // m_pAuxRecord is unset until the end of the load, so the change handler fired by this
        // selection returns without writing.
        if (DBNull.Value != value && (Values[i].Store).ToString() == pAuxRecord.get_Data(index).ToString())
            ctrlDropdownBase.cboItems.SelectedIndex = i;
      }

      bool canUpdate = pAuxRecord.get_CanUpdate(index);
      ctrlDropdownBase.cboItems.Enabled = canUpdate;

      string required = "";
      if (pAuxRecord.get_Required(index))
      {
        required = "*";
        ctrlDropdownBase.lblPropertyName.ForeColor = Color.Blue;
        ctrlDropdownBase.lblPropertyName.Font = new Font(ctrlDropdownBase.lblPropertyName.Font, ctrlDropdownBase.lblPropertyName.Font.Style | FontStyle.Bold);
      }
      ctrlDropdownBase.lblPropertyName.Text = required + pAuxRecord.get_PropAlias(index);

      // Assigned last so that later user changes pass the handler's guard.
      m_pWorkspace = pWorkspace;
      m_pAuxRecord = pAuxRecord;
      m_iIndex = index;
    }

    public bool PropertyValueIsDefined
    {
      // Defined means any item is selected, whether or not that item's store value is empty.
      get { return (ctrlDropdownBase.cboItems.SelectedItem != null); }
    }

    public bool IsRequired
    {
      get { return (m_pAuxRecord.get_Required(m_iIndex)); }
    }

    public event ExtPropUpdatedEventHandler PropertyUpdated;

    #endregion

    private void cboItems_SelectedIndexChanged(object sender, EventArgs e)
    {
      // Skips the write while loading, when editing is disabled, or when the selection was
      // cleared.
      if (m_pAuxRecord == null || !m_pAuxRecord.get_CanUpdate(m_iIndex) || ctrlDropdownBase.cboItems.SelectedIndex < 0)
        return;

      object value = ((FieldPair)ctrlDropdownBase.cboItems.SelectedItem).Store;
      m_pAuxRecord.set_Data(m_iIndex, value);

      if (PropertyUpdated != null)
        PropertyUpdated(this, new ExtPropChangedArgs(ctrlDropdownBase.cboItems.SelectedItem == null));
    }

    protected override void Dispose(bool disposing)
    {
      if (disposing && components != null)
        components.Dispose();
      base.Dispose(disposing);
    }

    private void InitializeComponent()
    {
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CtrlTableListProperty));
      this.ctrlDropdownBase = new CtrlDropdownBase();
      this.SuspendLayout();
      // 
      // ctrlDropdownBase
      // 
      resources.ApplyResources(this.ctrlDropdownBase, "ctrlDropdownBase");
      this.ctrlDropdownBase.Index = 0;
      this.ctrlDropdownBase.Name = "ctrlDropdownBase";
      this.ctrlDropdownBase.ItemsSelectedIndexChanged += new EventHandler(this.cboItems_SelectedIndexChanged);
      // 
      // CtrlTableListProperty
      // 
      resources.ApplyResources(this, "$this");
      this.AutoScaleMode = AutoScaleMode.Font;
      this.Controls.Add(this.ctrlDropdownBase);
      this.Name = "CtrlTableListProperty";
      this.ResumeLayout(false);
    }
  }
}
