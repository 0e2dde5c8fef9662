/*
 * Builds an editable view of linked records: one expandable group box holding a grid for each
 * record container whose schema has at least one field, then writes the edits back. The caller
 * sets the database, privileges and containers, then calls PopulateProperties, which builds each
 * grid through AddTable. AddTable orders the schema fields, makes columns through AddColumn and
 * fills rows through AddRow, with dropdown values read from cached domain and table-list lookups.
 * Each grid's Tag holds its container, each row's Tag holds its record and each column's Tag holds
 * the schema field index; the cell handlers use these Tags to write values into the records.
 * Deleted rows are queued, and Save applies them only after every remaining record has been
 * stored.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.CatalogUI;
using Infragistics.Win.UltraWinGrid;
using ESRI.ArcGIS.JTX.CommonUtilities;
using Infragistics.Win.UltraWinEditors;
using ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI.Controls
{
  /// <summary>
  /// A plain Control whose child controls are all created at run time, apart from the row context
  /// menu.
  /// </summary>
  public class CtrlLinkedPropertyPanel : System.Windows.Forms.Control
  {
    /// <summary>
    /// Supplies the workspace for domain and table-list queries and the logger for editor failures;
    /// SetDatabase must set it before PopulateProperties runs.
    /// </summary>
    private IJTXDatabase m_pDatabase;
    /// <summary>
    /// Set by cell edits, row adds and row deletes; cleared by PopulateProperties and by a Save
    /// that completes.
    /// </summary>
    private bool m_bDirty;
    /// <summary>
    /// Both privilege flags must be true for AddTable to attach the edit and context-menu handlers,
    /// and for AddColumn to leave columns writable.
    /// </summary>
    private bool m_bHasLinkedPrivileges;
    private bool m_bHasOwnershipPrivileges;

    private System.ComponentModel.IContainer components;
    private System.Windows.Forms.ContextMenuStrip rowContextMenu;
    private System.Windows.Forms.ToolStripMenuItem menuItemDelete;
    private System.Windows.Forms.ToolStripMenuItem menuItemAdd;

    /// <summary>
    /// Kept in the order the containers were added; PopulateProperties reads the list from its end.
    /// </summary>
    private List<IJTXAuxRecordContainer> m_pAuxRecordContainers = new List<IJTXAuxRecordContainer>();
    private object m_pDisplayProperty = "";
    /// <summary>
    /// Holds every splitter and group box AddTable creates; Count reports its size.
    /// </summary>
    private List<System.Windows.Forms.Control> m_pAddedControls = new List<System.Windows.Forms.Control>();
    /// <summary>
    /// Holds grids in creation order; Save and Clear walk this list.
    /// </summary>
    private List<UltraGrid> m_pAddedTables = new List<UltraGrid>();
    /// <summary>
    /// Reset to 10 by PopulateProperties and grown by each grid's height plus 30 in AddTable.
    /// </summary>
    private int m_iYPosition = 0;
    /// <summary>
    /// TableListQuery does not override equality, so two queries with the same fields are different
    /// keys; lookups go through GetTableList, which compares the fields instead of calling
    /// ContainsKey.
    /// </summary>
    private Dictionary<TableListQuery, List<FieldPair>> m_pTableLists = new Dictionary<TableListQuery, List<FieldPair>>();
    /// <summary>
    /// Caches coded-value domains so a domain is fetched from the workspace at most once per name.
    /// </summary>
    private Dictionary<string, ICodedValueDomain> m_pDomains = new Dictionary<string, ICodedValueDomain>();
    /// <summary>
    /// Rows removed in a grid are held here, and their records are deleted from their containers
    /// only when Save runs.
    /// </summary>
    private List<PendingDelete> m_pPendingDeletes = new List<PendingDelete>();
    /// <summary>
    /// Defaults to true. It is read when columns are built and when the context menu opens, so
    /// changing it after PopulateProperties affects only the menu.
    /// </summary>
    private bool m_bCanUpdate = true;

    public CtrlLinkedPropertyPanel()
    {
      InitializeComponent();
    }
    /// <summary>
    /// Write-only. AddTable and AddColumn read it while building, so it must be set before
    /// PopulateProperties to affect handlers and read-only columns.
    /// </summary>
    public bool HasOwnershipPrivileges
    {
      set { m_bHasOwnershipPrivileges = value; }
    }
    public bool CanUpdate
    {
      set { m_bCanUpdate = value; }
    }
    /// <summary>
    /// Reads the linked-properties privilege once here, so a change to the user's privileges takes
    /// effect only on the next call.
    /// </summary>
    public void SetDatabase(IJTXDatabase pDB)
    {
      m_pDatabase = pDB;
      m_bHasLinkedPrivileges = ConfigurationCache.CurrentUserHasPrivilege(Constants.PRIV_MANAGE_LINKED_PROPS);
    }

    public void ClearAuxRecordContainers()
    {
      m_pAuxRecordContainers.Clear();
    }
    public void AddAuxRecordContainer(IJTXAuxRecordContainer pAuxRecordContainer)
    {
      m_pAuxRecordContainers.Add(pAuxRecordContainer);
    }

    public bool IsDirty
    {
      get { return m_bDirty; }
    }
    /// <summary>
    /// Empties the panel's child controls and the pending deletes, then builds grids from the last
    /// container back to the first.
    /// </summary>
    public void PopulateProperties()
    {
      Controls.Clear();
      m_pPendingDeletes.Clear();
      m_iYPosition = 10;
      // The first pass takes the last container and is the only one given true, so its group box
      // fills the remaining space while the others dock to the top. If that container has no
      // fields it is skipped, and no group box gets Fill.
      for (int i = m_pAuxRecordContainers.Count - 1; i >= 0; i--)
      {
        IJTXAuxRecordContainer pJTXAuxRecordContainer = m_pAuxRecordContainers[i];
        if (((IJTXAuxRecordContainerSchema)pJTXAuxRecordContainer).Count > 0)
        {
          AddTable(pJTXAuxRecordContainer, i == m_pAuxRecordContainers.Count - 1);
        }
      }
      m_bDirty = false;
    }
    /// <summary>
    /// Validates required fields, stores every tagged record and then applies queued deletes. Any
    /// failure during storing is rethrown with the index of the row being stored.
    /// </summary>
    public void Save()
    {
      Focus();
      string currRow = "<none>";
      try
      {
        // A required field that is null or DBNull stops Save before anything is stored or deleted.
        // The row is selected and m_bDirty stays set.
        try
        {
          for (int i = 0; i < m_pAddedTables.Count; i++)
          {
            UltraGrid pTableGrid = m_pAddedTables[i];
            for (int iRow = 0; iRow < pTableGrid.Rows.Count; iRow++)
            {
              UltraGridRow pGridRow = pTableGrid.Rows[iRow];
              if (pGridRow.Tag != null)
              {
                IJTXAuxRecord pAuxRecord = (IJTXAuxRecord)pGridRow.Tag;
                IJTXAuxRecord2 pAuxRecord2 = (IJTXAuxRecord2)pAuxRecord;
                for (int j = 0; j < pAuxRecord.Count; j++)
                {
                  if (pAuxRecord2.get_Required(j) == true)//required
                  {
                    if ((pAuxRecord2.get_Data(j) == System.DBNull.Value) || (null == pAuxRecord2.get_Data(j)))//null
                    {
                      MessageBox.Show(Properties.Resources.ExtPropFieldsRequiredError, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                      pGridRow.Selected = true;
                      return;
                    }
                  }
                }
              }
            }
          }
        }
        catch (Exception)
        {
        }
        for (int i = 0; i < m_pAddedTables.Count; i++)
        {
          UltraGrid pTableGrid = m_pAddedTables[i];
          // Leaves any update batch on the grid and commits the active cell's edit without
          // cancelling it, so AfterCellUpdate can copy that value into its record before Store is
          // called.
          pTableGrid.EndUpdate();
          if (pTableGrid.ActiveCell != null && pTableGrid.ActiveCell.EditorResolved != null)
            pTableGrid.ActiveCell.EditorResolved.ExitEditMode(false, true);

          for (int iRow = 0; iRow < pTableGrid.Rows.Count; iRow++)
          {
            currRow = iRow.ToString();
            UltraGridRow pGridRow = pTableGrid.Rows[iRow];
            if (pGridRow.Tag != null)
            {
              IJTXAuxRecord pAuxRecord = (IJTXAuxRecord)pGridRow.Tag;
              pAuxRecord.Store();
            }
          }
          currRow = "<none>";
        }
        // Deletes run only after all stores have succeeded. If a store throws, the queue and the
        // dirty flag are left as they were.
        for (int i = 0; i < m_pPendingDeletes.Count; i++)
          m_pPendingDeletes[i].Container.DeleteRecord(m_pPendingDeletes[i].Record);
        m_pPendingDeletes.Clear();
        m_bDirty = false;
      }
      catch (Exception e)
      {
        throw new Exception(e.Message + " " + string.Format(Properties.Resources.Row, currRow));
      }

    }

    /// <summary>
    /// Builds one group box with its grid for a container, with columns in display order, one row
    /// per existing record, and edit handlers when the user holds both privileges.
    /// </summary>
    private void AddTable(IJTXAuxRecordContainer pAuxContainer, bool bIsLast)
    {
      // Maps a display order to a schema field index. Positive orders are bumped until they are
      // free: fields with orders 3, 3 and 4 get keys 3, 4 and 5. Zero or negative orders get
      // 1000000, 1000001 and so on in schema order, which places them after the numbered fields.
      SortedList<int,int> dispOrderList = new SortedList<int,int>();
      int tempDispOrder = 1000000;
      IJTXAuxRecordContainerSchema pContainerSchema = (IJTXAuxRecordContainerSchema)pAuxContainer;
      for (int j = 0; j < pContainerSchema.Count; j++)
      {
        int dispOrder = pContainerSchema.get_DisplayOrder(j);
        if (dispOrder > 0)
        { 
          while (dispOrderList.ContainsKey(dispOrder))
            dispOrder++;
          dispOrderList.Add(dispOrder, j);
        }
        else
        { 
          dispOrderList.Add(tempDispOrder, j);
          tempDispOrder++;
        }
      }
      // A splitter goes before every group box except when m_pAddedTables is still empty.
      if (m_pAddedTables.Count > 0)
      {
        Splitter splitter = new Splitter();
        splitter.Height = 5;
        splitter.Dock = DockStyle.Top;
        Controls.Add(splitter);
        m_pAddedControls.Add(splitter);
      }

      Infragistics.Win.Misc.UltraExpandableGroupBox pExpandableGroupBox = new Infragistics.Win.Misc.UltraExpandableGroupBox();
      pExpandableGroupBox.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007;
      if(bIsLast)
        pExpandableGroupBox.Dock = DockStyle.Fill;
      else
        pExpandableGroupBox.Dock = DockStyle.Top;
      pExpandableGroupBox.Text = pAuxContainer.TableAlias;
      Controls.Add(pExpandableGroupBox);
      m_pAddedControls.Add(pExpandableGroupBox);

      UltraGrid pTableGrid = new UltraGrid();
      UltraGridBand band = new UltraGridBand("Band 0", -1);
      pTableGrid.DisplayLayout.BandsSerializer.Add(band);
      pTableGrid.Dock = DockStyle.Fill;
      pTableGrid.Location = new System.Drawing.Point(0, 0);
      // Without a panel the group box stays in place but gets no grid, no columns and no rows.
      if (pExpandableGroupBox.Panel == null)
        return;
      pTableGrid.Size = new System.Drawing.Size(pExpandableGroupBox.Panel.Width, pExpandableGroupBox.Panel.Height);
      pExpandableGroupBox.Height = 200;
      pExpandableGroupBox.Panel.Controls.Add(pTableGrid);
      m_pAddedTables.Add(pTableGrid);
      pTableGrid.Anchor = (System.Windows.Forms.AnchorStyles.Right | (System.Windows.Forms.AnchorStyles.Left | (System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Top)));
      m_iYPosition += pTableGrid.Height + 30;
      // The grid is bound to an empty DataTable first, so AddColumn can add each DataColumn and
      // then find the band column the grid created for it under the same name.
      DataTable pTable = new DataTable();
      pTableGrid.DataSource = pTable;
      foreach (int sorKey in dispOrderList.Keys)
      {
        int key = dispOrderList[sorKey];
        AddColumn(pTable, pTableGrid, pContainerSchema, key);
      }
      pTableGrid.Text = pAuxContainer.TableAlias;
      // menuItemAdd_Click and menuItemDelete_Click read the container back from this Tag.
      pTableGrid.Tag = pAuxContainer;

      IJTXAuxRecordSet pAuxRecordSet = pAuxContainer.GetRecords();
      // The loop index is passed as the row position, because AddRow tags grid row 'index' right
      // after adding the row to the table.
      for (int i = 0; i < pAuxRecordSet.Count; i++)
      {
        IJTXAuxRecord2 pAuxRecord = (IJTXAuxRecord2)pAuxRecordSet[i];
        AddRow(pTableGrid, pAuxRecord, i);
      }


      // Without both privileges no handler is attached, so edits neither mark the panel dirty nor
      // reach the records, and the context menu never opens.
      if (m_bHasLinkedPrivileges && m_bHasOwnershipPrivileges)
      {
        pTableGrid.CellChange += new CellEventHandler(pTableGrid_CellChange);
        pTableGrid.AfterCellUpdate += new CellEventHandler(pTableGrid_AfterCellUpdate);
        pTableGrid.MouseUp += new MouseEventHandler(pTableGrid_MouseUp);
      }
    }
    private void pTableGrid_AfterEnterEditMode(object sender, EventArgs e)
    {
    }
    private void pTableGrid_CellChange(object sender, CellEventArgs e)
    {
      m_bDirty = true;
    }
    private void pTableGrid_BeforeCellUpdate(object sender, BeforeCellUpdateEventArgs e)
    {
    }

    /// <summary>
    /// Copies the record's visible fields into a new DataRow, puts each field in the column whose
    /// Tag equals the field index, then tags the grid row with the record.
    /// </summary>
    private void AddRow(UltraGrid pUltraGrid, IJTXAuxRecord2 pAuxRecord, int index)
    {
      DataTable pTable = (DataTable)pUltraGrid.DataSource;
      DataRow pRow = pTable.NewRow();
      for (int i = 0; i < pAuxRecord.Count; i++)
      {
        // Hidden fields have no column, because AddColumn skips them as well.
        if (((IJTXAuxRecord3)pAuxRecord).get_UserVisible(i) == false)
          continue;

        int iColIndex = -1;
        // Column lookup relies on every band column carrying an int Tag, which AddColumn sets for
        // each column it adds.
        for (int j = 0; j < pUltraGrid.DisplayLayout.Bands[0].Columns.Count; j++)
        {
          if ((int)pUltraGrid.DisplayLayout.Bands[0].Columns[j].Tag == i)
          {
            iColIndex = j;
            break;
          }
        }
        if (iColIndex < 0)
          continue;

        if ((pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxString) ||
            (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxFileEntry) ||
            (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxGeoFileEntry) ||
            (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxFolderEntry) ||
            (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxInteger) ||
            (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxMultilevelTableList))
        {
          // Text-like, integer and multilevel fields show DBNull as an empty string and any other
          // value as its string form.
          if (pAuxRecord.get_Data(i) == System.DBNull.Value)
            pRow[iColIndex] = "";
          else
            pRow[iColIndex] = pAuxRecord.get_Data(i).ToString();
        }
        else if (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxDate)
        {
          // Dates keep DBNull, so the cell shows no date instead of a default one.
          if (pAuxRecord.get_Data(i) == System.DBNull.Value)
            pRow[iColIndex] = System.DBNull.Value;
          else
            pRow[iColIndex] = (DateTime)pAuxRecord.get_Data(i);
        }
        else if (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxCVDDomain)
        {
          Infragistics.Win.UltraWinEditors.UltraComboEditor pCombo = (Infragistics.Win.UltraWinEditors.UltraComboEditor)pUltraGrid.DisplayLayout.Bands[0].Columns[iColIndex].EditorComponent;
          if (pCombo != null)
          {
            // The stored value is matched against each pair's Store by string form. With no match
            // the cell stays empty, and with no editor a placeholder pair carries the raw value.
            List<FieldPair> pPairs = (List<FieldPair>)pCombo.Tag;
            for (int j = 0; j < pPairs.Count; j++)
            {
              if (pPairs[j].Store.ToString() == pAuxRecord.get_Data(i).ToString())
              {
                pRow[iColIndex] = pPairs[j];
              }
            }
          }
          else
          {
            pRow[iColIndex] = new FieldPair(Properties.Resources.UnableToDisplayDropdownEditor, pAuxRecord.get_Data(i).ToString());
          }
        }
        else if (pAuxRecord.get_DisplayType(i) == jtxExtendedPropertiesDisplayType.jtxTableList)
        {
          string strValue;
          // Unlike the domain case, DBNull is turned into an empty string before matching, so it
          // only matches a pair whose Store prints as empty.
          if (pAuxRecord.get_Data(i) != System.DBNull.Value)
            strValue = pAuxRecord.get_Data(i).ToString();
          else
            strValue = "";

          Infragistics.Win.UltraWinEditors.UltraComboEditor pCombo = (Infragistics.Win.UltraWinEditors.UltraComboEditor)pUltraGrid.DisplayLayout.Bands[0].Columns[iColIndex].EditorComponent;
          if (pCombo != null)
          {
            List<FieldPair> pPairs = (List<FieldPair>)pCombo.Tag;
            for (int j = 0; j < pPairs.Count; j++)
            {
              if (pPairs[j].Store.ToString() == strValue)
                pRow[iColIndex] = pPairs[j];
            }
          }
          else
          {
            pRow[iColIndex] = new FieldPair(Properties.Resources.UnableToDisplayDropdownEditor, pAuxRecord.get_Data(i).ToString());
          }
        }
      }
      pTable.Rows.Add(pRow);
      // The grid row at 'index' must be the one just added, so callers pass the current row count
      // (for example, 0 for the first record and 2 for a third).
      pUltraGrid.Rows[index].Tag = pAuxRecord;
    }
    /// <summary>
    /// Right-click only. Both items need the two privileges and m_bCanUpdate; Delete also needs a
    /// selected row. The grid is stored in the menu's Tag for the click handlers.
    /// </summary>
    private void pTableGrid_MouseUp(object sender, MouseEventArgs e)
    {
      if (sender is UltraGrid)
      {
        UltraGrid pGrid = (UltraGrid)sender;
        if (e.Button == System.Windows.Forms.MouseButtons.Right)
        {
          menuItemAdd.Enabled = m_bHasLinkedPrivileges && m_bHasOwnershipPrivileges && m_bCanUpdate;
          menuItemDelete.Enabled = (m_bHasLinkedPrivileges && m_bHasOwnershipPrivileges && m_bCanUpdate && pGrid.Selected.Rows.Count > 0);

          rowContextMenu.Tag = pGrid;
          rowContextMenu.Show(pGrid, e.Location);
        }
      }
    }

    /// <summary>
    /// Writes an edited cell back into the row's record, using the column Tag as the field index.
    /// This assumes the record's field order matches the schema order used to build the columns.
    /// </summary>
    private void pTableGrid_AfterCellUpdate(object sender, CellEventArgs e)
    {
      IJTXAuxRecord2 pAuxRecord = (IJTXAuxRecord2)e.Cell.Row.Tag;

      int iRecordIndex = (int)e.Cell.Column.Tag;
      jtxExtendedPropertiesDisplayType displayType = pAuxRecord.get_DisplayType(iRecordIndex);
      if (displayType == jtxExtendedPropertiesDisplayType.jtxInteger)
      {
        // An integer field with a domain name writes only the Store part of a FieldPair cell. Its
        // column is a text column, so the cell text is otherwise written as is.
        if (pAuxRecord.get_Domain(iRecordIndex) != "" && e.Cell.Value is FieldPair)
        {
          FieldPair pPair = (FieldPair)e.Cell.Value;
          pAuxRecord.set_Data(iRecordIndex, pPair.Store);
        }
        else
        {
        pAuxRecord.set_Data(iRecordIndex, e.Cell.Value);
      }
      }
      else if ((displayType == jtxExtendedPropertiesDisplayType.jtxCVDDomain) ||
               (displayType == jtxExtendedPropertiesDisplayType.jtxTableList))
      {
        FieldPair pPair = (FieldPair)e.Cell.Value;
        pAuxRecord.set_Data(iRecordIndex, pPair.Store);
      }
      else
      {
        // Dates, file paths and other text go through as the cell value, which can be null or
        // DBNull when a date is cleared.
        pAuxRecord.set_Data(iRecordIndex, e.Cell.Value);
      }
      m_bDirty = true;
    }
    /// <summary>
    /// Describes one table-list lookup: the source table, the field shown in the dropdown and the
    /// field stored in the record.
    /// </summary>
    private class TableListQuery
    {
      public string Table;
      public string DisplayField;
      public string StoreField;

      public TableListQuery(string sTable, string sDisplay, string sStore)
      {
        Table = sTable;
        DisplayField = sDisplay;
        StoreField = sStore;
      }
    }

    /// <summary>
    /// Returns a dropdown whose items are (display, store) pairs. If any argument is empty the list
    /// is empty and no query runs. Query errors propagate to AddColumn, which logs them and
    /// disables the column.
    /// </summary>
    private Infragistics.Win.UltraWinEditors.UltraComboEditor GetTableListEditor(string strTable, string strDisplay, string strStore)
    {
      List<FieldPair> pPairs;
      if ((strTable == "") || (strStore == "") || (strDisplay == ""))
        pPairs = new List<FieldPair>();
      else
      {
        // Matching queries share one cached list, so each table, display field and store field
        // combination is read from the workspace once.
        TableListQuery pQuery = new TableListQuery(strTable, strDisplay, strStore);
        if(!GetTableList(pQuery, out pPairs))
        {
          IQueryDef pQueryDef = ((IFeatureWorkspace)m_pDatabase.JTXWorkspace).CreateQueryDef();
          pQueryDef.Tables = strTable;
          // SubFields lists the display field first, so value 0 of each row is the display text
          // and value 1 is the stored value. Items keep cursor order.
          pQueryDef.SubFields = strDisplay + "," + strStore;

          ICursor pCursor = pQueryDef.Evaluate();
          pPairs = new List<FieldPair>();
          IRow pRow;
          while ((pRow = pCursor.NextRow()) != null)
          {
            pPairs.Add(new FieldPair(pRow.get_Value(0), pRow.get_Value(1)));
        }
          m_pTableLists.Add(pQuery, pPairs);
        }
      }
      Infragistics.Win.UltraWinEditors.UltraComboEditor pEditor = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
      pEditor.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
      for (int i = 0; i < pPairs.Count; i++)
      {
        pEditor.Items.Add(pPairs[i]);
      }

      // The pair list is kept in Tag so AddRow can match stored values to items.
      pEditor.Tag = pPairs;
      return pEditor;
    }
    /// <summary>
    /// Returns a dropdown of the named coded-value domain's codes, fetching the domain once and
    /// caching it. A domain that is not a coded-value domain fails the cast, and AddColumn catches
    /// that.
    /// </summary>
    private Infragistics.Win.UltraWinEditors.UltraComboEditor GetDomainEditor(string strDomainName)
    {
      ICodedValueDomain pDomain;
      if (m_pDomains.ContainsKey(strDomainName))
        pDomain = m_pDomains[strDomainName];
      else
      {
        IDomain pIDomain = ((IWorkspaceDomains)(m_pDatabase.JTXWorkspace)).get_DomainByName(strDomainName);
        pDomain = (ICodedValueDomain)pIDomain;
        m_pDomains.Add(pIDomain.Name, pDomain);
      }

      Infragistics.Win.UltraWinEditors.UltraComboEditor pEditor = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
      pEditor.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
      List<FieldPair> pPairs = new List<FieldPair>();
      for (int i = 0; i < pDomain.CodeCount; i++)
      {
        // Each pair takes the code's name and then its value, in the same order GetTableListEditor
        // passes the display and store fields.
        FieldPair pair = new FieldPair(pDomain.get_Name(i), pDomain.get_Value(i));
        pEditor.Items.Add(pair);
        pPairs.Add(pair);
      }
      pEditor.Tag = pPairs;
      return pEditor;
    }
    /// <summary>
    /// Date editor with a check button on its left. Unchecking clears the date and checking sets it
    /// to now, through the handler attached below.
    /// </summary>
    private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor GetDateTimeEditor()
    {
      Infragistics.Win.UltraWinEditors.UltraDateTimeEditor pDateTime = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
      pDateTime.DateTime = DateTime.Now;

      Infragistics.Win.UltraWinEditors.StateEditorButton pButton = new Infragistics.Win.UltraWinEditors.StateEditorButton();
      pDateTime.ButtonsLeft.Add(pButton);

      pDateTime.AfterEditorButtonCheckStateChanged += new Infragistics.Win.UltraWinEditors.EditorButtonEventHandler(pUltraDateTimeEditor_AfterEditorButtonCheckStateChanged);

      return pDateTime;
    }

    private void pUltraDateTimeEditor_Enter(object sender, System.EventArgs e)
    {
      throw (new Exception(Properties.Resources.MethodNotImplemented));
    }
    private void pUltraDateTimeEditor_BeforeDropDown(object sender, System.ComponentModel.CancelEventArgs e)
    {
      throw (new Exception(Properties.Resources.MethodNotImplemented));
    }
    private void Editor_BeforeEnterEditMode (object sender, System.ComponentModel.CancelEventArgs e)
    {
      e.Cancel = true;
    }
    /// <summary>
    /// Sets the editor's value to null when the state button is cleared, and to the current time
    /// when it is checked.
    /// </summary>
    private void pUltraDateTimeEditor_AfterEditorButtonCheckStateChanged(object sender, Infragistics.Win.UltraWinEditors.EditorButtonEventArgs e)
    {
      Infragistics.Win.DateTimeEditor pDate = (Infragistics.Win.DateTimeEditor)e.Button.Editor;
      Infragistics.Win.UltraWinEditors.StateEditorButton pButton = (Infragistics.Win.UltraWinEditors.StateEditorButton)e.Button;
      if (pButton.Checked == false)
        e.Button.Editor.Value = null;
      else
        e.Button.Editor.Value = DateTime.Now;
    }

    /// <summary>
    /// Adds the DataColumn and grid column for one schema field, choosing the column type and
    /// editor from the field's display type. Hidden fields get neither, so AddRow leaves them out.
    /// </summary>
    private void AddColumn(DataTable pTable, UltraGrid pGrid, IJTXAuxRecordContainerSchema pContainerSchema, int index)
    {
      if (((IJTXAuxRecordContainerSchema2)pContainerSchema).get_UserVisible(index) == false)
        return;
      
      jtxExtendedPropertiesDisplayType DisplayType = pContainerSchema.get_DisplayType(index);

      // Required fields get a trailing asterisk, so "Owner" shows as "Owner*". The alias is also
      // the column key, and two fields with the same alias would make DataTable.Columns.Add throw.
      string alias = pContainerSchema.get_PropAlias(index);
      if (pContainerSchema.get_Required(index))
        alias += "*";

      DataColumn pColumn = null;
      switch (DisplayType)
      {
        case jtxExtendedPropertiesDisplayType.jtxDate:
          pColumn = pTable.Columns.Add(alias, typeof(System.DateTime));
          pGrid.DisplayLayout.Bands[0].Columns[alias].EditorComponent = GetDateTimeEditor();
          break;
        case jtxExtendedPropertiesDisplayType.jtxString:
        // Integers use a string column, so AfterCellUpdate receives text unless a FieldPair is in
        // the cell.
        case jtxExtendedPropertiesDisplayType.jtxInteger:
          pColumn = pTable.Columns.Add(alias, typeof(System.String));
          pColumn.MaxLength = pContainerSchema.get_Length(index);
          pGrid.DisplayLayout.Bands[0].Columns[alias].MaxLength = pContainerSchema.get_Length(index);
          if (pContainerSchema.get_DataType(index) == esriFieldType.esriFieldTypeBlob)
            pColumn.ReadOnly = true;
          break;
        case jtxExtendedPropertiesDisplayType.jtxFileEntry:
          pColumn = pTable.Columns.Add(alias, typeof(System.String));

          Infragistics.Win.UltraWinEditors.UltraTextEditor pFileEditor = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
          Infragistics.Win.UltraWinEditors.EditorButton pButton = new Infragistics.Win.UltraWinEditors.EditorButton();
          pButton.Text = "...";
          pFileEditor.ButtonsRight.Add(pButton);
          pFileEditor.EditorButtonClick += new EditorButtonEventHandler(pFileTextEditor_EditorButtonClick);
          // Both the editor and its button carry the schema index; the click handler reads it from
          // the button to fetch that field's file filter.
          pFileEditor.Tag = index;
          pButton.Tag = index;
          pGrid.DisplayLayout.Bands[0].Columns[alias].EditorComponent = pFileEditor;
          pColumn.MaxLength = pContainerSchema.get_Length(index);
          pGrid.DisplayLayout.Bands[0].Columns[alias].MaxLength = pContainerSchema.get_Length(index);
          break;
        case jtxExtendedPropertiesDisplayType.jtxGeoFileEntry:
          pColumn = pTable.Columns.Add(alias, typeof(System.String));

          Infragistics.Win.UltraWinEditors.UltraTextEditor pGeoFileEditor = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
          Infragistics.Win.UltraWinEditors.EditorButton pGeoFileButton = new Infragistics.Win.UltraWinEditors.EditorButton();
          pGeoFileButton.Text = "...";
          pGeoFileEditor.ButtonsRight.Add(pGeoFileButton);
          pGeoFileEditor.EditorButtonClick += new EditorButtonEventHandler(pGeoFileTextEditor_EditorButtonClick);
          pGeoFileEditor.Tag = index;
          pGeoFileButton.Tag = index;
          pGrid.DisplayLayout.Bands[0].Columns[alias].EditorComponent = pGeoFileEditor;
          pColumn.MaxLength = pContainerSchema.get_Length(index);
          pGrid.DisplayLayout.Bands[0].Columns[alias].MaxLength = pContainerSchema.get_Length(index);
          break;
        case jtxExtendedPropertiesDisplayType.jtxFolderEntry:
          pColumn = pTable.Columns.Add(alias, typeof(System.String));

          Infragistics.Win.UltraWinEditors.UltraTextEditor pFolderEditor = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
          Infragistics.Win.UltraWinEditors.EditorButton pFolderButton = new Infragistics.Win.UltraWinEditors.EditorButton();
          pFolderButton.Text = "...";
          pFolderEditor.ButtonsRight.Add(pFolderButton);
          pFolderEditor.EditorButtonClick += new EditorButtonEventHandler(pFolderTextEditor_EditorButtonClick);
          pFolderEditor.Tag = index;
          pFolderButton.Tag = index;
          pGrid.DisplayLayout.Bands[0].Columns[alias].EditorComponent = pFolderEditor;
          pColumn.MaxLength = pContainerSchema.get_Length(index);
          pGrid.DisplayLayout.Bands[0].Columns[alias].MaxLength = pContainerSchema.get_Length(index);
          break;
        case jtxExtendedPropertiesDisplayType.jtxCVDDomain:
          // The column holds FieldPair objects. If the domain editor cannot be built, the failure
          // is logged and the column's cells are disabled, but the column stays.
          pColumn = pTable.Columns.Add(alias, typeof(FieldPair));
          try
          {
            pGrid.DisplayLayout.Bands[0].Columns[alias].EditorComponent = GetDomainEditor(pContainerSchema.get_Domain(index));
            pGrid.DisplayLayout.Bands[0].Columns[alias].Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList;
          }
          catch (Exception e)
          {
            m_pDatabase.LogMessage(3, 500, "Cannot add domain editor to linked property: " + e.Message);
            pGrid.DisplayLayout.Bands[0].Columns[alias].CellActivation = Activation.Disabled;
          }
          break;
        case jtxExtendedPropertiesDisplayType.jtxTableList:
          pColumn = pTable.Columns.Add(alias, typeof(FieldPair));
          try
          {
            pGrid.DisplayLayout.Bands[0].Columns[alias].EditorComponent = GetTableListEditor(pContainerSchema.get_TableListClass(index), 
                                                                                           pContainerSchema.get_TableListDisplayField(index), 
                                                                                           pContainerSchema.get_TableListStoreField(index));
            pGrid.DisplayLayout.Bands[0].Columns[alias].Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList;
          }
          catch (Exception e)
          {
            m_pDatabase.LogMessage(3, 500, "Cannot add table list editor to linked property: " + e.Message);
            pGrid.DisplayLayout.Bands[0].Columns[alias].CellActivation = Activation.Disabled;
          }
          break;
        case jtxExtendedPropertiesDisplayType.jtxMultilevelTableList:
          // No MaxLength is set here, unlike the other text-based entries; the value is chosen
          // through the dialog opened by the button.
          pColumn = pTable.Columns.Add(alias, typeof(string));
          Infragistics.Win.UltraWinEditors.UltraTextEditor pMultilevelTableListEditor = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
          Infragistics.Win.UltraWinEditors.EditorButton pMLTLButton = new Infragistics.Win.UltraWinEditors.EditorButton();
          pMLTLButton.Text = "...";
          pMultilevelTableListEditor.ButtonsRight.Add(pMLTLButton);
          pMultilevelTableListEditor.EditorButtonClick += new EditorButtonEventHandler(pMultilevelTableListEditor_EditorButtonClick);
          pMultilevelTableListEditor.Tag = index;
          pMLTLButton.Tag = index;
          pGrid.DisplayLayout.Bands[0].Columns[alias].EditorComponent = pMultilevelTableListEditor;
          break;
        default:
          pColumn = pTable.Columns.Add(alias, typeof(System.String));
          break;
      }

      // Every case above assigns pColumn, so this block runs for each visible field. The Tag links
      // the grid column to its schema index for AddRow and AfterCellUpdate.
      if (pColumn != null)
      {
        pGrid.DisplayLayout.Bands[0].Columns[alias].Tag = index;
        pGrid.DisplayLayout.Bands[0].Columns[alias].Width = 200;
        // Schema updatability is applied first, then overridden to read-only when either privilege
        // or m_bCanUpdate is missing.
        pColumn.ReadOnly = !pContainerSchema.get_CanUpdate(index);

        if ((m_bHasLinkedPrivileges == false) ||
            (m_bHasOwnershipPrivileges == false) ||
            (m_bCanUpdate == false))
          pColumn.ReadOnly = true;
      }
    }

    /// <summary>
    /// Opens a file dialog using the filter stored on the row's record for this field, and puts the
    /// chosen path into the cell's editor. Cancelling leaves the value unchanged.
    /// </summary>
    private void pFileTextEditor_EditorButtonClick(object sender, EditorButtonEventArgs e)
    {
      OpenFileDialog pDialog = new OpenFileDialog();
      int iIndex = (int)e.Button.Tag;
      UltraGridCell pCell = (UltraGridCell)e.Context;
      
      IJTXAuxRecord2 pAuxRecord = (IJTXAuxRecord2)pCell.Row.Tag;
      pDialog.Filter = pAuxRecord.get_Filter(iIndex);
      pDialog.RestoreDirectory = true;
      if (pDialog.ShowDialog() == DialogResult.OK)
      {
        e.Button.Editor.Value = pDialog.FileName;
      }
    }

    private void pGeoFileTextEditor_EditorButtonClick(object sender, EditorButtonEventArgs e)
    {
      IGxDialog pGxDialog = new GxDialogClass();
      pGxDialog.AllowMultiSelect = false;
      int iIndex = (int)e.Button.Tag;
      UltraGridCell pCell = (UltraGridCell)e.Context;

      IJTXAuxRecord2 pAuxRecord = (IJTXAuxRecord2)pCell.Row.Tag;
      // The filter text is used as a class ID for a catalog object filter. A malformed ID or a
      // failed creation is ignored, and the dialog opens with no filter.
      string CLSID = pAuxRecord.get_Filter(iIndex);
      if(CLSID != "")
      {
        IGxObjectFilter pGxObjectFilter = null;
        try
        {
          pGxObjectFilter = System.Activator.CreateInstance(System.Type.GetTypeFromCLSID(new System.Guid(CLSID))) as IGxObjectFilter;
        }
        catch
        {
        }

        if(pGxObjectFilter != null)
        {
      pGxDialog.ObjectFilter = pGxObjectFilter;
        }
      }

      IEnumGxObject pSelectedObjects;
      // Only the first selected object's full name is written, since multiple selection is turned
      // off.
      if (pGxDialog.DoModalOpen(0, out pSelectedObjects) == true)
    {
        pSelectedObjects.Reset();
        IGxObject pSelectedObject = pSelectedObjects.Next();
        if (pSelectedObject != null)
        {
          e.Button.Editor.Value = pSelectedObject.FullName;
        }
      }
    }
    /// <summary>
    /// Puts the chosen folder path into the cell's editor; no record data is read here.
    /// </summary>
    private void pFolderTextEditor_EditorButtonClick(object sender, EditorButtonEventArgs e)
    {
      FolderBrowserDialog pDialog = new FolderBrowserDialog();
      pDialog.ShowNewFolderButton = true;
      if (pDialog.ShowDialog() == DialogResult.OK)
      {
        e.Button.Editor.Value = pDialog.SelectedPath;
      }
    }
    private void pMultilevelTableListEditor_EditorButtonClick(object sender, EditorButtonEventArgs e)
    {
      int iIndex = (int)e.Button.Tag;
      UltraGridCell pCell = (UltraGridCell)e.Context;
      IJTXAuxRecord2 pAuxRecord = (IJTXAuxRecord2)pCell.Row.Tag;
      // The cell's current value is pushed into the record first, so the form opens with the value
      // the cell shows.
      pAuxRecord.set_Data(iIndex, pCell.Value);

      promptMultilevelTableEdit pForm;
      try
      {
        pForm = new promptMultilevelTableEdit(m_pDatabase.JTXWorkspace, pAuxRecord, iIndex);
      }
      catch (Exception xc)
      {
        m_pDatabase.LogMessage(3, 500, "Cannot display multilevel table list: " + xc.Message);
        MessageBox.Show(Properties.Resources.InvalidMultiLevelTableList, Properties.Resources.Error);
        return;
      }
      if (pForm.ShowDialog() == DialogResult.OK)
      {
        // DBNull from the form becomes null in the editor.
        e.Button.Editor.Value = pForm.Value == System.DBNull.Value ? null : pForm.Value;
      }
    }
    /// <summary>
    /// Cancels any active edit, then removes all child controls and empties the grid and control
    /// lists. Containers, caches, pending deletes and the dirty flag are kept. PopulateProperties
    /// does not empty these lists itself.
    /// </summary>
    public void Clear()
    {
      SuspendLayout();
      for (int i = 0; i < m_pAddedTables.Count; i++)
      {
        UltraGrid pTableGrid = m_pAddedTables[i];
        pTableGrid.EndUpdate();
        if (pTableGrid.ActiveCell != null && pTableGrid.ActiveCell.EditorResolved != null)
          pTableGrid.ActiveCell.EditorResolved.ExitEditMode(true, false);
      }
      Controls.Clear();
      m_pAddedControls.Clear();
      m_pAddedTables.Clear();
      ResumeLayout();
    }
    /// <summary>
    /// Counts splitters and group boxes, not grids or records: three containers give two splitters
    /// and three boxes, so 5 when built on empty lists.
    /// </summary>
    public int Count
    {
      get { return m_pAddedControls.Count; }
    }

    /// <summary>
    /// Scans the cached keys in a loop and compares all three fields. It returns the first matching
    /// list, or null with false when nothing matches.
    /// </summary>
    private bool GetTableList(TableListQuery pQuery, out List<FieldPair> pFieldPairs)
    {
      Dictionary<TableListQuery, List<FieldPair>>.KeyCollection keys = m_pTableLists.Keys;
      System.Collections.Generic.IEnumerator<TableListQuery> pEnumerator = keys.GetEnumerator();
      pEnumerator.Reset();
      while (pEnumerator.MoveNext())
      {
        if ((pEnumerator.Current.DisplayField == pQuery.DisplayField) &&
            (pEnumerator.Current.StoreField == pQuery.StoreField) &&
            (pEnumerator.Current.Table == pQuery.Table))
        {
          pFieldPairs = m_pTableLists[pEnumerator.Current];
          return true;
        }
      }
      pFieldPairs = null;
      return false;
    }
    private void menuItemDelete_Click(object sender, EventArgs e)
    {
      if (rowContextMenu.Tag != null)
      {
        UltraGrid pGrid = (UltraGrid)rowContextMenu.Tag;
        if (pGrid.Selected.Rows.Count > 0)
        {
          // Walks the selection from the end, and queues a record only when Delete(true) returns
          // true. A row with no record in its Tag is still removed but queues nothing.
          for (int i = pGrid.Selected.Rows.Count - 1; i >= 0; i--)
          {
            UltraGridRow pRow = pGrid.Selected.Rows[i];
            IJTXAuxRecord pAuxRecord = pRow.Tag as IJTXAuxRecord;
            if (pRow.Delete(true) == true)
            { 
              if(pAuxRecord != null)
              {
                PendingDelete pDelete = new PendingDelete((IJTXAuxRecordContainer)(pGrid.Tag), pAuxRecord);
                m_pPendingDeletes.Add(pDelete);
              }
              m_bDirty = true;
            }
          }
        }
      }
    }
    /// <summary>
    /// Creates a new record in the grid's container and appends it as a grid row. The record is
    /// written only when Save calls Store.
    /// </summary>
    private void menuItemAdd_Click(object sender, EventArgs e)
    {
      if (rowContextMenu.Tag != null)
      {
        UltraGrid pGrid = (UltraGrid)rowContextMenu.Tag;
        IJTXAuxRecord2 pAuxRecord = (IJTXAuxRecord2)((IJTXAuxRecordContainer)(pGrid.Tag)).CreateRecord();

        AddRow(pGrid, pAuxRecord, pGrid.Rows.Count);

        m_bDirty = true;
      }
    }

    /// <summary>
    /// Disposes only the designer container, which owns the row context menu.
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
    /// Creates the row context menu with its Add and Delete items; their text and layout come from
    /// the resource file.
    /// </summary>
    private void InitializeComponent()
    {
      this.components = new System.ComponentModel.Container();
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CtrlLinkedPropertyPanel));
      this.rowContextMenu = new System.Windows.Forms.ContextMenuStrip(this.components);
      this.menuItemAdd = new System.Windows.Forms.ToolStripMenuItem();
      this.menuItemDelete = new System.Windows.Forms.ToolStripMenuItem();
      this.rowContextMenu.SuspendLayout();
      this.SuspendLayout();
      // 
      // rowContextMenu
      // 
      this.rowContextMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuItemAdd,
            this.menuItemDelete});
      this.rowContextMenu.Name = "rowContextMenu";
      resources.ApplyResources(this.rowContextMenu, "rowContextMenu");
      // 
      // menuItemAdd
      // 
      this.menuItemAdd.Name = "menuItemAdd";
      resources.ApplyResources(this.menuItemAdd, "menuItemAdd");
      this.menuItemAdd.Click += new System.EventHandler(this.menuItemAdd_Click);
      // 
      // menuItemDelete
      // 
      this.menuItemDelete.Name = "menuItemDelete";
      resources.ApplyResources(this.menuItemDelete, "menuItemDelete");
      this.menuItemDelete.Click += new System.EventHandler(this.menuItemDelete_Click);
      // 
      // CtrlLinkedPropertyPanel
      // 
      resources.ApplyResources(this, "$this");
      this.Name = "CtrlLinkedPropertyPanel";
      this.rowContextMenu.ResumeLayout(false);
      this.ResumeLayout(false);
    }

    /// <summary>
    /// Pairs a removed record with the container Save must delete it from.
    /// </summary>
    private class PendingDelete
    {
      public IJTXAuxRecordContainer Container;
      public IJTXAuxRecord Record;
      public PendingDelete(IJTXAuxRecordContainer pContainer, IJTXAuxRecord pRecord)
      {
        Container = pContainer;
        Record = pRecord;
      }
    }
  }
}
