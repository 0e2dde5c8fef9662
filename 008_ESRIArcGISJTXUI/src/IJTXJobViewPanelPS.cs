/*
 * Adds to the job view panel a way to load query results with an order-by flag.
 */
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	internal interface IJTXJobViewPanelPS : IJTXJobViewPanel
	{
		void SetJobResultsWithOrderBy(IJTXQueryResults ipJobResults, bool hasOrderBy);
	}
}
