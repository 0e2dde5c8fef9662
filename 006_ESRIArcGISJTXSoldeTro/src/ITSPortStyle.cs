/*
 * Lists the port style codes, which skip 1 and 2.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	[Guid("E5B0E629-0861-42C6-BD04-D4D657E7F6AF")]
	public enum ITSPortStyle
	{
		ITS_PORTSTYLE_NONE = 0,
		ITS_PORTSTYLE_RIGHT = 3,
		ITS_PORTSTYLE_TOP = 4,
		ITS_PORTSTYLE_LEFT = 5,
		ITS_PORTSTYLE_BOTTOM = 6
	}
}
