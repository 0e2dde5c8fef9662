using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// A data workspace in a combo box; null stands for none.
	/// </summary>
	public class WSObject
	{
		public WSObject(IJTXDataWorkspaceName name)
		{
			Name = name;
		}

		public IJTXDataWorkspaceName Name { get; private set; }

		public override string ToString()
		{
			return Name == null ? "" : Name.Name;
		}
	}

	/// <summary>
	/// A status in a combo box; null stands for none.
	/// </summary>
	public class StatusEntry
	{
		public StatusEntry(IJTXStatus status)
		{
			Status = status;
		}

		public IJTXStatus Status { get; private set; }

		public override string ToString()
		{
			return Status == null ? "" : Status.Name;
		}
	}
}
