using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// A notification type in a combo box: shown by its type name, found by its GUID.
	/// </summary>
	internal class NotificationTypeDisplay
	{
		private readonly IJTXNotificationType m_type;

		public NotificationTypeDisplay(IJTXNotificationType type)
		{
			m_type = type;
		}

		public string GUID
		{
			get { return m_type.GUID; }
		}

		public bool Equals(string guid)
		{
			return string.Equals(guid, GUID, System.StringComparison.OrdinalIgnoreCase);
		}

		public override string ToString()
		{
			return m_type.Type;
		}
	}
}
