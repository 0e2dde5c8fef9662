/*
 * Declares .NET views of four COM dual interfaces for an external graph component: a manager that
 * adds, inserts, removes and discards graphs and edges, a member that can hold a child graph, a
 * shared base with type tests and user data, and an XML reader with file, string and validation
 * members. None of them has a managed body. Managed callers go through a runtime wrapper into the
 * COM object's vtable, and late-bound callers reach the same members through IDispatch by DispId.
 * Each interface re-lists the base members ahead of its own, in the same order, because a
 * ComImport interface gets vtable slots only for the members it declares itself.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// The GUID is the interface ID used in QueryInterface when a COM object is cast to this type,
    /// so it must match the component's. TypeLibType only records type library flags. The vtable is
    /// dual because no InterfaceType attribute is given.
    /// </summary>
    [ComImport(), Guid("996A5681-7605-4475-9297-D9E4C303C383"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ITSGraphManager : ITSGraphObject
    {

        /// <summary>
        /// These members repeat ITSGraphObject's members and must stay first and in this order.
        /// Moving or dropping one shifts every later vtable slot, so calls would land on the wrong
        /// native method.
        /// </summary>
        [DispId(0x60010000)]
        int ID { get; }

        /// <summary>
        /// InternalCall with MethodCodeType.Runtime marks a method the runtime supplies. A failed
        /// HRESULT from the COM side is raised as an exception, and the bool result is marshaled as
        /// a VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020000)]
        bool isConnector();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020001)]
        bool isConnectorLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020002)]
        bool isEdge();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020003)]
        bool isEdgeLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020004)]
        bool isGraph();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020005)]
        bool isGraphLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020006)]
        bool isGraphManager();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020007)]
        bool isLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020008)]
        bool isNode();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020009)]
        bool isNodeLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000a)]
        bool isPathEdge();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000b)]
        bool isPathNode();

        /// <summary>
        /// DispIds step by two after each read-write property, as from userField to userObject
        /// here. Late-bound calls rely on these IDs, so they must match the type library rather
        /// than be renumbered.
        /// </summary>
        [DispId(0x6002000c)]
        int userField { get; [param: In] set; }

        /// <summary>
        /// This is marshaled as a VARIANT, so the value may be a plain value or a COM-visible object. The
        /// runtime holds the returned object through a runtime callable wrapper.
        /// </summary>
        [DispId(0x6002000e)]
        object userObject { [return: MarshalAs(UnmanagedType.Struct)] get; [param: In, MarshalAs(UnmanagedType.Struct)] set; }

        /// <summary>
        /// Both nodes go in as ITSNode pointers, one way only. The returned pointer is wrapped as
        /// an ITSEdge, and a null pointer comes back as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge addEdge([In, MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [In, MarshalAs(UnmanagedType.Interface)] ITSNode targetNode);

        /// <summary>
        /// The new graph comes back wrapped as an ITSGraph interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph addGraph();

        /// <summary>
        /// This interface's own members start at 0x60030000, above the 0x6002 range the base
        /// members use.
        /// </summary>
        [DispId(0x60030002)]
        bool containsChildGraphs { get; }

        /// <summary>
        /// discardEdge and discardGraph return nothing, unlike removeEdge and removeGraph, which
        /// hand back an ITSEdge or ITSGraph.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)]
        void discardEdge([In, MarshalAs(UnmanagedType.Interface)] ITSEdge edge);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030004)]
        void discardGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph graph);

        /// <summary>
        /// Takes no arguments and returns nothing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)]
        void emptyTopology();

        [DispId(0x60030006)]
        bool fileReadRunning { get; }

        /// <summary>
        /// Unlike addEdge, this takes an existing ITSEdge along with the two nodes and returns an
        /// ITSEdge.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge insertEdge([In, MarshalAs(UnmanagedType.Interface)] ITSEdge edge, [In, MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [In, MarshalAs(UnmanagedType.Interface)] ITSNode targetNode);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030008)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph insertGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph graph);

        /// <summary>
        /// numberOfGraphs is a read-only count, and graphList exposes the graphs through an
        /// ITSDList interface.
        /// </summary>
        [DispId(0x60030009)]
        int numberOfGraphs { get; }

        [DispId(0x6003000a)]
        ITSDList graphList { [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// The default of false is compiled into each C# call site, so leaving out undirected sends
        /// false explicitly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000b)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge incidentEdge([In, MarshalAs(UnmanagedType.Interface)] ITSGraph sourceGraph, [In, MarshalAs(UnmanagedType.Interface)] ITSGraph targetGraph, [In] bool undirected = false);

        /// <summary>
        /// The intergraph property and queryIntergraph both return an ITSGraph, one as a getter and
        /// one as a method call.
        /// </summary>
        [DispId(0x6003000c)]
        ITSGraph intergraph { [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Both graphs go in as ITSGraph pointers, and the result is wrapped as an ITSGraph.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph nearestCommonGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph firstGraph, [In, MarshalAs(UnmanagedType.Interface)] ITSGraph secondGraph);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000e)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph queryIntergraph();

        /// <summary>
        /// removeEdge and removeGraph return the object passed to the COM side, as an ITSEdge or
        /// ITSGraph.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000f)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge removeEdge([In, MarshalAs(UnmanagedType.Interface)] ITSEdge edge);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030010)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph removeGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph graph);

        /// <summary>
        /// The other manager is passed as an ITSGraphManager pointer, and success or failure comes
        /// back as a VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030011)]
        bool transferTopology([In, MarshalAs(UnmanagedType.Interface)] ITSGraphManager fromTransferGraphManager);
    }

    /// <summary>
    /// Shares the same leading members and DispIds as ITSGraphManager. Only the three child-graph
    /// members in the 0x6003 range are its own.
    /// </summary>
    [ComImport(), Guid("5412C1A1-7F09-4E96-9D9A-F865F8FB16A6"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSGraphMember : ITSGraphObject
    {

        /// <summary>
        /// These must stay in the same order as in ITSGraphObject to keep the vtable slots aligned.
        /// </summary>
        [DispId(0x60010000)]
        int ID { get; }

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020000)]
        bool isConnector();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020001)]
        bool isConnectorLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020002)]
        bool isEdge();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020003)]
        bool isEdgeLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020004)]
        bool isGraph();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020005)]
        bool isGraphLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020006)]
        bool isGraphManager();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020007)]
        bool isLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020008)]
        bool isNode();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020009)]
        bool isNodeLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000a)]
        bool isPathEdge();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000b)]
        bool isPathNode();

        [DispId(0x6002000c)]
        int userField { get; [param: In] set; }

        [DispId(0x6002000e)]
        object userObject { [return: MarshalAs(UnmanagedType.Struct)] get; [param: In, MarshalAs(UnmanagedType.Struct)] set; }

        /// <summary>
        /// hasChildGraph is a test with no arguments, and setChildGraph reports its outcome as a
        /// bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)]
        bool hasChildGraph();

        /// <summary>
        /// A false result is an ordinary return value. Only a failed HRESULT turns into an
        /// exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030001)]
        bool setChildGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph childGraph);
        /// <summary>
        /// Read-only from .NET, so setChildGraph is the only member here that takes a graph.
        /// </summary>
        [DispId(0x60030002)]
        ITSGraph childGraph { [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    /// <summary>
    /// The leading members of ITSGraphManager and ITSGraphMember copy this list in the same order.
    /// The lone 0x6001 DispId precedes the 0x6002 block.
    /// </summary>
    [ComImport(), Guid("751B3979-C460-4377-B3DF-8DDD250AC66A"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSGraphObject : ITSObject
    {

        /// <summary>
        /// ID is read-only and is the only member here in the 0x6001 DispId range.
        /// </summary>
        [DispId(0x60010000)]
        int ID { get; }

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020000)]
        bool isConnector();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020001)]
        bool isConnectorLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020002)]
        bool isEdge();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020003)]
        bool isEdgeLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020004)]
        bool isGraph();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020005)]
        bool isGraphLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020006)]
        bool isGraphManager();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020007)]
        bool isLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020008)]
        bool isNode();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020009)]
        bool isNodeLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000a)]
        bool isPathEdge();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000b)]
        bool isPathNode();

        /// <summary>
        /// userField holds a plain int. The following userObject is marshaled as a VARIANT.
        /// </summary>
        [DispId(0x6002000c)]
        int userField { get; [param: In] set; }

        [DispId(0x6002000e)]
        object userObject { [return: MarshalAs(UnmanagedType.Struct)] get; [param: In, MarshalAs(UnmanagedType.Struct)] set; }
    }


    /// <summary>
    /// Its members sit in the 0x6001 and 0x6002 DispId ranges, except graph, which alone uses
    /// 0x6003.
    /// </summary>
    [ComImport(), Guid("650D901A-ED77-45CD-85C1-D90C5074FD98"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSGraphXMLReader : ITSTopLevelXMLReader
    {

        [DispId(0x60010000)]
        int ID { get; }

        /// <summary>
        /// Strings cross as BSTRs. A string the component returns is copied into a managed string,
        /// and that BSTR is freed by the runtime.
        /// </summary>
        [DispId(0x60020000)]
        string fileName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// objectTable can be read and replaced through an ITSObjectTable interface pointer.
        /// </summary>
        [DispId(0x60020002)]
        ITSObjectTable objectTable { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }

        /// <summary>
        /// schemaLocation is another read-write BSTR property, like fileName.
        /// </summary>
        [DispId(0x60020004)]
        string schemaLocation { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// read takes no arguments, unlike readString. Both return an ITSFileCode with no
        /// MarshalAs, so default marshaling for that type applies.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020006)]
        ITSFileCode read();

        /// <summary>
        /// The whole input is passed as one BSTR, one way only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020007)]
        ITSFileCode readString([In, MarshalAs(UnmanagedType.BStr)] string inputBuffer);

        /// <summary>
        /// validating is a read-write bool that crosses as a VARIANT_BOOL.
        /// </summary>
        [DispId(0x60020008)]
        bool validating { get; [param: In] set; }

        /// <summary>
        /// validationErrorMessage is a method rather than a property, and it returns a freshly
        /// marshaled BSTR on every call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000a)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string validationErrorMessage();

        /// <summary>
        /// This is the only member with a 0x6003 DispId, placed after all the 0x6001 and 0x6002
        /// members so that its vtable slot comes last.
        /// </summary>
        [DispId(0x60030000)]
        ITSGraph graph { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
    }
}
