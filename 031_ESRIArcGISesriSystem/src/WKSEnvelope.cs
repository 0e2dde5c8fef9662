/*
 * Holds a 2D extent as XMin, YMin, XMax and YMax doubles in that order, 32 bytes laid out
 * sequentially for native calls.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	[StructLayout(LayoutKind.Sequential, Pack = 8)]
	[Guid("55553375-2483-4CA3-956E-FCA660E7F56D")]
	public struct WKSEnvelope
	{
		public double XMin;
	
		public double YMin;
	
		public double XMax;
	
		public double YMax;
	}
}
