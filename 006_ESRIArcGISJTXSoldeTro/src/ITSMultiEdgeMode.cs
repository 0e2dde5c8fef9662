/*
 * Defines four multi-edge modes, valued 0 to 3 by declaration order, as COM sees them.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	[Guid("53370495-2E56-414C-BC6E-B96B15CF4BE1")]
	public enum ITSMultiEdgeMode
	{
		ITS_MULTI_EDGE_MODE_NOTHING,
		ITS_MULTI_EDGE_MODE_OVERLAP,
		ITS_MULTI_EDGE_MODE_PARALLEL,
		ITS_MULTI_EDGE_MODE_ONE_BEND
	}
}
