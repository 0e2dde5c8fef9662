/*
 * Declares the COM dual interface for a graph node. It gives managed code type queries, an int and
 * a VARIANT for caller data, an optional child graph, degree counts, in- and out-edge lists, the
 * owning graph, and calls that move edges over from another node. Each member is an InternalCall
 * stub that the runtime routes to the COM object registered under the Guid, by vtable slot or by
 * DispId. Members must stay in their declared order, because a ComImport interface maps that order
 * directly onto vtable slots.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	[ComImport]
	[Guid("950CFD5A-C83D-468B-A6B1-43BFE9CA4A46")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
	public interface ITSNode : ITSGraphMember
	{
		[DispId(1610743808)]
		int ID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610743808)]
			get;
		}

		/// <summary>
		/// The twelve is... queries take no arguments and each returns a bool from the COM object.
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
		/// A plain int that the COM object stores and returns, read and written under a single
		/// DispId.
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
		/// Marshalled as a VARIANT, so a value or any COM object can be attached to the node and read back.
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
		/// The child graph goes in as a COM interface pointer, and the bool result has to be
		/// checked by the caller. childGraph below has no setter, so on this interface this call is
		/// the only way to attach a graph.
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
		/// degree, inDegree and outDegree are read-only, and the interface offers no way to set
		/// them directly.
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
		/// Edge lists come back as ITSDList interface pointers. name is declared between inEdgeList
		/// and outEdgeList, and that order must be kept to preserve the vtable layout.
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

		/// <summary>
		/// Read-only back-reference to the graph that owns this node, returned as a COM interface
		/// pointer.
		/// </summary>
		[DispId(1610940423)]
		ITSGraph ownerGraph
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610940423)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// The three transfer calls take the node whose edges move onto this one as their only
		/// argument and return nothing. Which edges move depends on the method chosen: in-edges,
		/// incident edges or out-edges.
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
	}
}
