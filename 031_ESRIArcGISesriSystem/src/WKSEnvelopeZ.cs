/*
 * Extends the 2D extent with Z: the three minima come first, then the three maxima, for 48 bytes
 * in sequential order.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	[StructLayout(LayoutKind.Sequential, Pack = 8)]
	[Guid("49C2CBAA-DF4A-48E7-8DB4-170E637ABE93")]
	public struct WKSEnvelopeZ
	{
		public double XMin;
	
		public double YMin;
	
		public double ZMin;
	
		public double XMax;
	
		public double YMax;
	
		public double ZMax;
	}
}
