#pragma warning disable 1591

namespace ESRI.ArcGIS.JTX.SoldeTro
{

    [System.Runtime.InteropServices.Guid("E86B90BB-D2D2-4D6A-BCBE-971924EF2030")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface ITSDEdge : ESRI.ArcGIS.JTX.SoldeTro.ITSGEdge
    {

        /// <summary>
        /// Gets the unique ID of the edge.
        /// </summary>
        /// <returns>
        /// The unique ID of the edge.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610743808)]
        int ID { [System.Runtime.InteropServices.DispId(1610743808), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// Determines whether the current object is an instance of GConnector.
        /// </summary>
        /// <returns>
        /// true if the current object is an instance of GConnector; false, otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610809344)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isConnector();

        /// <summary>
        /// Determines whether the current object is an instance of GConnectorLabel.
        /// </summary>
        /// <returns>
        /// true if the current object is an instance of GConnectorLabel; false, otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610809345)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isConnectorLabel();

        /// <summary>
        /// Determines whether the current object is an instance of GEdge, i.e., edge
        /// or meta-edge.
        /// </summary>
        /// <returns>
        /// true if the current object is an instance of GEdge; false, otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610809346)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isEdge();

        /// <summary>
        /// Determines whether the current object is an instance of GEdgeLabel.
        /// </summary>
        /// <returns>
        /// true if the current object is an instance of GEdgeLabel; false, otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610809347)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isEdgeLabel();

        /// <summary>
        /// Determines whether the current object is an instance of GGraph.
        /// </summary>
        /// <returns>
        /// true if the current object is an instance of GGraph; false, otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610809348)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isGraph();

        /// <summary>
        /// Determines whether the current object is an instance of GGraphLabel.
        /// </summary>
        /// <returns>
        /// true if the current object is an instance of GGraphLabel; false, otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610809349)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isGraphLabel();

        /// <summary>
        /// Determines whether the current object is an instance of GGraphManager.
        /// </summary>
        /// <returns>
        /// true if the current object is an instance of GGraphManager; false, otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610809350)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isGraphManager();

        /// <summary>
        /// Determines whether the current object is an instance of GLabel.
        /// </summary>
        /// <returns>
        /// true if the current object is an instance of GLabel; false, otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610809351)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isLabel();

        /// <summary>
        /// Determines whether the current object is an instance of GNode.
        /// </summary>
        /// <returns>
        /// true if the current object is an instance of GNode; false, otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610809352)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isNode();

        /// <summary>
        /// Determines whether the current object is an instance of GNodeLabel.
        /// </summary>
        /// <returns>
        /// true if the current object is an instance of GNodeLabel; false, otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610809353)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isNodeLabel();

        /// <summary>
        /// Determines whether the current object is an instance of GPathEdge.
        /// </summary>
        /// <returns>
        /// true if the current object is an instance of GPathEdge; false, otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610809354)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isPathEdge();

        /// <summary>
        /// Determines whether the current object is an instance of GPathNode.
        /// </summary>
        /// <returns>
        /// true if the current object is an instance of GPathNode; false, otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610809355)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isPathNode();

        /// <summary>
        /// Gets or sets the "user field" of the edge (node, label).
        /// </summary>
        /// <remarks>
        /// The "user field" can either be used to store a unique identifier for other application
        /// data, or simple load data from external sources (i.e. textual files).
        /// </remarks>
        [System.Runtime.InteropServices.DispId(1610809356)]
        int userField { [System.Runtime.InteropServices.DispId(1610809356), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.InteropServices.DispId(1610809356), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Gets or sets the "user object" of the edge (node, label).
        /// </summary>
        /// <remarks>
        /// The "user object" can be used to store a unique identifier for other application
        /// data.
        /// </remarks>
        [System.Runtime.InteropServices.DispId(1610809358)]
        object userObject { [System.Runtime.InteropServices.DispId(1610809358), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] get; [System.Runtime.InteropServices.DispId(1610809358), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: System.Runtime.InteropServices.In()]
        [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] set; }

        /// <summary>
        /// Checks whether this node has a child graph.
        /// </summary>
        /// <returns>
        /// true, if this node has a child graph, false otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610874880)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool hasChildGraph();

        /// <summary>
        /// Sets the specified childGraph as the childGraph of this node.
        /// </summary>
        /// <returns>
        /// true, in case of success, false in case of failure.
        /// </returns>
        /// <param name="childGraph">childGraph to be set.</param>
        [System.Runtime.InteropServices.DispId(1610874881)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool setChildGraph([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSGraph childGraph);

        /// <summary>
        /// Gets the child graph of this node.
        /// </summary>
        /// <remarks>
        /// The method hasChildGraph may be used to determine whether this node has a child graph.
        /// </remarks>
        /// <returns>
        /// The child graph.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610874882)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSGraph childGraph { [System.Runtime.InteropServices.DispId(1610874882), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        /// <summary>
        /// Connects this edge to specified sourceNode and targetNode.
        /// </summary>
        /// <returns>
        /// true, id this edge has been connected, false otherwise.
        /// </returns>
        /// <param name="sourceNode">Node that shall become the sourceNode of this edge.</param>
        /// <param name="targetNode">Node that shall become the targetNode of this edge.</param>
        [System.Runtime.InteropServices.DispId(1610940416)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool connect([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSNode sourceNode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSNode targetNode);

        /// <summary>
        /// Returns whether this edge is attached to source- and target node.
        /// </summary>
        /// <returns>
        /// true, id this edge is connected, false otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610940417)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool connected();

        /// <summary>
        /// Disconnects this edge from source- and target node.
        /// </summary>
        /// <returns>
        /// true, if this edge has been disconnected, false otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610940418)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool disconnect();

        /// <summary>
        /// Returns whether this edge is diconnected from source- and target node.
        /// </summary>
        /// <returns>
        /// true, id this edge is disconnected, false otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610940419)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool disconnected();

        /// <summary>
        /// Checks whether this edge is (part of) a multi edge, i.e. there are other edges "parallel"
        /// to it.
        /// </summary>
        /// <returns>
        /// true, if this edge is (part of) a multi edge, false otherwise.
        /// </returns>
        /// <param name="undirected">undirected flag.</param>
        [System.Runtime.InteropServices.DispId(1610940420)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isMultiEdge([System.Runtime.InteropServices.In()] bool undirected = false);
        
        /// <summary>
        /// Gets or sets the name of this node.
        /// </summary>
        /// <remarks>Determines the text of the node's label, if the node has (exactly) one NodeLabel.
        /// i.e. a Node created automatically by a Method  or a Node created by the addNode method with parameter string "node label text"
        /// else sets/gets string to/from the first node label</remarks>
        /// <returns>
        /// The name.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610940421)]
        string name { [System.Runtime.InteropServices.DispId(1610940421), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.InteropServices.DispId(1610940421), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: System.Runtime.InteropServices.In()]
        [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }

        /// <summary>
        /// Gets the nearest common graph of sourceNode and targetNode.
        /// </summary>
        /// <remarks>
        /// if sourceNode and targetNode are the same node, the graph that owns them is returned.<br/>
        /// if sourceNode and targetNode are siblings, their common parent graph is returned.<br/>
        /// otherwise if sourceNode is an ancestor of targetNode, sourceNode will be returned, and vice versa.
        /// </remarks>
        /// <returns>
        /// The nearest common graph of sourceNode and targetNode.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610940423)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSGraph nearestCommonGraph { [System.Runtime.InteropServices.DispId(1610940423), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        /// <summary>
        /// Gets graph that owns (contains) this node (label).
        /// </summary>
        /// <returns>
        /// Owner graph.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610940424)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSGraph ownerGraph { [System.Runtime.InteropServices.DispId(1610940424), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        /// <summary>
        /// Gets this edge's sourceNode.
        /// </summary>
        /// <returns>
        /// sourceNode of this edge, 0 if edge has no sourceNode.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610940425)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSNode sourceNode { [System.Runtime.InteropServices.DispId(1610940425), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        /// <summary>
        /// Gets this edge's targetNode.
        /// </summary>
        /// <returns>
        /// targetNode of this edge, 0 if edge has no targetNode.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610940426)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSNode targetNode { [System.Runtime.InteropServices.DispId(1610940426), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        /// <summary>
        /// returns the reflexive property of an edge:
        ///  true   if sourceNode = targetNode, false otherewise.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610940427)]
        bool reflexive { [System.Runtime.InteropServices.DispId(1610940427), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// Computes the bounding rectangle of this node in its owner graph's coordinate system
        /// (if inOwnCoordSystem = false) or in his own coordinate system (if inOwnCoordSystem = true).
        /// </summary>
        /// <returns>
        /// bounding rectangle.
        /// </returns>
        /// <param name="inOwnCoordSystem">if false (default), return bounding rect in physical coordinate system<br/>
        /// if true, return bounding rect in logical coordinate system</param>
        [System.Runtime.InteropServices.DispId(1611005952)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect getBoundingRect([System.Runtime.InteropServices.In()] bool inOwnCoordSystem = false);

        /// <summary>
        /// Checks whether this edge is hidden.
        /// </summary>
        /// <remarks>Note that `hidden' contrasts `visible' and not `hidden-by-filter'.</remarks>
        /// <returns>
        /// true, if this edge is hidden, false otherwise.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1611005953)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool hidden();

        /// <summary>
        /// adds a new bend to a path edge at specified position.
        /// </summary>
        /// <remarks>
        /// a bend can only be added if the path is not orthogonally routed (orthogonalRouting property is false).
        /// </remarks>
        /// <returns>
        /// The new created bend.
        /// </returns>
        /// <param name="pathEdge">path edge the bend is to be added to.(will be its ownerEdge)</param>
        /// <param name="pointX">x coordinate of the bend. must be >= 0</param>
        /// <param name="pointY">y coordinate of the bend. must be >= 0</param>
        /// <param name="inOwnCoordSystem">determines whether coordinates are specified in pathEdges owner graph's coordinate system
        /// (default = false) or in the path edge's coordinate sytem (true)</param>
        [System.Runtime.InteropServices.DispId(1611071488)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPNode addBend([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSPEdge pathEdge, [System.Runtime.InteropServices.In()] int pointX, [System.Runtime.InteropServices.In()] int pointY, [System.Runtime.InteropServices.In()] bool inOwnCoordSystem = false);

        /// <summary>
        /// adds a new bend to a path edge after specified path node.
        /// </summary>
        /// <remarks>
        /// a bend can only be added if the path is not orthogonally routed (orthogonalRouting property is false).
        /// </remarks>
        /// <returns>
        /// The new created bend.
        /// </returns>
        /// <param name="pathNode">path node after which the new bend shall be added</param>
        /// <param name="pointX">x coordinate of the bend. must be >= 0</param>
        /// <param name="pointY">y coordinate of the bend. must be >= 0</param>
        /// <param name="inOwnCoordSystem">determines whether coordinates are specified in pathEdges owner graph's coordinate system
        /// (default = false) or in the path edge's coordinate sytem (true)</param>
        [System.Runtime.InteropServices.DispId(1611071489)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPNode addBendAfter([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSPNode pathNode, [System.Runtime.InteropServices.In()] int pointX, [System.Runtime.InteropServices.In()] int pointY, [System.Runtime.InteropServices.In()] bool inOwnCoordSystem = false);

        /// <summary>
        /// adds a new label to an edge.
        /// </summary>
        /// <returns>
        /// The label.
        /// </returns>
        /// <param name="labelString">Text the new label shall display.</param>
        [System.Runtime.InteropServices.DispId(1611071490)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeLabel addLabel([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string labelString = "");

        /// <summary>
        /// computes all point coordinates of an edge and stores them in a list (this method has no side effects to the edge itself).
        /// </summary>
        /// <returns>
        /// The point list.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1611071491)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildPointList();

        /// <summary>
        /// computes all PathNodes of an edge and stores them in a list. the positions of the pathNodes are intersection points with their owner nodes.
        /// </summary>
        /// <returns>
        /// The path node list.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1611071492)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildPathNodeList();

        /// <summary>
        /// Gets or sets whether the source end of this path edge shall be clipped to the bounding rectangle of its source node.
        /// </summary>
        /// <remarks>
        /// together with clipTargetSide, this can be used to create Edges with only one end visisble,<br/>
        /// using the displayed end as an arrowhead
        /// </remarks>
        [System.Runtime.InteropServices.DispId(1611071493)]
        bool clipSourceSide { [System.Runtime.InteropServices.DispId(1611071493), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.InteropServices.DispId(1611071493), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Gets or sets whether the targetside end of a path edge shall be clipped to the bounding rectangle of its target node.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1611071495)]
        bool clipTargetSide { [System.Runtime.InteropServices.DispId(1611071495), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.InteropServices.DispId(1611071495), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Gets whether the edge wants to have perfectly orthogonal routing.
        /// </summary>
        /// <remarks>
        /// This property tells whether the edge wants to have perfectly orthogonal routing.
        /// </remarks>
        [System.Runtime.InteropServices.DispId(1611071497)]
        bool desiredOrthogonalRouting { [System.Runtime.InteropServices.DispId(1611071497), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// discards all Bends of a PathEdge.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1611071498)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void discardAllBends();

        /// <summary>
        /// discards an edge's all labels.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1611071499)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void discardAllLabels();

        /// <summary>
        /// removes a bend from an edge and deletes it.
        /// </summary>
        /// <returns>
        /// true, if bend has been discarded successfully, false otherwise.
        /// </returns>
        /// <param name="pathNode">node (needs to be an edge bend) to be removed).</param>
        [System.Runtime.InteropServices.DispId(1611071500)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool discardBend([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSPNode pathNode);

        /// <summary>
        /// discards (deletes) an edge's label.
        /// </summary>
        /// <param name="label">label to be discarded.</param>
        [System.Runtime.InteropServices.DispId(1611071501)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void discardLabel([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeLabel label);

        /// <summary>
        /// computes the bounding rectangle of the edge and all of its labels.
        /// </summary>
        /// <returns>
        /// The bounding rect with path nodes and labels.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1611071502)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect getBoundingRectWithPathNodesAndLabels([System.Runtime.InteropServices.In()] bool inOwnCoordSystem = false);

        /// <summary>
        /// Gets the source point of this PathEdge.
        /// </summary>
        /// <returns>
        /// The source point.
        /// </returns>
        /// <param name="inOwnCoordSystem">determines whether the returned point shall be given in this path edge's owner graph's coordinate system
        /// (default = false) or in the path edges local coordinate sytem (true).</param>
        [System.Runtime.InteropServices.DispId(1611071503)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPoint getSourcePoint([System.Runtime.InteropServices.In()] bool inOwnCoordSystem = false);

        /// <summary>
        /// Gets the target point of this PathEdge.
        /// </summary>
        /// <returns>
        /// The target point.
        /// </returns>
        /// <param name="inOwnCoordSystem">determines whether the returned point shall be given in this path edge's owner graph's coordinate system
        /// (default = false) or in the path edges local coordinate sytem (true).</param>
        [System.Runtime.InteropServices.DispId(1611071504)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPoint getTargetPoint([System.Runtime.InteropServices.In()] bool inOwnCoordSystem = false);

        /// <summary>
        /// Checks whether this edge has any bends.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1611071505)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool hasBends();

        /// <summary>
        /// Checks whether this edge has any labels.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1611071506)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool hasLabels();

        /// <summary>
        /// inserts an existing label to an edge.
        /// </summary>
        /// <returns>
        /// The label.
        /// </returns>
        /// <param name="label">label which shall be inserted.</param>
        [System.Runtime.InteropServices.DispId(1611071507)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeLabel insertLabel([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeLabel label);

        /// <summary>
        /// Determines whether the current edge is a MetaEdge.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1611071508)]
        bool isMetaEdge { [System.Runtime.InteropServices.DispId(1611071508), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// Gets the number of internal bends of this PathEdge.
        /// </summary>
        /// <returns>
        /// The number of internal bends.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1611071509)]
        int numberOfBends { [System.Runtime.InteropServices.DispId(1611071509), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// returns the number of Labels attached to an edge.
        /// </summary>
        /// <returns>
        /// The number of labels.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1611071510)]
        int numberOfLabels { [System.Runtime.InteropServices.DispId(1611071510), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// Gets the orthogonal routing of a path edge.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1611071511)]
        bool orthogonalRouting { [System.Runtime.InteropServices.DispId(1611071511), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// Gets the labels attached to an edge.
        /// </summary>
        /// <returns>
        /// The label list.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1611071512)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList labelList { [System.Runtime.InteropServices.DispId(1611071512), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        /// <summary>
        /// Gets or sets the source connector for this path edge.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1611071513)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSConnector sourceConnector { [System.Runtime.InteropServices.DispId(1611071513), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; [System.Runtime.InteropServices.DispId(1611071513), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: System.Runtime.InteropServices.In()]
        [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] set; }

        /// <summary>
        /// Gets source edge of a path edge. May return 0 if the path has no bends.
        /// </summary>
        /// <returns>
        /// The source edge.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1611071515)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPEdge sourceEdge { [System.Runtime.InteropServices.DispId(1611071515), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        /// <summary>
        /// Gets or sets the target connector for this path edge.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1611071516)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSConnector targetConnector { [System.Runtime.InteropServices.DispId(1611071516), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; [System.Runtime.InteropServices.DispId(1611071516), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [param: System.Runtime.InteropServices.In()]
        [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] set; }

        /// <summary>
        /// Gets target edge of a path edge. May return 0 if the path has no bends.
        /// </summary>
        /// <returns>
        /// The target edge.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1611071518)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPEdge targetEdge { [System.Runtime.InteropServices.DispId(1611071518), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        /// <summary>
        /// removes an edge label from an edge.
        /// </summary>
        /// <returns>
        /// pointer to removed edge label.
        /// </returns>
        /// <param name="label">label to be removed.</param>
        [System.Runtime.InteropServices.DispId(1611071519)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeLabel removeLabel([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeLabel label);
        
        /// <summary>
        /// repairs a broken orthogonal routing.
        /// </summary>
        /// <remarks>
        /// This may become necessary due to inappropriate usage
        /// </remarks>
        [System.Runtime.InteropServices.DispId(1611071520)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void repairOrthogonalRouting();

        /// <summary>
        /// re-routes a path with new point coordinates. Bend() and PathNodes are discarded.
        /// </summary>
        /// <returns>
        /// true , if rerouting has been successful, false otherwise.
        /// </returns>
        /// <param name="pointList">list of coordiantes (of TS_DPoint type) representing the path's geometry. Must contain at least two points (source and target point!).</param>
        /// <param name="inOwnCoordSystem">if true, the point specified in the list are considered to be given in the path edge's ownergraphs coordinate
        /// system. If false they are treated as path edge's local coordiante system coordinates (where a path edge origin is at 0/0).</param>
        [System.Runtime.InteropServices.DispId(1611071521)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool reroute([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList pointList, [System.Runtime.InteropServices.In()] bool inOwnCoordSystem = false);
    }

}
#pragma warning restore 1591
