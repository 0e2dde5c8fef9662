/*
 * Gives .NET code a typed view of a COM graph-manager object. Calls on it can go through the
 * vtable or, late-bound, through IDispatch. Each member's DispId names it for dispatch calls. The
 * MarshalAs attributes decide how values cross the boundary: graph objects and lists travel as COM
 * interface pointers, name as a BSTR, and userObject as a VARIANT. Trailing flags and graph
 * arguments are optional, so callers can omit them and let the declared defaults or null go
 * across.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid must match the COM interface's IID, because a cast to this interface asks the
    /// object for that IID and fails with InvalidCastException if it is wrong. The two TypeLibType
    /// flags mark the interface as dual, so both vtable and IDispatch calls reach it.
    /// </summary>
    [ComImport, Guid("DBB2E13D-A211-4E00-88BB-8867E138CADA"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSEGraphManager : ITSDGraphManager
    {
        /// <summary>
        /// A ComImport interface takes no vtable slots from its base interface, so the order of
        /// declarations here alone sets the slot layout. Inserting, removing or moving any member
        /// shifts every later slot, and early-bound calls would then reach the wrong native method.
        /// ID is read-only, since only a getter is declared.
        /// </summary>
        [DispId(0x60020000)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)] get; }
        /// <summary>
        /// By default a bool return in a COM interface is marshaled as VARIANT_BOOL, so -1 arrives
        /// as true and 0 as false. The same holds for every is… test below.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        bool isConnector();
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall)]
        bool isConnectorLabel();
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        bool isEdge();
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
        bool isEdgeLabel();
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        bool isGraph();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        bool isGraphLabel();
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        bool isGraphManager();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        bool isLabel();
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall)]
        bool isNode();
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall)]
        bool isNodeLabel();
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall)]
        bool isPathEdge();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000b)]
        bool isPathNode();
        /// <summary>
        /// The getter and setter share one DispId, and IDispatch tells them apart by the
        /// property-get or property-put flag. The same holds for every read-write property in this
        /// interface.
        /// </summary>
        [DispId(0x6003000c)]
        int userField { [DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000c)] [param: In] set; }
        /// <summary>
        /// The value is marshaled as a VARIANT, so a value or any COM object can be stored,
        /// including ones without late binding.
        /// </summary>
        [DispId(0x6003000e)]
        object userObject { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000e)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000e)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        /// <summary>
        /// Both nodes go across as interface pointers, and the returned edge comes back wrapped in
        /// a runtime-callable wrapper.
        /// </summary>
        [DispId(0x60040000), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge addEdge([In, MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [MarshalAs(UnmanagedType.Interface), In] ITSNode targetNode);
        [DispId(0x60040001), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph addGraph();
        [DispId(0x60040002)]
        bool containsChildGraphs { [DispId(0x60040002), MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(0x60040003), MethodImpl(MethodImplOptions.InternalCall)]
        void discardEdge([MarshalAs(UnmanagedType.Interface), In] ITSEdge edge);
        [DispId(0x60040004), MethodImpl(MethodImplOptions.InternalCall)]
        void discardGraph([MarshalAs(UnmanagedType.Interface), In] ITSGraph graph);
        [DispId(0x60040005), MethodImpl(MethodImplOptions.InternalCall)]
        void emptyTopology();
        /// <summary>
        /// Read-only, like containsChildGraphs and numberOfGraphs, because no setter is declared.
        /// </summary>
        [DispId(0x60040006)]
        bool fileReadRunning { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040006)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge insertEdge([MarshalAs(UnmanagedType.Interface), In] ITSEdge edge, [In, MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [MarshalAs(UnmanagedType.Interface), In] ITSNode targetNode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040008)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph insertGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph graph);
        [DispId(0x60040009)]
        int numberOfGraphs { [DispId(0x60040009), MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(0x6004000a)]
        ITSDList graphList { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000a)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// undirected defaults to false. The default is stored in the caller's compiled call, so
        /// changing it here only affects callers that are recompiled.
        /// </summary>
        [DispId(0x6004000b), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge incidentEdge([In, MarshalAs(UnmanagedType.Interface)] ITSGraph sourceGraph, [MarshalAs(UnmanagedType.Interface), In] ITSGraph targetGraph, [In] bool undirected = false);
        [DispId(0x6004000c)]
        ITSGraph intergraph { [DispId(0x6004000c), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph nearestCommonGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph firstGraph, [In, MarshalAs(UnmanagedType.Interface)] ITSGraph secondGraph);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000e)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph queryIntergraph();
        [DispId(0x6004000f), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge removeEdge([In, MarshalAs(UnmanagedType.Interface)] ITSEdge edge);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040010)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph removeGraph([MarshalAs(UnmanagedType.Interface), In] ITSGraph graph);
        [DispId(0x60040011), MethodImpl(MethodImplOptions.InternalCall)]
        bool transferTopology([MarshalAs(UnmanagedType.Interface), In] ITSGraphManager fromTransferGraphManager);
        /// <summary>
        /// Both flags default to false, so buildAllMetaEdges() with no arguments sends false,
        /// false. The result is an ITSDList interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildAllMetaEdges([In] bool includeDisconnectedMetaEdges = false, [In] bool includeHiddenMetaEdges = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050001)]
        void checkMetaEdges([MarshalAs(UnmanagedType.Interface), In] ITSDList necessaryMetaEdgeNodePairList, [In, MarshalAs(UnmanagedType.Interface)] ITSDList shouldBeRemovedEdges);
        /// <summary>
        /// startGraph is [Optional] with no default value, so a C# caller may omit it, and null
        /// then goes across as the interface pointer. expandAll is declared the same way.
        /// </summary>
        [DispId(0x60050002), MethodImpl(MethodImplOptions.InternalCall)]
        void collapseAll([MarshalAs(UnmanagedType.Interface), In, Optional] ITSDGraph startGraph);
        [DispId(0x60050003)]
        bool compressMetaEdges { [DispId(0x60050003), MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050003)] [param: In] set; }
        [DispId(0x60050005)]
        bool containsFoldGraphs { [DispId(0x60050005), MethodImpl(MethodImplOptions.InternalCall)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050006)]
        bool hasHideGraphs();
        [DispId(0x60050007)]
        bool containsNestedGraphs { [DispId(0x60050007), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// disableQuadTree is sent as a VARIANT_BOOL. updateQuadTrees takes no arguments.
        /// </summary>
        [DispId(0x60050008), MethodImpl(MethodImplOptions.InternalCall)]
        void disableQuadTreeUpdates([In] bool disableQuadTree);
        [DispId(0x60050009), MethodImpl(MethodImplOptions.InternalCall)]
        void expandAll([MarshalAs(UnmanagedType.Interface), In, Optional] ITSDGraph startGraph);
        [DispId(0x6005000a), MethodImpl(MethodImplOptions.InternalCall)]
        bool nestedInAnchorGraph([MarshalAs(UnmanagedType.Interface), In] ITSDGraph graph);
        /// <summary>
        /// anchorGraph is read and written as an ITSDGraph interface pointer through the same
        /// DispId.
        /// </summary>
        [DispId(0x6005000b)]
        ITSDGraph anchorGraph { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6005000b)] [return: MarshalAs(UnmanagedType.Interface)] get; [DispId(0x6005000b), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        /// <summary>
        /// The setter copies the managed string into a new BSTR for the call. The getter turns the
        /// returned BSTR into a managed string.
        /// </summary>
        [DispId(0x6005000d)]
        string name { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6005000d)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6005000d)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x6005000f), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDGraph nearestCommonAncestorGraph([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph firstGraph, [MarshalAs(UnmanagedType.Interface), In] ITSDGraph secondGraph);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050010)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDGraph nearestCommonNestedGraph([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph firstGraph, [MarshalAs(UnmanagedType.Interface), In] ITSDGraph secondGraph);
        [DispId(0x60050011)]
        bool reflexiveMetaEdgeReplacement { [DispId(0x60050011), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x60050011), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        /// <summary>
        /// Every list parameter is optional with no default, so each omitted list is passed as
        /// null.
        /// </summary>
        [DispId(0x60050013), MethodImpl(MethodImplOptions.InternalCall)]
        void updateMetaEdges([MarshalAs(UnmanagedType.Interface), In, Optional] ITSDList necessaryMetaEdgeNodePairList, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList shouldBeRemovedEdges, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSDList insertedMetaEdges);
        [DispId(0x60050014), MethodImpl(MethodImplOptions.InternalCall)]
        void updateQuadTrees();
        [DispId(0x60060000), MethodImpl(MethodImplOptions.InternalCall)]
        void deselectAll();
        /// <summary>
        /// command crosses as an ITSECommand interface pointer. No result comes back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060001)]
        void execute([In, MarshalAs(UnmanagedType.Interface)] ITSECommand command);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060002)]
        void invalidate();
        /// <summary>
        /// invalidRect is passed as an ITSRect interface pointer, while invalidate takes no
        /// arguments.
        /// </summary>
        [DispId(0x60060003), MethodImpl(MethodImplOptions.InternalCall)]
        void invalidateRect([MarshalAs(UnmanagedType.Interface), In] ITSRect invalidRect);
        [DispId(0x60060004)]
        ITSEGraph absoluteAnchorGraph { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060004)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x60060005)]
        ITSEFactory factory { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060005)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// printHelper can be both read and replaced through the same DispId. factory and
        /// absoluteAnchorGraph are read-only.
        /// </summary>
        [DispId(0x60060006)]
        ITSEPrintHelper printHelper { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060006)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060006)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        /// <summary>
        /// All eight flags default to true, so selectAll() sends eight trues. To leave one category
        /// out, pass a named argument such as selectAll(deep: false), which keeps the other seven
        /// true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060008)]
        void selectAll([In] bool selectAllNodes = true, [In] bool selectAllEdges = true, [In] bool selectAllNodeLabels = true, [In] bool selectAllConnectorLabels = true, [In] bool selectAllEdgeLabels = true, [In] bool selectAllGraphLabels = true, [In] bool selectAllConnectors = true, [In] bool deep = true);
        /// <summary>
        /// The @ prefix lets the keyword object serve as a parameter name. setSelected defaults to
        /// true, so selectObject(x) sends true.
        /// </summary>
        [DispId(0x60060009), MethodImpl(MethodImplOptions.InternalCall)]
        void selectObject([MarshalAs(UnmanagedType.Interface), In] ITSGraphObject @object, [In] bool setSelected = true);
    }
}
