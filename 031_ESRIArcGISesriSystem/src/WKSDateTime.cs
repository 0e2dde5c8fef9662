/*
 * Holds a date and time as six 16-bit parts plus a 32-bit nanosecond count, laid out for native
 * calls.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	/// <summary>
	/// With Pack = 4, Nanoseconds sits at offset 12 after the six shorts, giving a 16-byte struct.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, Pack = 4)]
	[Guid("0BCA5169-F189-4B36-AF56-C5AC2BC24E11")]
	public struct WKSDateTime
	{
		public short Year;
	
		public short Month;
	
		public short Day;
	
		public short Hour;
	
		public short Minute;
	
		public short Second;
	
		public int Nanoseconds;
	}
}
