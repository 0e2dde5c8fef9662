/*
 * Holds the JTX_HISTORY_SESSIONS table name and its column names as string constants.
 */
namespace ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.Schema
{
	internal class JTX_HISTORY_SESSIONS
	{
		public const string TABLE_NAME = "JTX_HISTORY_SESSIONS";
		/// <summary>
		/// Prefixed with the table name, unlike the other column constants here.
		/// </summary>
		public const string JOB_ID = "JTX_HISTORY_SESSIONS.JOB_ID";
		public const string ARCHIVE_DATE = "ARCHIVE_TIME";
		public const string LOGGED_BY = "LOGGED_BY";
		public const string DATA_WS_ID = "DATA_WS_ID";

		public JTX_HISTORY_SESSIONS()
		{
		}
	}
}
