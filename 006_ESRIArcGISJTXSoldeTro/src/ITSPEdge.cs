/*
 * Declares a graph edge for .NET callers, exposed by a native COM object through the runtime's COM
 * wrapper. The members cover an ID, kind tests, an integer and a VARIANT user slot, a child graph,
 * connection to a source and a target node, a name, owning graphs, bounds, visibility and an owner
 * edge. No member has a managed body, so every call is answered by the native object. None of the
 * members sets PreserveSig, so a failing HRESULT surfaces as a .NET exception, and each bool is
 * the native return value.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	/// The Guid must equal the native interface ID, or a cast of a COM object to ITSPEdge fails.
	/// COM interop builds the vtable only from the members declared here, in order, and not from
	/// ITSGEdge, so the inherited members are repeated. Their order must match the native slot
	/// order: moving, adding or dropping one shifts every later call onto the wrong native method.
	/// Dual means the members can also be reached late-bound by DispId.
	/// </summary>
	[Guid("D9E8A56B-6B7C-4AD5-9DBE-2C2660594206")]
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSPEdge : ITSGEdge
	{
		[DispId(1610743808)]
		int ID
		{
			// InternalCall marks the accessor as having no managed body, so the runtime forwards
			// the call to the native object.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610743808)]
			get;
		}

		/// <summary>
		/// Each is* test asks the native object for a bool on every call, since nothing is cached
		/// on the managed side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809344)]
		bool isConnector();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809345)]
		bool isConnectorLabel();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809346)]
		bool isEdge();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809347)]
		bool isEdgeLabel();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809348)]
		bool isGraph();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809349)]
		bool isGraphLabel();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809350)]
		bool isGraphManager();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809351)]
		bool isLabel();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809352)]
		bool isNode();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809353)]
		bool isNodeLabel();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809354)]
		bool isPathEdge();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809355)]
		bool isPathNode();

		/// <summary>
		/// The getter and setter share one DispId, as a COM property does, so a late-bound caller
		/// reaches both with the same ID.
		/// </summary>
		[DispId(1610809356)]
		int userField
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809356)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809356)]
			[param: In]
			set;
		}

		/// <summary>
		/// Marshaled as a VARIANT, so a value or any COM object can be stored. A managed object passed here is
		/// wrapped for COM rather than copied by value.
		/// </summary>
		[DispId(1610809358)]
		object userObject
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809358)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610809358)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610874880)]
		bool hasChildGraph();

		/// <summary>
		/// childGraph crosses as a COM interface pointer. Check the bool result, because the attach
		/// is decided on the native side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610874881)]
		bool setChildGraph([In][MarshalAs(UnmanagedType.Interface)] ITSGraph childGraph);

		[DispId(1610874882)]
		ITSGraph childGraph
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610874882)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// Both nodes are passed in as interface pointers, and the bool carries the native result.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610940416)]
		bool connect([In][MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [In][MarshalAs(UnmanagedType.Interface)] ITSNode targetNode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610940417)]
		bool connected();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610940418)]
		bool disconnect();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610940419)]
		bool disconnected();

		/// <summary>
		/// Omitting undirected compiles as false, because C# bakes the default into the caller.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610940420)]
		bool isMultiEdge([In] bool undirected = false);

		[DispId(1610940421)]
		string name
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940421)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940421)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(1610940423)]
		ITSGraph nearestCommonGraph
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940423)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(1610940424)]
		ITSGraph ownerGraph
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940424)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(1610940425)]
		ITSNode sourceNode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940425)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(1610940426)]
		ITSNode targetNode
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940426)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(1610940427)]
		bool reflexive
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940427)]
			get;
		}

		/// <summary>
		/// Omitting inOwnCoordSystem compiles as false. The rectangle comes back as a
		/// runtime-wrapped COM interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611005952)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSRect getBoundingRect([In] bool inOwnCoordSystem = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611005953)]
		bool hidden();

		[DispId(1611071488)]
		ITSDEdge ownerEdge
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1611071488)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
	}
}
