/*
 * Wraps a native timestamp-offset object. Its offset can be passed in and out either as an
 * hours-and-minutes pair or as a single minutes value, all as 16-bit shorts. The UTC timestamp
 * comes back as a double. Every member forwards straight to COM.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("6EE80AAC-AA85-4A29-BF7A-CB6702D648F7")]
	[ClassInterface(ClassInterfaceType.None)]
	public class TimestampOffsetClass : TimestampOffset, ITimestampOffset
	{
		/// <summary>
		/// Both parts come back through out parameters, so the caller does not need to initialise
		/// them first.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetOffsets(out short HoursOffset, out short MinutesOffset);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern short GetOffsetInMinutes();
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void PutOffsets([In] short HoursOffset, [In] short MinutesOffset);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void PutOffsetInMinutes([In] short offsetInMinutes);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern double GetTimestampInUTC();
	
		/// <summary>
		/// Project takes the single-minutes form, and Project2 takes the same hours-and-minutes
		/// pair that PutOffsets takes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Project([In] short offsetInMinutes);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Project2([In] short HoursOffset, [In] short MinutesOffset);
	}
}
