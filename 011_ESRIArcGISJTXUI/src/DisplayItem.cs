namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// A list or combo box entry: shows its text and holds its value.
	/// </summary>
	public class DisplayItem<T>
	{
		public DisplayItem(string display, T value)
		{
			Display = display;
			Value = value;
		}

		public string Display { get; private set; }
		public T Value { get; private set; }

		public override string ToString()
		{
			return Display;
		}
	}

	/// <summary>
	/// A pair of values from a domain or table list: the one shown and the one stored.
	/// </summary>
	public class FieldPair
	{
		public FieldPair(object display, object store)
		{
			Display = display;
			Store = store;
		}

		public object Display { get; private set; }
		public object Store { get; private set; }

		public override string ToString()
		{
			return Display == null ? "" : Display.ToString();
		}
	}
}
