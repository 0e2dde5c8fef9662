/*
 * Holds a table name with its display and stored field names, compared by value so equal queries
 * match in hashed collections.
 */
namespace ESRI.ArcGIS.JTXUI.Controls
{
	internal class TableListQuery
	{
		public string Table;
		public string DisplayField;
		public string StoreField;

		public TableListQuery(string sTable, string sDisplay, string sStore)
		{
			this.Table = sTable;
			this.DisplayField = sDisplay;
			this.StoreField = sStore;
		}

		public override bool Equals(object obj)
		{
			TableListQuery query = obj as TableListQuery;
			if (query == null)
				return false;
			return query.Table == Table && query.DisplayField == DisplayField && query.StoreField == StoreField;
		}

		public override int GetHashCode()
		{
			// Joining the three names with a separator gives equal triples the same hash, as
			// Equals requires.
			return (Table + "|" + DisplayField + "|" + StoreField).GetHashCode();
		}
	}
}
