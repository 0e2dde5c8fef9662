/*
 * Declares the managed view of a COM dual interface for a graph node object, so .NET code can call
 * an unmanaged implementation through either its vtable or IDispatch. No member has a managed
 * body: each is an InternalCall stub that the runtime forwards to the COM object behind the
 * runtime-callable wrapper, so all behavior lives in the unmanaged component. COM interop builds
 * this interface's vtable only from the members declared here, in declaration order, not from
 * ITSGNode, so reordering or inserting members shifts every later slot and breaks early-bound
 * calls. Lists, edges, graphs, rectangles, shapes, connectors and labels cross as interface
 * pointers, and strings cross as BSTRs.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Guid is the IID that QueryInterface uses to get this interface from the COM object.
    /// ComImport marks the interface as defined on the unmanaged side, and FDual with FDispatchable
    /// lets callers bind early through the vtable or late through IDispatch using the DispIds
    /// below.
    /// </summary>
    [Guid("31B8BC90-5F53-417F-8C83-0A34DC4C59A0"), ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSDNode : ITSGNode
    {
        /// <summary>
        /// Every DispId here must equal the one the server publishes; a late-bound call with a
        /// mismatched id reaches another member or fails. The id is repeated on the accessor so
        /// both binding paths agree. The upper 16 bits group members into runs from 0x6002 to
        /// 0x6007.
        /// </summary>
        [DispId(0x60020000)]
        int ID { [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The is* queries take no arguments and return a bool, which COM interop marshals by
        /// default as a VARIANT_BOOL in interface methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        bool isConnector();
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall)]
        bool isConnectorLabel();
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        bool isEdge();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        bool isEdgeLabel();
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        bool isGraph();
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall)]
        bool isGraphLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        bool isGraphManager();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        bool isLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
        bool isNode();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)]
        bool isNodeLabel();
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall)]
        bool isPathEdge();
        [DispId(0x6003000b), MethodImpl(MethodImplOptions.InternalCall)]
        bool isPathNode();
        /// <summary>
        /// A read-write 32-bit int. The next member's DispId is 0x6003000e, not 0x6003000d; keep
        /// ids exactly as written, since closing such gaps would misroute late-bound calls. The
        /// same skip follows name, y, forceClipping, height and shape.
        /// </summary>
        [DispId(0x6003000c)]
        int userField { [DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In][DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// The value crosses as a VARIANT, so a plain value or a COM-visible object survives the
        /// round trip.
        /// </summary>
        [DispId(0x6003000e)]
        object userObject { [DispId(0x6003000e), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Struct)] get; [param: In, MarshalAs(UnmanagedType.Struct)][DispId(0x6003000e), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// hasChildGraph and setChildGraph return bools; the childGraph property below has only a
        /// getter, so setChildGraph is the only way this interface offers to assign it.
        /// </summary>
        [DispId(0x60040000), MethodImpl(MethodImplOptions.InternalCall)]
        bool hasChildGraph();
        [DispId(0x60040001), MethodImpl(MethodImplOptions.InternalCall)]
        bool setChildGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph childGraph);

        [DispId(0x60040002)]
        ITSGraph childGraph { [DispId(0x60040002), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// degree, inDegree and outDegree are get-only; nothing in this interface writes them
        /// directly.
        /// </summary>
        [DispId(0x60050000)]
        int degree { [DispId(0x60050000), MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(0x60050001)]
        int inDegree { [DispId(0x60050001), MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(0x60050002)]
        int outDegree { [DispId(0x60050002), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Each read returns an ITSDList interface pointer, which the runtime wraps in a
        /// runtime-callable wrapper for the caller.
        /// </summary>
        [DispId(0x60050003)]
        ITSDList inEdgeList { [DispId(0x60050003), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Crosses as a BSTR in both directions; the getter's return and the setter's parameter
        /// carry matching MarshalAs attributes.
        /// </summary>
        [DispId(0x60050004)]
        string name { [DispId(0x60050004), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)][DispId(0x60050004), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x60050006)]
        ITSDList outEdgeList { [DispId(0x60050006), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x60050007)]
        ITSGraph ownerGraph { [DispId(0x60050007), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// These three transfer methods take the base ITSNode rather than ITSDNode, so any object
        /// exposing that interface can be passed, and they return nothing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050008)]
        void transferInEdges([In, MarshalAs(UnmanagedType.Interface)] ITSNode fromTransferNode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050009)]
        void transferIncidentEdges([In, MarshalAs(UnmanagedType.Interface)] ITSNode fromTransferNode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6005000a)]
        void transferOutEdges([In, MarshalAs(UnmanagedType.Interface)] ITSNode fromTransferNode);
        /// <summary>
        /// Default values such as inOwnCoordSystem = false are compiled into each C# call site. The
        /// server always receives an explicit value, and changing a default here only affects
        /// callers once they are recompiled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060000)][return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getBoundingRect([In] bool inOwnCoordSystem = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060001)]
        bool hidden();
        /// <summary>
        /// move takes offsets (dx, dy) while moveTo takes a target (x, y); both report success as a
        /// bool, and both default inOwnCoordSystem to false.
        /// </summary>
        [DispId(0x60060002), MethodImpl(MethodImplOptions.InternalCall)]
        bool move([In] int dx, [In] int dy, [In] bool inOwnCoordSystem = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060003)]
        bool moveTo([In] int x, [In] int y, [In] bool inOwnCoordSystem = false);

        /// <summary>
        /// x and y are read-write ints on the same accessor pattern as height and width.
        /// </summary>
        [DispId(0x60060004)]
        int x { [DispId(0x60060004), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In][DispId(0x60060004), MethodImpl(MethodImplOptions.InternalCall)] set; }
        [DispId(0x60060006)]
        int y { [DispId(0x60060006), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In][DispId(0x60060006), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// perMilX and perMilY are 16-bit shorts, while offsetX and offsetY are 32-bit ints. An int
        /// argument for the shorts needs an explicit cast in C#, and an out-of-range value wraps in
        /// an unchecked context. Every parameter is optional, so addConnector() is a valid call.
        /// </summary>
        [DispId(0x60070000), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        ITSConnector addConnector([In] short perMilX = 0, [In] short perMilY = 0, [In] int offsetX = 0, [In] int offsetY = 0, [In] bool inOwnCoordSystem = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60070001)][return: MarshalAs(UnmanagedType.Interface)]
        ITSNodeLabel addLabel([In, MarshalAs(UnmanagedType.BStr)] string labelString = "");
        /// <summary>
        /// Returns an ITSDList built by the server; unlike the find* methods, the caller supplies
        /// no list.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)][DispId(0x60070002)]
        ITSDList buildIncidentHiddenEdgeList();
        [DispId(0x60070003), MethodImpl(MethodImplOptions.InternalCall)]
        bool collapse();
        [DispId(0x60070004), MethodImpl(MethodImplOptions.InternalCall)]
        bool collapsed();
        [DispId(0x60070005), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        ITSDList connectorList();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60070006)]
        void discardAllConnectorLabels();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60070007)]
        void discardAllConnectors();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60070008)]
        void discardAllLabels();
        [DispId(0x60070009), MethodImpl(MethodImplOptions.InternalCall)]
        void discardAllNodeLabels();
        [DispId(0x6007000a), MethodImpl(MethodImplOptions.InternalCall)]
        void discardConnector([In, MarshalAs(UnmanagedType.Interface)] ITSConnector connector);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6007000b)]
        void discardLabel([In, MarshalAs(UnmanagedType.Interface)] ITSNodeLabel label);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6007000c)]
        bool expand();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6007000d)]
        bool expanded();
        /// <summary>
        /// foundNodeList is required, but foundEdgeList is [Optional] with no default value, so C#
        /// callers may leave it out. depth defaults to -2 and undirected to false. The method
        /// returns void, so anything it reports must come back through the caller-supplied list
        /// objects.
        /// </summary>
        [DispId(0x6007000e), MethodImpl(MethodImplOptions.InternalCall)]
        void findChildren([In, MarshalAs(UnmanagedType.Interface)] ITSDList foundNodeList, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList foundEdgeList, [In] int depth = -2, [In] bool undirected = false);
        /// <summary>
        /// The hidden and unhidden child and parent variants copy findChildren's parameter list and
        /// defaults exactly, so callers can switch between them without changing arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6007000f)]
        void findHiddenAndUnhiddenChildren([In, MarshalAs(UnmanagedType.Interface)] ITSDList foundNodeList, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList foundEdgeList, [In] int depth = -2, [In] bool undirected = false);
        [DispId(0x60070010), MethodImpl(MethodImplOptions.InternalCall)]
        void findHiddenAndUnhiddenParents([In, MarshalAs(UnmanagedType.Interface)] ITSDList foundNodeList, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList foundEdgeList, [In] int depth = -2, [In] bool undirected = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60070011)]
        void findHiddenChildren([In, MarshalAs(UnmanagedType.Interface)] ITSDList foundNodeList, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList foundEdgeList, [In] int depth = -2, [In] bool undirected = false);
        [DispId(0x60070012), MethodImpl(MethodImplOptions.InternalCall)]
        void findHiddenParents([In, MarshalAs(UnmanagedType.Interface)] ITSDList foundNodeList, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList foundEdgeList, [In] int depth = -2, [In] bool undirected = false);
        [DispId(0x60070013), MethodImpl(MethodImplOptions.InternalCall)]
        void findParents([In, MarshalAs(UnmanagedType.Interface)] ITSDList foundNodeList, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList foundEdgeList, [In] int depth = -2, [In] bool undirected = false);
        [DispId(0x60070014), MethodImpl(MethodImplOptions.InternalCall)]
        bool fitToNestedGraph([In] bool preserveCenter = false, [In] bool preserveTransform = false, [In] bool allowNodeToBeSmaller = true);
        /// <summary>
        /// [Optional, DefaultParameterValue(-2)] on depth is treated by C# the same as writing =
        /// -2. folderNode and foldGraph are required, and includeSelf and keepHidden default to
        /// true. foldParents uses the same signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60070015)]
        bool foldChildren([In, MarshalAs(UnmanagedType.Interface)] ITSDNode folderNode, [In, MarshalAs(UnmanagedType.Interface)] ITSDGraph foldGraph, [DefaultParameterValue(-2), Optional, In] int depth, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList foldedNodeList, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList foldedEdgeList, [In] bool includeSelf = true, [In] bool keepHidden = true, [In] bool undirected = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60070016)]
        bool foldParents([In, MarshalAs(UnmanagedType.Interface)] ITSDNode folderNode, [In, MarshalAs(UnmanagedType.Interface)] ITSDGraph foldGraph, [Optional, DefaultParameterValue(-2), In] int depth, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList foldedNodeList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList foldedEdgeList, [In] bool includeSelf = true, [In] bool keepHidden = true, [In] bool undirected = false);
        /// <summary>
        /// A read-write bool; its DispId 0x60070017 is followed by 0x60070019.
        /// </summary>
        [DispId(0x60070017)]
        bool forceClipping { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60070017)] get; [param: In][DispId(0x60070017), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// The three include flags have no defaults and must always be passed; only
        /// inOwnCoordSystem may be omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)][DispId(0x60070019)]
        ITSRect getBoundingRectWithSubObjects([In] bool includeNodeLabels, [In] bool includeConnectors, [In] bool includeConnectorLabels, [In] bool inOwnCoordSystem = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6007001a)]
        bool hasConnectorLabels();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6007001b)]
        bool hasConnectors();
        [DispId(0x6007001c), MethodImpl(MethodImplOptions.InternalCall)]
        bool hasLabels();

        /// <summary>
        /// height pairs with width and with resize(width, height); the properties are set one at a
        /// time, while resize takes both values in one call and returns a bool.
        /// </summary>
        [DispId(0x6007001d)]
        int height { [DispId(0x6007001d), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In][DispId(0x6007001d), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Every parameter is optional, so hideChildren() is valid, with depth -2 and
        /// findUnhiddenOnly true. hideParents has the same shape.
        /// </summary>
        [DispId(0x6007001f), MethodImpl(MethodImplOptions.InternalCall)]
        void hideChildren([Optional, DefaultParameterValue(-2), In] int depth, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList hiddenNodeList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList hiddenEdgeList, [In] bool findUnhiddenOnly = true, [In] bool undirected = false);
        [DispId(0x60070020), MethodImpl(MethodImplOptions.InternalCall)]
        void hideParents([Optional, DefaultParameterValue(-2), In] int depth, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList hiddenNodeList, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList hiddenEdgeList, [In] bool findUnhiddenOnly = true, [In] bool undirected = false);
        /// <summary>
        /// insertConnector and insertLabel take an existing connector or label and return one of
        /// the same interface type.
        /// </summary>
        [DispId(0x60070021), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        ITSConnector insertConnector([In, MarshalAs(UnmanagedType.Interface)] ITSConnector connector);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60070022)][return: MarshalAs(UnmanagedType.Interface)]
        ITSNodeLabel insertLabel([In, MarshalAs(UnmanagedType.Interface)] ITSNodeLabel label);
        /// <summary>
        /// Unlike the is* methods, isFolderNode is a get-only property, so it binds through a
        /// property accessor rather than a method call.
        /// </summary>
        [DispId(0x60070023)]
        bool isFolderNode { [DispId(0x60070023), MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(0x60070024)]
        int numberOfConnectors { [DispId(0x60070024), MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(0x60070025)]
        int numberOfLabels { [DispId(0x60070025), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// foldGraph and nestedGraph are typed ITSDGraph, while childGraph above is typed ITSGraph.
        /// </summary>
        [DispId(0x60070026)]
        ITSDGraph foldGraph { [return: MarshalAs(UnmanagedType.Interface)][DispId(0x60070026), MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(0x60070027)]
        ITSDList labelList { [return: MarshalAs(UnmanagedType.Interface)][DispId(0x60070027), MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(0x60070028)]
        ITSDGraph nestedGraph { [DispId(0x60070028), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Read-write interface property; the setter passes the caller's ITSShape pointer to the
        /// server.
        /// </summary>
        [DispId(0x60070029)]
        ITSShape shape { [DispId(0x60070029), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)][DispId(0x60070029), MethodImpl(MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// removeConnector and removeLabel return an interface of the removed item's type, while
        /// discardConnector and discardLabel return void.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)][DispId(0x6007002b)]
        ITSConnector removeConnector([In, MarshalAs(UnmanagedType.Interface)] ITSConnector connector);
        [DispId(0x6007002c), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        ITSNodeLabel removeLabel([In, MarshalAs(UnmanagedType.Interface)] ITSNodeLabel label);
        [DispId(0x6007002d), MethodImpl(MethodImplOptions.InternalCall)]
        void reorganizeReflexiveEdges();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6007002e)]
        bool resize([In] int width, [In] int height, [In] bool inOwnCoordSystem = false);
        /// <summary>
        /// Both lists are optional, and keepHidden defaults to true, as in foldChildren and
        /// foldParents.
        /// </summary>
        [DispId(0x6007002f), MethodImpl(MethodImplOptions.InternalCall)]
        bool unfold([Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList unfoldedNodeList, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList unfoldedEdgeList, [In] bool keepHidden = true);
        /// <summary>
        /// Unlike hideChildren, unhideChildren and unhideParents have no findUnhiddenOnly flag, so
        /// their optional arguments differ in count and position.
        /// </summary>
        [DispId(0x60070030), MethodImpl(MethodImplOptions.InternalCall)]
        void unhideChildren([Optional, DefaultParameterValue(-2), In] int depth, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList unhiddenNodeList, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList unhiddenEdgeList, [In] bool undirected = false);
        /// <summary>
        /// Takes one ITSDEdge and returns an ITSDEdge.
        /// </summary>
        [DispId(0x60070031), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        ITSDEdge unhideIncidentEdge([In, MarshalAs(UnmanagedType.Interface)] ITSDEdge incidentEdge);
        [DispId(0x60070032), MethodImpl(MethodImplOptions.InternalCall)]
        void unhideParents([Optional, DefaultParameterValue(-2), In] int depth, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList unhiddenNodeList, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSDList unhiddenEdgeList, [In] bool undirected = false);

        /// <summary>
        /// width is the last declared member, so it takes the final vtable slot this managed
        /// interface maps.
        /// </summary>
        [DispId(0x60070033)]
        int width { [DispId(0x60070033), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In][DispId(0x60070033), MethodImpl(MethodImplOptions.InternalCall)] set; }
    }
}
