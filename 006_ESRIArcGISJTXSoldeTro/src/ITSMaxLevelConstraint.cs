/*
 * Declares a COM dual interface for a layout constraint that holds a node list and also carries a
 * level number. Calls go through InternalCall stubs to the COM object behind the Guid, either by
 * vtable slot or, when late bound, by DispId. The members shared with the base interface are
 * repeated in the same order as in the sibling constraint interfaces, since ComImport maps
 * declaration order to slots.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	[ComImport]
	[Guid("ACCDD282-CF02-4124-B1A1-56EA2DF3F880")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
	public interface ITSMaxLevelConstraint : ITSSingleNodeListLayoutConstraint
	{
		[DispId(1610743808)]
		int ID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610743808)]
			get;
		}

		[DispId(1610809344)]
		string name
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809344)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809344)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(1610809346)]
		int priority
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809346)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809346)]
			[param: In]
			set;
		}

		[DispId(1610874880)]
		ITSConstraintType type
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610874880)]
			get;
		}

		/// <summary>
		/// The graph is passed in as a COM interface pointer, and the answer comes back as a bool
		/// computed on the COM side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610874881)]
		bool valid([In][MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610940416)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSDNode addNode([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610940417)]
		void clear();

		[DispId(1610940418)]
		ITSDList nodeList
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940418)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610940419)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSDNode removeNode([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);

		/// <summary>
		/// levelNumber is declared after every inherited member, so it takes the next free slot.
		/// Inserting it higher up would misroute calls to the members below it.
		/// </summary>
		[DispId(1611005952)]
		int levelNumber
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1611005952)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1611005952)]
			[param: In]
			set;
		}
	}
}
