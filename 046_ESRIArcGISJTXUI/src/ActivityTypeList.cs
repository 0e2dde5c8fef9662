/*
 * Lists the activity types of a JTX configuration in a sortable list view and lets the user add,
 * edit and delete them. Initialize stores the database and fills the list through the
 * configuration-edit interface, which the button handlers then use, so it must run before any of
 * them. Each row's Tag holds the activity type ID, which edit and delete pass back to the
 * configuration. Add and edit open frmActivityType and write its result into a row. Delete
 * confirms first and removes the types one at a time.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
  internal partial class ActivityTypeList : UserControl, IJTXConfigurationPanel
  {
    public ActivityTypeList()
    {
      InitializeComponent();
    }

    public void InitializeActivityTypes(IJTXDatabase pDatabase)
    {
      PopulateActivityTypes(pDatabase);
    }
    private IJTXDatabase m_pDatabase;
    /// <summary>
    /// Rebuilds the list from scratch; it is cleared first so that a repeated call doesn't
    /// duplicate rows. Any failure is shown in a message box and leaves the rows filled so far.
    /// </summary>
    private void PopulateActivityTypes(IJTXDatabase pDatabase)
    {
      try
      {
        IJTXActivityTypeSet activityTypeSet = null;

        m_pDatabase = pDatabase;
        // Get the configuration interface.
        m_pConfigEdit = (IJTXConfigurationEdit)m_pDatabase.ConfigurationManager;

        // Populate the list view with the current activity types.
        activityTypeSet = m_pConfigEdit.ActivityTypes;
        lvwActivityTypes.Items.Clear();
        for (int index = 0; index < activityTypeSet.Count; index++)
        {
          IJTXActivityType activityType = activityTypeSet[index];
          ListViewItem item = lvwActivityTypes.Items.Add(activityType.Name);
          // Subitems go in column order (description, then message), and the edit handler depends
          // on this when it writes to indexes 1 and 2.
          item.SubItems.Add(activityType.Description);
          item.SubItems.Add(activityType.Message);

          // Edit and delete unbox this ID with an int cast, so Tag must hold an int on every row.
          item.Tag = activityType.ID;
        }
      }
      catch (Exception ex)
      {
        MessageBox.Show(ex.Message);
      }
    }

    private void cmdAdd_Click(object sender, EventArgs e)
    {
      try
      {
        // The selection is cleared first so that only the newly added row ends up selected,
        // through item.Selected below.
        lvwActivityTypes.SelectedItems.Clear();

        frmActivityType form = new frmActivityType(m_db);
        IJTXActivityType activityType = form.AddActivityType();

        // A null result means the form produced no new type, and the list stays as it was.
        if (activityType != null)
        {
          ListViewItem item = lvwActivityTypes.Items.Add(activityType.Name);
          item.SubItems.Add(activityType.Description);
          item.SubItems.Add(activityType.Message);

          item.Tag = activityType.ID;
          item.Selected = true;
        }
      }
      catch (Exception ex)
      {
        MessageBox.Show(ex.Message);
      }
    }

    private void cmdEdit_Click(object sender, EventArgs e)
    {
      try
      {
        if (lvwActivityTypes.SelectedItems.Count == 0)
          return;

        ListViewItem selectedItem = lvwActivityTypes.SelectedItems[0];

        IJTXActivityType activityType = m_pConfigEdit.GetActivityTypeByID((int)selectedItem.Tag);
        frmActivityType form = new frmActivityType(m_db);
        form.ActivityType = activityType;
        form.EditActivityType();

        // The form changes the same activityType object, so after it returns the description and
        // message cells are read back from it. The name cell is left as it was.
        selectedItem.SubItems[1].Text = activityType.Description;
        selectedItem.SubItems[2].Text = activityType.Message;
      }
      catch (Exception ex)
      {
        MessageBox.Show(ex.Message);
      }
    }

    private void cmdDelete_Click(object sender, EventArgs e)
    {
      try
      {
        if (lvwActivityTypes.SelectedItems.Count == 0)
          return;

        string strMessage;

        // With one selection, the prompt is filled with the type label and that row's text. With
        // several, only the plural label is filled in.
        if (lvwActivityTypes.SelectedItems.Count == 1)
        {
          string msg = Properties.Resources.DeleteType;
          string activityType = Properties.Resources.ActivityType;
          strMessage = string.Format(msg, activityType, lvwActivityTypes.SelectedItems[0].Text);
        }
        else
        {
          string msg = Properties.Resources.DeleteTypes;
          string activityTypes = Properties.Resources.ActivityTypes;
          strMessage = string.Format(msg, activityTypes);
        }
        DialogResult dialogResult = MessageBox.Show(strMessage, Properties.Resources.ConfirmDeletion, MessageBoxButtons.YesNo);
        if (dialogResult == DialogResult.Yes)
        {
          string strWarning = "";

          if (strWarning != "")
          {
            string msg = Properties.Resources.ActivityTypesRequired;
            string temp = string.Format(msg, strWarning);
            DialogResult dialogResult1 = MessageBox.Show(temp, Properties.Resources.ConfirmDeletion, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning);
            if (dialogResult1 != DialogResult.Yes)
              return;
          }

          // Each pass either removes the first selected row or, if the delete throws, deselects
          // it. The selected count therefore drops by one on every pass and the loop ends, and a
          // failed type stays in the list unselected.
          while (lvwActivityTypes.SelectedItems.Count > 0)
          {
            try
            {
              m_pConfigEdit.DeleteActivityType((int)(lvwActivityTypes.SelectedItems[0].Tag));
              lvwActivityTypes.SelectedItems[0].Remove();            
            }
            catch (Exception ex)
            {
              MessageBox.Show(ex.Message, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Warning);
              lvwActivityTypes.SelectedItems[0].Selected = false;
              continue;
            }
          }
        }

      }
      catch (Exception ex)
      {
        MessageBox.Show(ex.Message);
      }
    }

    private void ActivityTypeList_Load(object sender, EventArgs e)
    {
      // Create an instance of a ListView column sorter and assign it 
      // to the ListView control.
      lvwColumnSorter = new ListViewColumnSorter();
      this.lvwActivityTypes.ListViewItemSorter = lvwColumnSorter;
    }

    /// <summary>
    /// For example, clicking column 1 sorts it ascending, and clicking it again flips it to
    /// descending. Clicking column 0 after that switches to column 0, ascending.
    /// </summary>
    private void lvwActivityTypes_ColumnClick(object sender, ColumnClickEventArgs e)
    {
      // Determine if clicked column is already the column that is being sorted.
      if ((e.Column == lvwColumnSorter.SortColumn))
      {
        // Reverse the current sort direction for this column.
        if (lvwColumnSorter.Order == SortOrder.Ascending)
          lvwColumnSorter.Order = SortOrder.Descending;
        else
          lvwColumnSorter.Order = SortOrder.Ascending;
      }
      else
      {
        // Set the column number that is to be sorted; default to ascending.
        lvwColumnSorter.SortColumn = e.Column;
        lvwColumnSorter.Order = SortOrder.Ascending;
      }

      // Perform the sort with these new sort options.
      this.lvwActivityTypes.Sort();
    }

    private void lvwActivityTypes_SelectedIndexChanged(object sender, EventArgs e)
    {
      // Edit and delete act on the selection, so they are enabled only while at least one row is
      // selected.
      cmdEdit.Enabled = (lvwActivityTypes.SelectedIndices.Count > 0);
      cmdDelete.Enabled = (lvwActivityTypes.SelectedIndices.Count > 0);
    }

    private void lvwActivityTypes_DoubleClick(object sender, EventArgs e)
    {
      // Passing nulls works because cmdEdit_Click never reads its arguments.
      cmdEdit_Click(null, null);
    }


    public void Initialize(IJTXDatabase ipDatabase)
    {
      m_db = ipDatabase;
      InitializeActivityTypes(ipDatabase);
    }
  }
}
