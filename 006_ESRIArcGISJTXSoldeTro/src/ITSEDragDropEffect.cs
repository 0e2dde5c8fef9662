/*
 * Drop effect codes as distinct bits, SCROLL being the sign bit int.MinValue, so they combine with
 * OR.
 */
using System;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
	[Guid("2CF99B1A-E9AC-4526-8790-32B8A2AF749A")]
	public enum ITSEDragDropEffect
	{
		ITSE_DROPEFFECT_NONE,
		ITSE_DROPEFFECT_COPY = 1,
		ITSE_DROPEFFECT_MOVE = 2,
		ITSE_DROPEFFECT_LINK = 4,
		ITSE_DROPEFFECT_SCROLL = -2147483648
	}
}
