/*
 * Fitting modes numbered 0 to 3 in order; default(ITSEDrawingFittingMode) is DISABLED.
 */
using System;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
	[Guid("5B87CD51-ADB7-4A20-808A-10FB34EB67AB")]
	public enum ITSEDrawingFittingMode
	{
		ITSE_DRAWING_FITTING_DISABLED,
		ITSE_DRAWING_FITTING_CANVAS,
		ITSE_DRAWING_FITTING_PRINTING,
		ITSE_DRAWING_FITTING_CUSTOM
	}
}
