// Stand-in for the Infragistics WinForms controls: the list view, handed to a WinForms ListView.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinListView
{
    /// <summary>
    /// Mimics the list view control on top of a WinForms ListView: the list view derives from
    /// ListView, its items derive from ListViewItem, and each wrapper sub-item writes its value's
    /// text into a real ListView sub-item. Column objects keep a back-reference to the list view
    /// once added, so changing a column's text or width rebuilds every ListView column, and setting
    /// a sort order installs a text comparer and sorts. A header click resets sorting on all
    /// columns and then sorts the clicked one. The settings objects and the Items and SelectedItems
    /// collections mostly pass straight through to the ListView's own properties.
    /// </summary>
    public enum UltraListViewStyle { Details, SingleColumn }
    public enum SelectionType { Default, Single }
    public enum CheckBoxStyle { Default, CheckBox }
    public enum Sorting { None, Ascending, Descending }

    public delegate void ItemSelectionChangedEventHandler(object sender, ItemSelectionChangedEventArgs e);
    public delegate void ItemDoubleClickEventHandler(object sender, ItemDoubleClickEventArgs e);
    public delegate void ItemCheckStateChangedEventHandler(object sender, ItemCheckStateChangedEventArgs e);

    public class ItemSelectionChangedEventArgs : EventArgs { }

    public class ItemDoubleClickEventArgs : EventArgs
    {
        public ItemDoubleClickEventArgs(UltraListViewItem item) { Item = item; }
        public UltraListViewItem Item { get; private set; }
    }

    public class ItemCheckStateChangedEventArgs : EventArgs
    {
        public ItemCheckStateChangedEventArgs(UltraListViewItem item) { Item = item; }
        public UltraListViewItem Item { get; private set; }
    }

    /// <summary>A column of the list; Text, Width and Sorting show on the ListView's column.</summary>
    public abstract class UltraListViewColumnBase
    {
        internal UltraListView Owner;
        private string m_text;
        private int m_width = 100;
        private Sorting m_sorting;

        /// <summary>An unset key reads as empty.</summary>
        public string Key { get { return m_key ?? ""; } set { m_key = value; } }
        private string m_key;
        /// <summary>
        /// AllowMoving, AllowSizing and AllowSorting are only stored and nothing in this stub reads
        /// them. A header click sorts even when AllowSorting is False, unlike Infragistics, where
        /// that value turns header sorting off.
        /// </summary>
        public DefaultableBoolean AllowMoving { get; set; }
        public DefaultableBoolean AllowSizing { get; set; }
        public DefaultableBoolean AllowSorting { get; set; }
        public string Text { get { return m_text; } set { m_text = value; Changed(); } }
        public int Width { get { return m_width; } set { m_width = value; Changed(); } }

        public Sorting Sorting
        {
            get { return m_sorting; }
            set
            {
                m_sorting = value;
                if (Owner != null && value != Sorting.None)
                    Owner.SortBy(this);
            }
        }

        private void Changed()
        {
            if (Owner != null)
                Owner.ShowColumns();
        }
    }

    public class UltraListViewMainColumn : UltraListViewColumnBase { }

    public class UltraListViewSubItemColumn : UltraListViewColumnBase
    {
        public UltraListViewSubItemColumn() { }
        public UltraListViewSubItemColumn(string key) { Key = key; }
    }

    public class UltraListViewSubItemColumnsCollection : IEnumerable<UltraListViewSubItemColumn>
    {
        private readonly List<UltraListViewSubItemColumn> m_columns = new List<UltraListViewSubItemColumn>();
        private readonly UltraListView m_owner;
        internal UltraListViewSubItemColumnsCollection(UltraListView owner) { m_owner = owner; }

        public int Count { get { return m_columns.Count; } }
        public UltraListViewSubItemColumn this[int index] { get { return m_columns[index]; } }
        public UltraListViewSubItemColumn this[string key] { get { return m_columns.Find(c => c.Key == key); } }
        internal int IndexOf(string key) { return m_columns.FindIndex(c => c.Key == key); }

        public void Add(UltraListViewSubItemColumn column) { AddRange(new[] { column }); }

        public void AddRange(UltraListViewSubItemColumn[] columns)
        {
            foreach (UltraListViewSubItemColumn column in columns)
            {
                column.Owner = m_owner;
                m_columns.Add(column);
            }
            m_owner.ShowColumns();
        }

        public void Clear()
        {
            m_columns.Clear();
            m_owner.ShowColumns();
        }

        public IEnumerator<UltraListViewSubItemColumn> GetEnumerator() { return m_columns.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class UltraListViewSubItem
    {
        private readonly ListViewItem.ListViewSubItem m_subItem;
        private object m_value;

        internal UltraListViewSubItem(ListViewItem.ListViewSubItem subItem, object value)
        {
            m_subItem = subItem;
            m_value = value;
        }

        public string Text { get { return m_subItem.Text; } }

        public object Value
        {
            get { return m_value; }
            set { m_value = value; m_subItem.Text = value == null ? "" : value.ToString(); }
        }
    }

    public class UltraListViewSubItemsCollection
    {
        private readonly UltraListViewItem m_item;
        internal UltraListViewSubItemsCollection(UltraListViewItem item) { m_item = item; }

        public UltraListViewSubItem this[int index] { get { return m_item.SubItem(index); } }

        public UltraListViewSubItem this[string key]
        {
            get
            {
                UltraListView view = m_item.ListView as UltraListView;
                int index = view == null ? -1 : view.SubItemColumns.IndexOf(key);
                return index < 0 ? null : m_item.SubItem(index);
            }
        }
    }

    /// <summary>An item of the list: its text, sub-item values, image and check state.</summary>
    public class UltraListViewItem : ListViewItem
    {
        private readonly List<UltraListViewSubItem> m_subItems = new List<UltraListViewSubItem>();
        private readonly Appearance m_appearance = new Appearance();

        public UltraListViewItem(object value, object[] subItemValues) : base(value == null ? "" : value.ToString())
        {
            Value = value;
            if (subItemValues != null)
                foreach (object subItemValue in subItemValues)
                    m_subItems.Add(new UltraListViewSubItem(base.SubItems.Add(subItemValue == null ? "" : subItemValue.ToString()), subItemValue));
        }

        public Appearance Appearance { get { return m_appearance; } }
        public string Key { get { return Name; } set { Name = value; } }
        public new UltraListViewSubItemsCollection SubItems { get { return new UltraListViewSubItemsCollection(this); } }

        public object Value
        {
            // Value reads back the display string, not the object passed in, unlike Infragistics,
            // where the item keeps the value object itself.
            get { return Text; }
            set { Text = value == null ? "" : value.ToString(); }
        }

        public CheckState CheckState
        {
            get { return Checked ? CheckState.Checked : CheckState.Unchecked; }
            set { Checked = value == CheckState.Checked; }
        }

        internal UltraListViewSubItem SubItem(int index)
        {
            while (m_subItems.Count <= index)
                m_subItems.Add(new UltraListViewSubItem(base.SubItems.Add(""), null));
            return m_subItems[index];
        }
    }

    public class UltraListViewItemsCollection : IEnumerable<UltraListViewItem>
    {
        private readonly UltraListView m_owner;
        internal UltraListViewItemsCollection(UltraListView owner) { m_owner = owner; }

        public int Count { get { return m_owner.BaseItems.Count; } }

        public void Add(UltraListViewItem item)
        {
            Image image = Appearance.ImageOf(item.Appearance);
            if (image != null)
            {
                if (m_owner.SmallImageList == null)
                    m_owner.SmallImageList = new ImageList { ColorDepth = ColorDepth.Depth32Bit };
                string key = image.GetHashCode().ToString();
                if (!m_owner.SmallImageList.Images.ContainsKey(key))
                    m_owner.SmallImageList.Images.Add(key, image);
                item.ImageKey = key;
            }
            m_owner.BaseItems.Add(item);
        }

        public void Remove(UltraListViewItem item) { m_owner.BaseItems.Remove(item); }
        public void Clear() { m_owner.BaseItems.Clear(); }

        public IEnumerator<UltraListViewItem> GetEnumerator()
        {
            foreach (ListViewItem item in m_owner.BaseItems)
                yield return (UltraListViewItem)item;
        }

        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public abstract class UltraListViewStateSpecificItemsCollectionBase : IEnumerable<UltraListViewItem>
    {
        protected abstract IList<UltraListViewItem> Items { get; }

        public int Count { get { return Items.Count; } }
        public UltraListViewItem this[int index] { get { return Items[index]; } }
        public bool Contains(UltraListViewItem item) { return Items.Contains(item); }
        public void CopyTo(UltraListViewItem[] array, int index) { Items.CopyTo(array, index); }

        public UltraListViewItemEnumerator GetEnumerator() { return new UltraListViewItemEnumerator(Items); }
        IEnumerator<UltraListViewItem> IEnumerable<UltraListViewItem>.GetEnumerator() { return Items.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return Items.GetEnumerator(); }

        public class UltraListViewItemEnumerator
        {
            private readonly IList<UltraListViewItem> m_items;
            private int m_index = -1;
            internal UltraListViewItemEnumerator(IList<UltraListViewItem> items) { m_items = items; }
            public UltraListViewItem Current { get { return m_items[m_index]; } }
            public bool MoveNext() { return ++m_index < m_items.Count; }
        }
    }

    public class UltraListViewSelectedItemsCollection : UltraListViewStateSpecificItemsCollectionBase
    {
        private readonly UltraListView m_owner;
        internal UltraListViewSelectedItemsCollection(UltraListView owner) { m_owner = owner; }

        protected override IList<UltraListViewItem> Items
        {
            get
            {
                List<UltraListViewItem> items = new List<UltraListViewItem>();
                foreach (ListViewItem item in m_owner.BaseSelectedItems)
                    items.Add((UltraListViewItem)item);
                return items;
            }
        }

        public void Add(UltraListViewItem item) { item.Selected = true; }
        public void Clear() { m_owner.BaseSelectedItems.Clear(); }
    }

    public class UltraListViewItemSettings
    {
        private readonly UltraListView m_owner;
        internal UltraListViewItemSettings(UltraListView owner) { m_owner = owner; }

        /// <summary>
        /// AllowEdit is only stored and the stub offers no in-place editing, unlike Infragistics,
        /// where True lets the user edit an item's text.
        /// </summary>
        public DefaultableBoolean AllowEdit { get; set; }
        public bool HideSelection { get { return m_owner.HideSelection; } set { m_owner.HideSelection = value; } }
        public SelectionType SelectionType { get { return m_owner.MultiSelect ? SelectionType.Default : SelectionType.Single; } set { m_owner.MultiSelect = value != SelectionType.Single; } }
    }

    public class UltraListViewDetailsViewSettings
    {
        private readonly UltraListView m_owner;
        internal UltraListViewDetailsViewSettings(UltraListView owner) { m_owner = owner; }

        public bool AllowColumnMoving { get { return m_owner.AllowColumnReorder; } set { m_owner.AllowColumnReorder = value; } }
        public bool FullRowSelect { get { return m_owner.FullRowSelect; } set { m_owner.FullRowSelect = value; } }
        /// <summary>
        /// ImageSize is only stored. Images go into an ImageList whose size is never set, so they
        /// show at the ImageList default of 16 by 16, unlike Infragistics, which sizes item images
        /// by this value.
        /// </summary>
        public Size ImageSize { get; set; }
        public CheckBoxStyle CheckBoxStyle { get { return m_owner.CheckBoxes ? CheckBoxStyle.CheckBox : CheckBoxStyle.Default; } set { m_owner.CheckBoxes = value == CheckBoxStyle.CheckBox; } }
    }

    /// <summary>The list view: a ListView whose columns are the main column and the sub-item columns.</summary>
    public class UltraListView : ListView, ISupportInitialize
    {
        private readonly UltraListViewMainColumn m_mainColumn = new UltraListViewMainColumn();
        private readonly UltraListViewSubItemColumnsCollection m_subItemColumns;
        private UltraListViewStyle m_view;

        public new event ItemSelectionChangedEventHandler ItemSelectionChanged;
        public event ItemDoubleClickEventHandler ItemDoubleClick;
        public event ItemCheckStateChangedEventHandler ItemCheckStateChanged;

        public UltraListView()
        {
            m_mainColumn.Owner = this;
            m_subItemColumns = new UltraListViewSubItemColumnsCollection(this);
            ItemSettings = new UltraListViewItemSettings(this);
            ViewSettingsDetails = new UltraListViewDetailsViewSettings(this);
            View = UltraListViewStyle.Details;
            HideSelection = false;
        }

        internal ListViewItemCollection BaseItems { get { return base.Items; } }
        internal SelectedListViewItemCollection BaseSelectedItems { get { return base.SelectedItems; } }

        public new UltraListViewItemsCollection Items { get { return new UltraListViewItemsCollection(this); } }
        public new UltraListViewSelectedItemsCollection SelectedItems { get { return new UltraListViewSelectedItemsCollection(this); } }
        public UltraListViewMainColumn MainColumn { get { return m_mainColumn; } }
        public UltraListViewSubItemColumnsCollection SubItemColumns { get { return m_subItemColumns; } }
        public UltraListViewItemSettings ItemSettings { get; private set; }
        public UltraListViewDetailsViewSettings ViewSettingsDetails { get; private set; }

        public new UltraListViewStyle View
        {
            get { return m_view; }
            set
            {
                m_view = value;
                // Both show one item a row under the column headers; ListView's List view would wrap into columns.
                base.View = System.Windows.Forms.View.Details;
            }
        }

        public UltraListViewItem ItemFromPoint(int x, int y)
        {
            return GetItemAt(x, y) as UltraListViewItem;
        }

        internal void ShowColumns()
        {
            Columns.Clear();
            Columns.Add(m_mainColumn.Key, m_mainColumn.Text, m_mainColumn.Width);
            foreach (UltraListViewSubItemColumn column in m_subItemColumns)
                Columns.Add(column.Key, column.Text, column.Width);
        }

        internal void SortBy(UltraListViewColumnBase column)
        {
            int index = column == m_mainColumn ? 0 : m_subItemColumns.IndexOf(column.Key) + 1;
            int sign = column.Sorting == Infragistics.Win.UltraWinListView.Sorting.Descending ? -1 : 1;
            ListViewItemSorter = Comparer<ListViewItem>.Create((x, y) => sign *
                string.Compare(index < x.SubItems.Count ? x.SubItems[index].Text : "", index < y.SubItems.Count ? y.SubItems[index].Text : "", StringComparison.CurrentCulture));
            Sort();
        }

        /// <summary>A click on a column's header sorts by it, ascending first and then the other way; the other columns are unsorted.</summary>
        protected override void OnColumnClick(ColumnClickEventArgs e)
        {
            base.OnColumnClick(e);
            UltraListViewColumnBase column = e.Column == 0 ? (UltraListViewColumnBase)m_mainColumn : m_subItemColumns[e.Column - 1];
            Infragistics.Win.UltraWinListView.Sorting next = column.Sorting == Infragistics.Win.UltraWinListView.Sorting.Ascending ? Infragistics.Win.UltraWinListView.Sorting.Descending : Infragistics.Win.UltraWinListView.Sorting.Ascending;
            m_mainColumn.Sorting = Infragistics.Win.UltraWinListView.Sorting.None;
            foreach (UltraListViewSubItemColumn c in m_subItemColumns)
                c.Sorting = Infragistics.Win.UltraWinListView.Sorting.None;
            column.Sorting = next;
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (ItemSelectionChanged != null)
                ItemSelectionChanged(this, new ItemSelectionChangedEventArgs());
        }

        protected override void OnItemChecked(ItemCheckedEventArgs e)
        {
            base.OnItemChecked(e);
            if (ItemCheckStateChanged != null)
                ItemCheckStateChanged(this, new ItemCheckStateChangedEventArgs(e.Item as UltraListViewItem));
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            UltraListViewItem item = ItemFromPoint(e.X, e.Y);
            if (item != null && ItemDoubleClick != null)
                ItemDoubleClick(this, new ItemDoubleClickEventArgs(item));
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
