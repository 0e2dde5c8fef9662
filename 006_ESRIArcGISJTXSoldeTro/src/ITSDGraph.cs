/*
 * Declares, as a COM interface, the managed view of an unmanaged graph object: its topology
 * (nodes, edges, child graphs), its labels, its hide and fold state, its margins and its
 * coordinate transforms. Nothing here runs in managed code. ComImport with the Guid lets the
 * runtime cast a COM object to this type, and each InternalCall member is routed either through
 * the object's vtable or, because the interface is dual and dispatchable, through IDispatch by its
 * DispId. Other interfaces of this namespace serve as parameter and result types, so nodes, edges,
 * lists, points and rects cross the boundary as COM references. Strings cross as BSTRs and the
 * user object as a VARIANT.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The runtime maps a ComImport interface's methods to vtable slots in the order they are
    /// declared here. Reordering, inserting or removing a member would send early-bound calls to
    /// the wrong native function, even though late-bound calls by DispId would still resolve.
    /// </summary>
    [ComImport]
    [Guid("01AD5B45-94AB-4620-B894-38C0973225BF")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSDGraph : ESRI.ArcGIS.JTX.SoldeTro.ITSGraph {
        
        /// <summary>
        /// Read-only integer identifier. Its DispId has different upper 16 bits from the blocks
        /// that follow, and each block steps its DispIds by one per slot from its own base.
        /// </summary>
        [DispId(1610743808)]
        int ID {
            [DispId(1610743808)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// This is the first of twelve parameterless bool queries, from isConnector to isPathNode,
        /// with consecutive DispIds. Each one is a separate call into the COM object, so a caller
        /// testing several of them pays one cross-boundary call per test.
        /// </summary>
        [DispId(1610809344)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool isConnector();
        
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool isConnectorLabel();
        
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool isEdge();
        
        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool isEdgeLabel();
        
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool isGraph();
        
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool isGraphLabel();
        
        [DispId(1610809350)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool isGraphManager();
        
        [DispId(1610809351)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool isLabel();
        
        [DispId(1610809352)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool isNode();
        
        [DispId(1610809353)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool isNodeLabel();
        
        [DispId(1610809354)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool isPathEdge();
        
        [DispId(1610809355)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool isPathNode();
        
        /// <summary>
        /// A read/write integer slot alongside userObject. After each property that has a setter,
        /// the next member's DispId skips one value, as here from userField to userObject. New
        /// DispIds must not reuse a skipped value.
        /// </summary>
        [DispId(1610809356)]
        int userField { 
            [DispId(1610809356)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            // The setter shares the getter's DispId. [In] marks the value as passed one way only,
            // so nothing is copied back to the caller.
            [DispId(1610809356)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// This is marshalled as a VARIANT, so a value or any COM-visible object can be stored. A managed
        /// object passed here is exposed through a COM callable wrapper. The reference it holds can
        /// keep that object alive while the engine keeps it.
        /// </summary>
        [DispId(1610809358)]
        object userObject {
            // The getter converts the stored VARIANT back into a managed object, so the runtime
            // type a caller sees depends on the VARIANT's type, not on what the caller expects.
            [DispId(1610809358)]
            [return: MarshalAs(UnmanagedType.Struct)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610809358)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Struct)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Start of a third DispId block, whose upper 16 bits differ from the previous one.
        /// hasNodes and hasEdges give a yes/no answer without fetching a list or a count.
        /// </summary>
        [DispId(1610874880)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool hasNodes();
        
        [DispId(1610874881)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool hasEdges();
        
        /// <summary>
        /// Takes the two endpoint nodes as interface pointers and returns the new edge as an
        /// ITSEdge reference. The caller holds that reference through a runtime callable wrapper.
        /// </summary>
        [DispId(1610874882)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEdge addEdge([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSNode sourceNode, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSNode targetNode);
        
        /// <summary>
        /// Takes no arguments and returns the node the COM object creates. Compare insertNode,
        /// which takes an existing ITSNode.
        /// </summary>
        [DispId(1610874883)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSNode addNode();
        
        /// <summary>
        /// Each build call is a method rather than a property, so every call asks the COM object
        /// again. A caller that needs the list more than once can keep the returned ITSDList in a
        /// local.
        /// </summary>
        [DispId(1610874884)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildAllChildGraphList();
        
        [DispId(1610874885)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildChildGraphList();
        
        /// <summary>
        /// Returns nothing. By contrast, removeEdge returns the edge it is given, so callers that
        /// need to reuse an edge go through that method.
        /// </summary>
        [DispId(1610874886)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void discardEdge([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEdge edge);
        
        [DispId(1610874887)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void discardNode([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSNode node);
        
        /// <summary>
        /// Takes no arguments and returns nothing, so a caller has to query numberOfNodes or
        /// numberOfEdges afterwards to observe the effect.
        /// </summary>
        [DispId(1610874888)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void emptyTopology();
        
        /// <summary>
        /// Accepts an ITSEdge, the same type removeEdge returns, plus source and target nodes. A
        /// reference returned by removeEdge can therefore be passed straight back here.
        /// </summary>
        [DispId(1610874889)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEdge insertEdge([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEdge edge, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSNode sourceNode, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSNode targetNode);
        
        [DispId(1610874890)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSNode insertNode([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSNode node);
        
        /// <summary>
        /// Read-only bool. Like every getter here, each read is a call into the COM object, not a
        /// field access.
        /// </summary>
        [DispId(1610874891)]
        bool isChildGraph {
            [DispId(1610874891)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// The four count properties are plain int getters. Reading one inside a loop condition
        /// makes a COM call on every iteration, so hoisting it into a local avoids repeated calls.
        /// </summary>
        [DispId(1610874892)]
        int numberOfDisconnectedEdges {
            [DispId(1610874892)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610874893)]
        int numberOfEdges {
            [DispId(1610874893)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610874894)]
        int numberOfNodes {
            [DispId(1610874894)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Returns an ITSDList through a getter, unlike the build methods. Its DispId sits in the
        /// same block as edgeList and nodeList.
        /// </summary>
        [DispId(1610874895)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList disconnectedEdgeList {
            [DispId(1610874895)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610874896)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList edgeList {
            [DispId(1610874896)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Looks up an edge between two given nodes. undirected defaults to false, so callers that
        /// omit it get the directed lookup.
        /// </summary>
        [DispId(1610874897)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEdge incidentEdge([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSNode sourceNode, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSNode targetNode, [In()] bool undirected = false);
        
        /// <summary>
        /// Marshalled as a BSTR both ways. A null managed string crosses as a null BSTR pointer,
        /// and the next DispId skips one value because of the setter.
        /// </summary>
        [DispId(1610874898)]
        string name {
            [DispId(1610874898)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610874898)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// DispId jumps past the value after name, following the rule that a settable property
        /// takes two DispId values.
        /// </summary>
        [DispId(1610874900)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeList {
            [DispId(1610874900)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Returns the owning manager as an ITSGraphManager interface reference. Nothing in this
        /// interface lets a caller set it.
        /// </summary>
        [DispId(1610874901)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSGraphManager ownerGraphManager {
            [DispId(1610874901)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Typed as ITSGraphMember rather than a concrete node or edge interface. A caller that
        /// needs node- or edge-specific members has to cast the result.
        /// </summary>
        [DispId(1610874902)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSGraphMember parentGraphMember {
            [DispId(1610874902)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Returns an ITSEdge, unlike discardEdge, which returns void. removeNode below follows the
        /// same pattern for nodes.
        /// </summary>
        [DispId(1610874903)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEdge removeEdge([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEdge edge);
        
        [DispId(1610874904)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSNode removeNode([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSNode node);
        
        /// <summary>
        /// The parameter is typed as ITSGraph, the base interface, so any ITSDGraph can be passed.
        /// The bool result is the only feedback the caller gets from the call.
        /// </summary>
        [DispId(1610874905)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool transferTopology([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSGraph fromTransferGraph);
        
        /// <summary>
        /// Start of a fourth DispId block. labelString defaults to an empty string rather than
        /// null, so omitting it still passes a BSTR.
        /// </summary>
        [DispId(1610940416)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSGraphLabel addLabel([In()] [MarshalAs(UnmanagedType.BStr)] string labelString = @"");
        
        /// <summary>
        /// Each margin side has two settable values: an int "ConstantSpacing" and a short
        /// "ProportionalSpacing". The short is 16-bit, so a value outside its range has to be
        /// narrowed explicitly before it can be assigned.
        /// </summary>
        [DispId(1610940417)]
        int bottomMarginConstantSpacing {
            [DispId(1610940417)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940417)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// The DispId skips one value after each of these paired margin properties because both
        /// have setters.
        /// </summary>
        [DispId(1610940419)]
        short bottomMarginProportionalSpacing {
            [DispId(1610940419)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940419)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// The four parameterless list builders in this block (fold, nested, contained intergraph
        /// edges, and their "All" variants) each return a fresh call result as an ITSDList.
        /// </summary>
        [DispId(1610940421)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildAllFoldGraphList();
        
        [DispId(1610940422)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildAllNestedGraphList();
        
        [DispId(1610940423)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildContainedIntergraphEdgeList();
        
        [DispId(1610940424)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildFoldGraphList();
        
        /// <summary>
        /// Both flags default to false. A call with no arguments asks only for meta edges that are
        /// neither disconnected nor hidden, going by the flag names.
        /// </summary>
        [DispId(1610940425)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildMetaEdges([In()] bool includeDisconnectedMetaEdges = false, [In()] bool includeHiddenMetaEdges = false);
        
        [DispId(1610940426)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildNestedGraphList();
        
        /// <summary>
        /// Takes no arguments. It is paired by name with expandAll, at the next DispId after
        /// discardLabel.
        /// </summary>
        [DispId(1610940427)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void collapseAll();
        
        [DispId(1610940428)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool hasHideGraphs();
        
        /// <summary>
        /// The parameter has the same name as the method. Because it returns bool, the call reports
        /// a result instead of acting as a plain setter.
        /// </summary>
        [DispId(1610940429)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool disableGraphBounds([In()] bool disableGraphBounds);
        
        /// <summary>
        /// These five discardAll methods each take no arguments and return void. discardLabel
        /// instead targets a single ITSGraphLabel.
        /// </summary>
        [DispId(1610940430)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void discardAllConnectorLabels();
        
        [DispId(1610940431)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void discardAllEdgeLabels();
        
        [DispId(1610940432)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void discardAllGraphLabels();
        
        [DispId(1610940433)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void discardAllLabels();
        
        [DispId(1610940434)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void discardAllNodeLabels();
        
        [DispId(1610940435)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void discardLabel([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSGraphLabel label);
        
        [DispId(1610940436)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void expandAll();
        
        /// <summary>
        /// [In] applies to the interface pointer only. The callee can still act on the ITSPoint
        /// through that pointer, so a caller should not assume the object is unchanged after the
        /// call. The same holds for the rect and size variants.
        /// </summary>
        [DispId(1610940437)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool expandedTransformPoint([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSPoint point);
        
        [DispId(1610940438)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool expandedTransformRect([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSRect rect);
        
        [DispId(1610940439)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool expandedTransformSize([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSSize size);
        
        /// <summary>
        /// Takes a folder node, a fold graph and the selected nodes. The two result lists are
        /// marked Optional, so C# callers may leave them out, and keepHidden defaults to true.
        /// </summary>
        [DispId(1610940440)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool fold([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDNode folderNode, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph foldGraph, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList selectedNodeList, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList foldedNodeList, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList foldedEdgeList, [In()] bool keepHidden = true);
        
        /// <summary>
        /// inOwnCoordSystem defaults to false in all three bounding-rect getters and in
        /// getViewRect. Callers that want the graph's own coordinates must pass true.
        /// </summary>
        [DispId(1610940441)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect getBoundingRect([In()] bool inOwnCoordSystem = false);
        
        [DispId(1610940442)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect getBoundingRectWithContainedIntergraphEdges([In()] bool inOwnCoordSystem = false);
        
        [DispId(1610940443)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect getMarginBoundingRect([In()] bool inOwnCoordSystem = false);
        
        /// <summary>
        /// Returns an ITSSize. setMinSizeOfMarginBoundingRect takes the same type, so a size read
        /// here can be adjusted and passed back.
        /// </summary>
        [DispId(1610940444)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSSize getMinSizeOfMarginBoundingRect();
        
        [DispId(1610940445)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect getViewRect([In()] bool inOwnCoordSystem = false);
        
        /// <summary>
        /// The has* queries in this block return bool with no arguments. They let a caller skip
        /// fetching a list or count when only presence matters.
        /// </summary>
        [DispId(1610940446)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool hasConnectorLabels();
        
        [DispId(1610940447)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool hasEdgeLabels();
        
        [DispId(1610940448)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool hasExpandedNodes();
        
        [DispId(1610940449)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool hasFolderNodes();
        
        [DispId(1610940450)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool hasGraphLabels();
        
        [DispId(1610940451)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool hasHiddenEdges();
        
        [DispId(1610940452)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool hasHiddenNodes();
        
        [DispId(1610940453)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool hasLabels();
        
        [DispId(1610940454)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool hasNodeLabels();
        
        /// <summary>
        /// Both selection lists are required. The two output-style lists are Optional. Unlike
        /// unhide, hide has no trailing bool option.
        /// </summary>
        [DispId(1610940455)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void hide([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList selectedNodeList, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList selectedEdgeList, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList hiddenNodeList, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList hiddenEdgeList);
        
        /// <summary>
        /// Takes an existing ITSGraphLabel. removeLabel later in this block returns the same type,
        /// so a removed label can be passed back here.
        /// </summary>
        [DispId(1610940456)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSGraphLabel insertLabel([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSGraphLabel label);
        
        /// <summary>
        /// These three inverse transforms mirror the expandedTransform methods, taking the same
        /// point, rect and size types. Each returns bool rather than a new object.
        /// </summary>
        [DispId(1610940457)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool inverseExpandedTransformPoint([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSPoint point);
        
        [DispId(1610940458)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool inverseExpandedTransformRect([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSRect rect);
        
        [DispId(1610940459)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool inverseExpandedTransformSize([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSSize size);
        
        /// <summary>
        /// isAnchorGraph and isHideGraph are read-only flags. anchorGraph and hideGraph later
        /// return the related graphs as ITSDGraph references.
        /// </summary>
        [DispId(1610940460)]
        bool isAnchorGraph {
            [DispId(1610940460)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610940461)]
        bool isHideGraph {
            [DispId(1610940461)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Left side of the margin pairs. Like the other sides it has an int constant part and a
        /// short proportional part, each with get and set.
        /// </summary>
        [DispId(1610940462)]
        int leftMarginConstantSpacing {
            [DispId(1610940462)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940462)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        [DispId(1610940464)]
        short leftMarginProportionalSpacing {
            [DispId(1610940464)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940464)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Read-only bool, distinct from the nestedView spacing properties that follow, which are
        /// all settable.
        /// </summary>
        [DispId(1610940466)]
        bool nested {
            [DispId(1610940466)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// The nestedView spacings repeat the margin pattern for the bottom, left, right and top
        /// sides. That makes eight settable properties, and each skips the next DispId for its
        /// setter.
        /// </summary>
        [DispId(1610940467)]
        int nestedViewBottomConstantSpacing {
            [DispId(1610940467)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940467)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        [DispId(1610940469)]
        short nestedViewBottomProportionalSpacing {
            [DispId(1610940469)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940469)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        [DispId(1610940471)]
        int nestedViewLeftConstantSpacing {
            [DispId(1610940471)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940471)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        [DispId(1610940473)]
        short nestedViewLeftProportionalSpacing {
            [DispId(1610940473)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940473)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        [DispId(1610940475)]
        int nestedViewRightConstantSpacing {
            [DispId(1610940475)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940475)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        [DispId(1610940477)]
        short nestedViewRightProportionalSpacing {
            [DispId(1610940477)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940477)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        [DispId(1610940479)]
        int nestedViewTopConstantSpacing {
            [DispId(1610940479)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940479)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        [DispId(1610940481)]
        short nestedViewTopProportionalSpacing {
            [DispId(1610940481)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940481)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// The label counts are split by kind (connector, edge, graph, node) plus a total, each a
        /// separate read-only call.
        /// </summary>
        [DispId(1610940483)]
        int numberOfConnectorLabels {
            [DispId(1610940483)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610940484)]
        int numberOfEdgeLabels {
            [DispId(1610940484)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610940485)]
        int numberOfGraphLabels {
            [DispId(1610940485)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610940486)]
        int numberOfLabels {
            [DispId(1610940486)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610940487)]
        int numberOfNodeLabels {
            [DispId(1610940487)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Returns an ITSDGraph, so the result offers this same interface and can be queried
        /// further with the same members.
        /// </summary>
        [DispId(1610940488)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph anchorGraph {
            [DispId(1610940488)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Exposes a folder node as a read-only ITSDNode. fold and unfold take a folder node as
        /// their first argument.
        /// </summary>
        [DispId(1610940489)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDNode folderNode {
            [DispId(1610940489)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// hideFromGraph and hideGraph are both read-only ITSDGraph references, with consecutive
        /// DispIds.
        /// </summary>
        [DispId(1610940490)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph hideFromGraph {
            [DispId(1610940490)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610940491)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph hideGraph {
            [DispId(1610940491)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Read-only list getter. Unlike addLabel or insertLabel, it does not change the graph.
        /// </summary>
        [DispId(1610940492)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList labelList {
            [DispId(1610940492)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// nestedWithinGraph and nestedWithinNode are read-only and typed as ITSDGraph and
        /// ITSDNode. The caller sees them as COM references, not managed copies.
        /// </summary>
        [DispId(1610940493)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph nestedWithinGraph {
            [DispId(1610940493)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610940494)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDNode nestedWithinNode {
            [DispId(1610940494)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// parentEdge and parentNode return the ITSD-prefixed edge and node types, while
        /// parentGraphMember returns the broader ITSGraphMember.
        /// </summary>
        [DispId(1610940495)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDEdge parentEdge {
            [DispId(1610940495)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610940496)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDNode parentNode {
            [DispId(1610940496)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Read-only. It returns the ITSTransform object itself as an interface reference, so the
        /// caller does not get a snapshot value.
        /// </summary>
        [DispId(1610940497)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSTransform transform {
            [DispId(1610940497)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610940498)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSGraphLabel removeLabel([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSGraphLabel label);
        
        /// <summary>
        /// The mode argument is passed as its declared ITSMultiEdgeMode type with no MarshalAs
        /// override. reorganizeReflexiveEdges takes no arguments.
        /// </summary>
        [DispId(1610940499)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void reorganizeMultiEdges([In()] ESRI.ArcGIS.JTX.SoldeTro.ITSMultiEdgeMode mode);
        
        [DispId(1610940500)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void reorganizeReflexiveEdges();
        
        [DispId(1610940501)]
        int rightMarginConstantSpacing {
            [DispId(1610940501)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940501)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        [DispId(1610940503)]
        short rightMarginProportionalSpacing {
            [DispId(1610940503)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940503)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// This is a method, not a property setter, so it has a DispId of its own rather than
        /// sharing one with getMinSizeOfMarginBoundingRect.
        /// </summary>
        [DispId(1610940505)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void setMinSizeOfMarginBoundingRect([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSSize size);
        
        [DispId(1610940506)]
        int topMarginConstantSpacing {
            [DispId(1610940506)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940506)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        [DispId(1610940508)]
        short topMarginProportionalSpacing {
            [DispId(1610940508)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [DispId(1610940508)]
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Mirrors fold but takes only the folder node. Its result lists are Optional, and
        /// keepHidden again defaults to true.
        /// </summary>
        [DispId(1610940510)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool unfold([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDNode folderNode, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList unfoldedNodeList, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList unfoldedEdgeList, [In()] bool keepHidden = true);
        
        /// <summary>
        /// Same list layout as hide, plus edgeCompletion, which defaults to true. Callers that omit
        /// it get the true behavior.
        /// </summary>
        [DispId(1610940511)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void unhide([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList selectedNodeList, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList selectedEdgeList, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList unhiddenNodeList, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList unhiddenEdgeList, [In()] bool edgeCompletion = true);
        
        /// <summary>
        /// Takes no arguments and has the last DispId in the interface. A member added after it
        /// needs a DispId that does not clash with any value used above.
        /// </summary>
        [DispId(1610940512)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void unhideAll();
    }
}
