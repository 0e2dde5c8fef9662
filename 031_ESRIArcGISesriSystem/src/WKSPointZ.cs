/*
 * A 3D point of three doubles, X, Y and Z, 24 bytes laid out sequentially for native calls.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	[StructLayout(LayoutKind.Sequential, Pack = 8)]
	[Guid("8F016AEC-EEA1-414C-9498-A02D852ABCAA")]
	public struct WKSPointZ
	{
		public double X;
	
		public double Y;
	
		public double Z;
	}
}
