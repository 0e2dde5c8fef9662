/*
 * Declares a graph node for .NET callers, exposed by a native COM object. The members cover an ID,
 * kind tests, user slots, a child graph, in, out and total degree, edge lists, a name, the owner
 * graph, edge transfer from another node, bounds, visibility, position and an owner edge. Every
 * member forwards to the native object, and a failing HRESULT becomes a .NET exception because
 * PreserveSig is never set.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	/// The vtable comes only from these declarations, in order, and ITSGNode is not used for the
	/// layout, so the inherited members are repeated. Reordering, inserting or removing any member
	/// misaligns every later slot and calls the wrong native method. The Guid must match the native
	/// interface ID for casts to succeed.
	/// </summary>
	[Guid("2B6584A5-DD27-47F6-AF4C-2A5AFE0DC387")]
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSPNode : ITSGNode
	{
		[DispId(1610743808)]
		int ID
		{
			// InternalCall means there is no managed body, so the runtime dispatches the call to
			// the native object.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610743808)]
			get;
		}

		/// <summary>
		/// Each kind test returns the native bool on every call, with no managed caching.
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
		/// Get and set share one DispId, so late-bound callers address the property by a single ID.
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
		/// Stored as a VARIANT, so values and COM-visible objects round-trip.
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
		/// degree, inDegree and outDegree are read-only ints, each fetched from the native object
		/// on every access.
		/// </summary>
		[DispId(1610940416)]
		int degree
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940416)]
			get;
		}

		[DispId(1610940417)]
		int inDegree
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940417)]
			get;
		}

		[DispId(1610940418)]
		int outDegree
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940418)]
			get;
		}

		/// <summary>
		/// The edge list comes back as an ITSDList COM interface wrapped by the runtime.
		/// </summary>
		[DispId(1610940419)]
		ITSDList inEdgeList
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940419)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(1610940420)]
		string name
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940420)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940420)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(1610940422)]
		ITSDList outEdgeList
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940422)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(1610940423)]
		ITSGraph ownerGraph
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940423)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// The transfer methods return void, so a native failure shows up only as an exception
		/// translated from the HRESULT. fromTransferNode is marshaled in as an interface pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610940424)]
		void transferInEdges([In][MarshalAs(UnmanagedType.Interface)] ITSNode fromTransferNode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610940425)]
		void transferIncidentEdges([In][MarshalAs(UnmanagedType.Interface)] ITSNode fromTransferNode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610940426)]
		void transferOutEdges([In][MarshalAs(UnmanagedType.Interface)] ITSNode fromTransferNode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611005952)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSRect getBoundingRect([In] bool inOwnCoordSystem = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611005953)]
		bool hidden();

		/// <summary>
		/// The coordinates are 32-bit ints. Omitting inOwnCoordSystem compiles as false at the call
		/// site, and the bool is the native result.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611005954)]
		bool move([In] int dx, [In] int dy, [In] bool inOwnCoordSystem = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611005955)]
		bool moveTo([In] int x, [In] int y, [In] bool inOwnCoordSystem = false);

		/// <summary>
		/// Setting x calls the native setter immediately, so sequential x and y writes are two
		/// separate COM calls.
		/// </summary>
		[DispId(1611005956)]
		int x
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1611005956)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1611005956)]
			[param: In]
			set;
		}

		[DispId(1611005958)]
		int y
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1611005958)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1611005958)]
			[param: In]
			set;
		}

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
