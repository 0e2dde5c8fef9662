/*
 * Declares a COM interface whose x, y, width and height are 16-bit shorts, plus a resize taking
 * two shorts, all served by the native object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	[Guid("9E2376AC-DE6A-43F7-B4AA-79EF2B639437")]
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSPerMil : ITSObject
	{
		[DispId(1610743808)]
		int ID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610743808)]
			get;
		}

		/// <summary>
		/// short limits each value to -32768..32767. A wider int must be cast, which wraps silently
		/// in unchecked code: (short)40000 gives -25536.
		/// </summary>
		[DispId(1610809344)]
		short height
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809344)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809344)]
			[param: In]
			set;
		}

		/// <summary>
		/// resize sends both values in one COM call, rather than two property sets.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809346)]
		void resize([In] short perMilX, [In] short perMilY);

		[DispId(1610809347)]
		short width
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809347)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809347)]
			[param: In]
			set;
		}

		[DispId(1610809349)]
		short x
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809349)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809349)]
			[param: In]
			set;
		}

		[DispId(1610809351)]
		short y
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809351)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809351)]
			[param: In]
			set;
		}
	}
}
