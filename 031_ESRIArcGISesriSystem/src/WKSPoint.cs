/*
 * A 2D point of two doubles, X then Y, 16 bytes laid out sequentially for native calls.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	[StructLayout(LayoutKind.Sequential, Pack = 8)]
	[Guid("C7B68C52-5617-4E51-9F30-5C59004D28D8")]
	public struct WKSPoint
	{
		public double X;
	
		public double Y;
	}
}
