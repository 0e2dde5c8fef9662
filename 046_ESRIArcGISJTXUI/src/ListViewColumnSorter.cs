using System;
using System.Collections;
using System.Globalization;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Sorts the items of a ListView by the text of one column, ignoring case; Order None leaves them unsorted.
    /// </summary>
    internal class ListViewColumnSorter : IComparer
    {
        public int SortColumn { get; set; }
        public SortOrder Order { get; set; } = SortOrder.None;

        public int Compare(object x, object y)
        {
            if (Order == SortOrder.None)
                return 0;
            int result = CompareColumn(Text((ListViewItem)x), Text((ListViewItem)y));
            return Order == SortOrder.Ascending ? result : -result;
        }

        private string Text(ListViewItem item)
        {
            return SortColumn < item.SubItems.Count ? item.SubItems[SortColumn].Text : "";
        }

        protected virtual int CompareColumn(string x, string y)
        {
            return string.Compare(x, y, StringComparison.CurrentCultureIgnoreCase);
        }
    }

    /// <summary>
    /// A column sorter that sorts the columns flagged in NumericField by their numeric value.
    /// </summary>
    internal class SmartListViewColumnSorter : ListViewColumnSorter
    {
        public bool[] NumericField { get; set; }

        protected override int CompareColumn(string x, string y)
        {
            double dx, dy;
            if (NumericField != null && SortColumn < NumericField.Length && NumericField[SortColumn]
                && double.TryParse(x, NumberStyles.Any, null, out dx) && double.TryParse(y, NumberStyles.Any, null, out dy))
                return dx.CompareTo(dy);
            return base.CompareColumn(x, y);
        }
    }
}
