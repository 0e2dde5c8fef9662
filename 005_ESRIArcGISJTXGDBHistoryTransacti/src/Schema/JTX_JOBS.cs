/*
 * Holds the JTX_JOBS table name and column names as string constants, with JOB_ID prefixed by the
 * table name.
 */
namespace ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.Schema
{
	internal class JTX_JOBS
	{
		public const string TABLE_NAME = "JTX_JOBS";
		public const string JOB_NAME = "JOB_NAME";
		public const string JOB_ID = "JTX_JOBS.JOB_ID";

		public JTX_JOBS()
		{
		}
	}
}
