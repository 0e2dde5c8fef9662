/*
 * Holds one time-zone transition moment as eight 16-bit fields, which the time zone rule's setters
 * pass to native code.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	/// <summary>
	/// Pack = 2 with eight shorts gives 16 bytes and no padding. The field order must not change,
	/// because sequential layout fixes each field's native offset.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, Pack = 2)]
	[Guid("975CE244-2A21-435E-8213-B6B6445AE359")]
	public struct TimeZoneTransitionTime
	{
		public short Year;
	
		public short Month;
	
		public short DayOfWeek;
	
		public short DayOccurrence;
	
		public short Hour;
	
		public short Minute;
	
		public short Second;
	
		public short Milliseconds;
	}
}
