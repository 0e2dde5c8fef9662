using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// How an attachment is stored, as the attachments list shows it.
	/// </summary>
	internal class FileStorageTypeDisplay
	{
		public FileStorageTypeDisplay(jtxFileStorageType type)
		{
			FileStorageType = type;
		}

		public jtxFileStorageType FileStorageType { get; private set; }

		public override string ToString()
		{
			switch (FileStorageType)
			{
				case jtxFileStorageType.jtxFileStorageTypeLink: return Properties.Resources.AsLink;
				case jtxFileStorageType.jtxFileStorageTypeURL: return Properties.Resources.AsURL;
				default: return Properties.Resources.InDB;
			}
		}
	}

	/// <summary>
	/// The functions that the CSV export stylesheet (Resources.CSV_XSL) calls in namespace http://ESRI.ArcGIS.JTXUI.
	/// </summary>
	public class XsltHelper
	{
		/// <summary>
		/// A CSV field: quoted, with its quotes doubled.
		/// </summary>
		public string CsvField(string value)
		{
			return "\"" + (value ?? "").Replace("\"", "\"\"") + "\"";
		}
	}
}
