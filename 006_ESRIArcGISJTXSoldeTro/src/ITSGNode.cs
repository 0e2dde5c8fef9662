using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS.JTX.SoldeTro;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	/// Defines the interface for a graph node.
	/// </summary>
	[ComImport, Guid("BF0BACFB-873F-432B-BF5A-1E01A628FCAB"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSGNode : ITSNode
	{
		/// <summary>
		/// Identifies this node.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610743808)]
		int ID { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610743808)]
		get; }

		/// <summary>
		/// Determines if this node instance is a connector.
		/// </summary>
		/// <returns>Boolean</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809344)]
		bool isConnector();
		/// <summary>
		/// Determines if this node instance is a connector label.
		/// </summary>
		/// <returns>Boolean</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809345)]
		bool isConnectorLabel();
		/// <summary>
		/// Determines if this node instance is an edge.
		/// </summary>
		/// <returns>Boolean</returns>
		[DispId(1610809346)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool isEdge();
		/// <summary>
		/// Determines if this node instance is an edge label.
		/// </summary>
		/// <returns>Boolean</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809347)]
		bool isEdgeLabel();
		/// <summary>
		/// Determines if this node instance is a graph.
		/// </summary>
		/// <returns>Boolean</returns>
		[DispId(1610809348)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool isGraph();
		/// <summary>
		/// Determines if this node instance is a graph label.
		/// </summary>
		/// <returns>Boolean</returns>
		[DispId(1610809349)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool isGraphLabel();
		/// <summary>
		/// Determines if this node instance is a graph manager.
		/// </summary>
		/// <returns>Boolean</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809350)]
		bool isGraphManager();
		/// <summary>
		/// Determines if this node instance is a label.
		/// </summary>
		/// <returns>Boolean</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809351)]
		bool isLabel();
		/// <summary>
		/// Determines if this node instance is a node.
		/// </summary>
		/// <returns>Boolean</returns>
		[DispId(1610809352)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool isNode();
		/// <summary>
		/// Determines if this node instance is a node label.
		/// </summary>
		/// <returns>Boolean</returns>
		[DispId(1610809353)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool isNodeLabel();
		/// <summary>
		/// Determines if this node instance is a path edge.
		/// </summary>
		/// <returns>Boolean</returns>
		[DispId(1610809354)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool isPathEdge();
		/// <summary>
		/// Determines if this node instance is a path node.
		/// </summary>
		/// <returns>Boolean</returns>
		[DispId(1610809355)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool isPathNode();
		/// <summary>
		/// A property for accessing user field data persistently stored in this node instance.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809356)]
		int userField { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809356)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809356)] [param: In] set; }

		/// <summary>
		/// A property for accessing user data persistently stored in this node instance.
		/// </summary>
		/// <returns>Property</returns>
		/// <remarks>Objects that reference to the pointers are not serialized.</remarks>
		[DispId(1610809358)]
		object userObject { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809358)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809358)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }

		/// <summary>
		/// Determines if this node instance has a child graph.
		/// </summary>
		/// <returns>Boolean</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610874880)]
		bool hasChildGraph();
		/// <summary>
		/// The childGraph property has no setter, so this method is the only member here that
		/// attaches a child graph. The graph is passed as an interface pointer, and the Boolean
		/// result is separate from the graph itself. Use hasChildGraph or childGraph to check what
		/// is attached.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610874881)]
		bool setChildGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph childGraph);
		/// <summary>
		/// A property for accessing the child graph .
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610874882)]
		ITSGraph childGraph { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874882)] [return: MarshalAs(UnmanagedType.Interface)] get; }

		/// <summary>
		/// Returns the degree (the number of incident edges) of this node.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610940416)]
		int degree { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610940416)] get; }

		/// <summary>
		/// Returns the number of incoming edges.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610940417)]
		int inDegree { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610940417)] get; }

		/// <summary>
		/// Returns the number of outgoing edges.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610940418)]
		int outDegree { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610940418)] get; }

		/// <summary>
		/// Returns the list of incoming (target) edges for this node instance.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610940419)]
		ITSDList inEdgeList { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610940419)] [return: MarshalAs(UnmanagedType.Interface)] get; }

		/// <summary>
		/// A property for accessing node name.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610940420)]
		string name { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610940420)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610940420)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

		/// <summary>
		/// Returns the list of outgoing (source) edges for this node instance.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610940422)]
		ITSDList outEdgeList { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610940422)] [return: MarshalAs(UnmanagedType.Interface)] get; }

		/// <summary>
		/// A property for accessing the graph.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610940423)]
		ITSGraph ownerGraph { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610940423)] [return: MarshalAs(UnmanagedType.Interface)] get; }

		/// <summary>
		/// Changes the target for all incoming edges to be the target of another node.
		/// </summary>
		/// <remarks>After this operation, this node will have any incoming edges.</remarks>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610940424)]
		void transferInEdges([In, MarshalAs(UnmanagedType.Interface)] ITSNode fromTransferNode);
		/// <summary>
		/// Changes the source or target of all edges (incoming and outgoing) incident to this node to another node.
		/// </summary>
		/// <remarks>After this operation, this node will have a degree equal to zero.</remarks>
		[DispId(1610940425)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void transferIncidentEdges([In, MarshalAs(UnmanagedType.Interface)] ITSNode fromTransferNode);
		/// <summary>
		/// Changes the source for all outgoing edges to be the source of another node.
		/// </summary>
		/// <remarks>After this operation, this node will have any outgoing edges.</remarks>
		[DispId(1610940426)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void transferOutEdges([In, MarshalAs(UnmanagedType.Interface)] ITSNode fromTransferNode);
		/// <summary>
		/// Returns the smallest rectangle that encompasses the resulting accurate bounds of node and its visualization.
		/// </summary>
		/// <param name="inOwnCoordSystem"></param>
		/// <returns>Method</returns>
		/// <remarks>Smallest rectangle that encompasses the resulting accurate bounds of the instance and its visualization.</remarks>
		[DispId(1611005952)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		ITSRect getBoundingRect([In, Optional, MarshalAs(UnmanagedType.VariantBool), DefaultParameterValue(false)] bool inOwnCoordSystem);
		/// <summary>
		/// This is a method rather than a property, and this interface has no matching setter.
		/// Visibility can be read here but not changed through ITSGNode.
		/// </summary>
		[DispId(1611005953)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool hidden();
		/// <summary>
		/// dx and dy are integer offsets relative to the current position, unlike the absolute x
		/// and y taken by moveTo. For example, a node at (10, 20) moved by dx = 5 and dy = -3 is
		/// asked to go to (15, 17). inOwnCoordSystem is optional and defaults to false, the same
		/// default as getBoundingRect. Callers that omit it on both calls therefore measure and
		/// move in the same coordinate system. Passing true to only one of the two mixes coordinate
		/// systems.
		/// </summary>
		[DispId(1611005954)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool move([In] int dx, [In] int dy, [In, Optional, MarshalAs(UnmanagedType.VariantBool), DefaultParameterValue(false)] bool inOwnCoordSystem);
		/// <summary>
		/// x and y are absolute coordinates, not offsets. The x and y property setters also change
		/// the position, but they take no coordinate-system flag and return nothing. This method
		/// lets the caller pick the coordinate system through inOwnCoordSystem, which defaults to
		/// false, and it reports a Boolean result.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611005955)]
		bool moveTo([In] int x, [In] int y, [In, Optional, MarshalAs(UnmanagedType.VariantBool), DefaultParameterValue(false)] bool inOwnCoordSystem);

		/// <summary>
		/// A property for accessing the node x-coordinate.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1611005956)]
		int x { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1611005956)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1611005956)] [param: In] set; }

		/// <summary>
		/// A property for accessing the node y-coordinate.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1611005958)]
		int y { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1611005958)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1611005958)] [param: In] set; }

	}
}
