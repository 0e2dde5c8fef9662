/*
 * Adds to the job results panel contract a way to load query results while flagging whether
 * ordering applies.
 */
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	internal interface IJTXJobResultsPanelPS : IJTXJobResultsPanel2, IJTXJobResultsPanel
	{
		void SetJobResultsWithOrderBy(IJTXQueryResults ipJobResults, bool hasOrderByField);
	}
}
