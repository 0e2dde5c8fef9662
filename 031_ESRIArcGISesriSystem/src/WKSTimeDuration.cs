/*
 * Holds a duration as a short sign flag followed by separate day-through-nanosecond counts.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	/// <summary>
	/// Pack = 4 adds two padding bytes after Positive, so Days sits at offset 4 and the struct is
	/// 24 bytes.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	[Guid("34CD7484-419A-44BC-8223-23258AB93DC1")]
	public struct WKSTimeDuration
	{
		public short Positive;
	
		public int Days;
	
		public int Hours;
	
		public int Minutes;
	
		public int Seconds;
	
		public int Nanoseconds;
	}
}
