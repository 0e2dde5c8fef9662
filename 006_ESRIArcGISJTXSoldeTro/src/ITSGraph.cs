/*
 * Declares the managed view of a native dual COM graph interface, through which nodes and edges
 * are added, inserted, removed or discarded, and the graph's counts, lists, name and owners are
 * read. Each member is an InternalCall stub that the runtime forwards to the COM object, through
 * its vtable or, for late-bound callers, through IDispatch by the listed DispId. Nodes and edges
 * cross as interface pointers, lists come back as ITSDList objects, and name crosses as a BSTR. No
 * member uses PreserveSig, so a failing HRESULT from the native side is raised as an exception and
 * each return value is the method's retval.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    /// <summary>
    /// The Guid must equal the native interface's IID, because QueryInterface on the COM object
    /// uses it to hand back this interface; the dual flags let the same object be reached both
    /// early-bound and late-bound.
    /// </summary>
    [ComImport]
    [Guid("9B930F00-40F7-4E6B-961B-0FBA68A62076")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSGraph : ITSGraphObject
    {
        /// <summary>
        /// Declaration order fixes the vtable slot each member is called through, so inserting,
        /// removing or reordering any member, these type tests included, sends every later call to
        /// a different native method.
        /// </summary>
        [DispId(1610743808)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743808)] get; }
        /// <summary>
        /// Each type test is its own call across the COM boundary, and its bool result is
        /// marshalled as VARIANT_BOOL, the COM-interop default for bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)]
        bool isConnector();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)]
        bool isConnectorLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)]
        bool isEdge();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809347)]
        bool isEdgeLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809348)]
        bool isGraph();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809349)]
        bool isGraphLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809350)]
        bool isGraphManager();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809351)]
        bool isLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)]
        bool isNode();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809353)]
        bool isNodeLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809354)]
        bool isPathEdge();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809355)]
        bool isPathNode();
        /// <summary>
        /// Getter and setter share one DispId, so a late-bound caller reaches both through the same
        /// id and picks the accessor by invoke kind.
        /// </summary>
        [DispId(1610809356)]
        int userField { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809356)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809356)] set; }
        /// <summary>
        /// Marshalled as a VARIANT, so a value or any COM object can be attached; a managed object passes
        /// through its COM-callable wrapper.
        /// </summary>
        [DispId(1610809358)]
        object userObject { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809358)] [return: MarshalAs(UnmanagedType.Struct)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809358)] [param: MarshalAs(UnmanagedType.Struct)] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874880)]
        bool hasNodes();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874881)]
        bool hasEdges();
        /// <summary>
        /// Both endpoints go in as interface pointers to native nodes, and the edge comes back
        /// inside a runtime-callable wrapper that holds a reference to the native edge until the
        /// wrapper is released or collected.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874882)]
        ITSEdge addEdge([In] [MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [In] [MarshalAs(UnmanagedType.Interface)] ITSNode targetNode);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874883)]
        ITSNode addNode();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874884)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildAllChildGraphList();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874885)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildChildGraphList();
        /// <summary>
        /// Unlike removeEdge and removeNode, discardEdge and discardNode return nothing, so the
        /// caller gets no wrapper for the edge or node back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874886)]
        void discardEdge([In] [MarshalAs(UnmanagedType.Interface)] ITSEdge edge);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874887)]
        void discardNode([In] [MarshalAs(UnmanagedType.Interface)] ITSNode node);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874888)]
        void emptyTopology();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874889)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge insertEdge([In] [MarshalAs(UnmanagedType.Interface)] ITSEdge edge, [In] [MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [In] [MarshalAs(UnmanagedType.Interface)] ITSNode targetNode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874890)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSNode insertNode([In] [MarshalAs(UnmanagedType.Interface)] ITSNode node);
        [DispId(1610874891)]
        bool isChildGraph { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874891)] get; }
        /// <summary>
        /// Each read of a count or list property is a separate call into the native graph, so if
        /// the graph does not change in between, reading the value once before a loop saves one
        /// call per iteration.
        /// </summary>
        [DispId(1610874892)]
        int numberOfDisconnectedEdges { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874892)] get; }
        [DispId(1610874893)]
        int numberOfEdges { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874893)] get; }
        [DispId(1610874894)]
        int numberOfNodes { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874894)] get; }
        [DispId(1610874895)]
        ITSDList disconnectedEdgeList { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874895)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610874896)]
        ITSDList edgeList { [DispId(1610874896), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// undirected is optional, and its false default is compiled into each call site that omits
        /// it, so changing the default here reaches callers only when they are rebuilt.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874897)]
        ITSEdge incidentEdge([In] [MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [In] [MarshalAs(UnmanagedType.Interface)] ITSNode targetNode, [In] bool undirected = false);
        /// <summary>
        /// The name crosses as a BSTR in both directions, and a null string is passed as a null
        /// BSTR.
        /// </summary>
        [DispId(1610874898)]
        string name { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874898)] [return: MarshalAs(UnmanagedType.BStr)] get; [param: In] [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874898)] set; }
        [DispId(1610874900)]
        ITSDList nodeList { [DispId(1610874900), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610874901)]
        ITSGraphManager ownerGraphManager { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874901)] get; }
        [DispId(1610874902)]
        ITSGraphMember parentGraphMember { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874902)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874903)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge removeEdge([In] [MarshalAs(UnmanagedType.Interface)] ITSEdge edge);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874904)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSNode removeNode([In] [MarshalAs(UnmanagedType.Interface)] ITSNode node);
        /// <summary>
        /// The source graph is passed as this same interface, so the object given must expose
        /// ITSGraph through QueryInterface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874905)]
        bool transferTopology([In] [MarshalAs(UnmanagedType.Interface)] ITSGraph fromTransferGraph);
    }
}
