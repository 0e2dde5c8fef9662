/*
 * Declares a COM point with integer x and y, readable, writable and movable, all forwarded to the
 * native object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	[Guid("B2ACD6A2-5EFB-44D5-AB68-3E0C1D18DE55")]
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSPoint : ITSObject
	{
		[DispId(1610743808)]
		int ID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610743808)]
			get;
		}

		/// <summary>
		/// move takes parameters named dx and dy, while moveTo takes x and y. Each is one void COM
		/// call, so failures arrive as exceptions.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809344)]
		void move([In] int dx, [In] int dy);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809345)]
		void moveTo([In] int x, [In] int y);

		[DispId(1610809346)]
		int x
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809346)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809346)]
			[param: In]
			set;
		}

		[DispId(1610809348)]
		int y
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809348)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809348)]
			[param: In]
			set;
		}
	}
}
