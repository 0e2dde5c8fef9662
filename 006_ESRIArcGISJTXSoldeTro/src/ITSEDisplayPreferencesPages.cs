/*
 * Picks the dialog's preference pages; the all-pages value 3 equals 1 | 2.
 */
using System;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
	[Guid("6A027F26-FFC9-4558-96F3-B5D2844812AC")]
	public enum ITSEDisplayPreferencesPages : int
	{
		ITSE_SHOW_DRAWING_LAYER_PAGE = 1,
		ITSE_SHOW_GRAPH_DISPLAY_PAGE,
		ITSE_SHOW_ALL_PREFERENCE_PAGES
	}
}
