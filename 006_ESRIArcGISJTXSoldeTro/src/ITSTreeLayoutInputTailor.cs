/*
 * Declares a COM interface through which managed code configures a tree layout held by an
 * unmanaged object, and every member is an InternalCall stub, so each call is handled by the COM
 * server and none by .NET. The settings come in two matching groups, one for components and one
 * for disconnected nodes, each with constant and proportional row and column spacing, layout,
 * packing and tiling styles, and staggering. They are followed by tree-specific alignment, branch,
 * level and sibling spacing. Per-element flags are read and written through get/set method pairs
 * that take a connector, node or edge.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the interface ID the runtime asks the COM object for when a reference is cast to
    /// this interface, so it must match the server's ID or the cast fails; the dual and
    /// dispatchable flags let callers use either the vtable or IDispatch.
    /// </summary>
    [Guid("6FBDB551-C0D6-4A15-9F32-B796EAC17367")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ITSTreeLayoutInputTailor : ITSGeneralLayoutInputTailor
    {
        /// <summary>
        /// Read-only, and it uses the same DispId as the ID member of the other two interfaces in
        /// these files, so a late-bound caller reaches it by one identifier on any of them.
        /// </summary>
        [DispId(0x60020000)]
        int ID
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)]
            get;
        }

        /// <summary>
        /// A getter and setter share one DispId because IDispatch tells a property read from a
        /// property write by the invoke kind, not by the ID.
        /// </summary>
        [DispId(0x60030000)]
        double componentAspectRatio
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
            set;
        }

        /// <summary>
        /// Constant spacings are int while the proportional ones further down are short, so the two
        /// kinds cannot share a variable without a conversion.
        /// </summary>
        [DispId(0x60030002)]
        int componentsConstantColumnSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
            set;
        }

        [DispId(0x60030004)]
        int componentsConstantRowSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
            set;
        }

        /// <summary>
        /// Layout, packing and tiling styles are three separate settings for components, and the
        /// same three are repeated below for disconnected nodes.
        /// </summary>
        [DispId(0x60030006)]
        ITSDisconnectedLayoutStyle componentsLayoutStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
            set;
        }

        [DispId(0x60030008)]
        ITSDisconnectedPackingStyle componentsPackingStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
            set;
        }

        /// <summary>
        /// The proportional spacings are short, so only values from -32768 to 32767 fit; casting an
        /// int such as 40000 in an unchecked context silently yields -25536 before the call is
        /// made.
        /// </summary>
        [DispId(0x6003000a)]
        short componentsProportionalColumnSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000a)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000a)]
            set;
        }

        [DispId(0x6003000c)]
        short componentsProportionalRowSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000c)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000c)]
            set;
        }

        [DispId(0x6003000e)]
        ITSDisconnectedTilingStyle componentsTilingStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000e)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000e)]
            set;
        }

        /// <summary>
        /// The detectComponents and detectDisconnectedNodes switches are separate flags, one for
        /// each of the two parallel groups of settings around them.
        /// </summary>
        [DispId(0x60030010)]
        bool detectComponents
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030010)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030010)]
            set;
        }

        [DispId(0x60030012)]
        bool detectDisconnectedNodes
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030012)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030012)]
            set;
        }

        /// <summary>
        /// This group mirrors the component settings above in type and order (int constant spacing,
        /// style properties, short proportional spacing), so a change to one group usually has a
        /// twin in the other.
        /// </summary>
        [DispId(0x60030014)]
        int disconnectedNodesConstantColumnSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030014)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030014)]
            set;
        }

        [DispId(0x60030016)]
        int disconnectedNodesConstantRowSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030016)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030016)]
            set;
        }

        [DispId(0x60030018)]
        ITSDisconnectedLayoutStyle disconnectedNodesLayoutStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030018)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030018)]
            set;
        }

        [DispId(0x6003001a)]
        ITSDisconnectedPackingStyle disconnectedNodesPackingStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001a)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001a)]
            set;
        }

        [DispId(0x6003001c)]
        short disconnectedNodesProportionalColumnSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001c)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001c)]
            set;
        }

        [DispId(0x6003001e)]
        short disconnectedNodesProportionalRowSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001e)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001e)]
            set;
        }

        [DispId(0x60030020)]
        ITSDisconnectedTilingStyle disconnectedNodesTilingStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030020)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030020)]
            set;
        }

        [DispId(0x60030022)]
        ITSLabelingQuality labelingQuality
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030022)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030022)]
            set;
        }

        /// <summary>
        /// It only has a getter, so this interface gives no direct way to assign the style.
        /// </summary>
        [DispId(0x60030024)]
        ITSLayoutStyle layoutStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030024)]
            get;
        }

        /// <summary>
        /// The connector is passed only inbound as a COM interface pointer, and the result comes
        /// from the server.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030025)]
        bool getConnectorMovable([In, MarshalAs(UnmanagedType.Interface)] ITSConnector connector);
        /// <summary>
        /// Unlike a plain setter, this returns a bool, whose meaning is decided by the COM side;
        /// callers that ignore it lose that result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030026)]
        bool setConnectorMovable([In, MarshalAs(UnmanagedType.Interface)] ITSConnector connector, [In] bool movable);
        [DispId(0x60030027)]
        int multiEdgeSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030027)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030027)]
            set;
        }

        /// <summary>
        /// The graph is marshaled as a COM interface pointer in both directions, so the object
        /// returned or assigned is a COM object and not a managed copy.
        /// </summary>
        [DispId(0x60030029)]
        ITSDGraph graph
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030029)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030029)]
            [param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }

        /// <summary>
        /// Staggering comes in pairs: a bool switch followed by an int amount, once for components
        /// and once for disconnected nodes.
        /// </summary>
        [DispId(0x6003002b)]
        bool staggerComponents
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002b)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002b)]
            set;
        }

        [DispId(0x6003002d)]
        int staggerComponentsBy
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002d)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002d)]
            set;
        }

        [DispId(0x6003002f)]
        bool staggerDisconnectedNodes
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002f)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003002f)]
            set;
        }

        [DispId(0x60030031)]
        int staggerDisconnectedNodesBy
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030031)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030031)]
            set;
        }

        [DispId(0x60030033)]
        bool tileDisconnectedNodesByName
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030033)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030033)]
            set;
        }

        [DispId(0x60030035)]
        bool undirected
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030035)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030035)]
            set;
        }

        /// <summary>
        /// From here the DispIds move to a new range, which holds the tree-specific settings that
        /// follow the shared ones above.
        /// </summary>
        [DispId(0x60040000)]
        ITSAlignment alignment
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040000)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040000)]
            set;
        }

        /// <summary>
        /// Branch, level and sibling spacing each come as an int constant value here and a short
        /// proportional value further down.
        /// </summary>
        [DispId(0x60040002)]
        int constantBranchSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040002)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040002)]
            set;
        }

        [DispId(0x60040004)]
        int constantLevelSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040004)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040004)]
            set;
        }

        [DispId(0x60040006)]
        int constantSiblingSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040006)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040006)]
            set;
        }

        /// <summary>
        /// Root-node and tree-edge preferences are kept for each element and read and written by
        /// node or edge reference, not by index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040008)]
        bool getNodeDesiredRootNode([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040009)]
        bool setNodeDesiredRootNode([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node, [In] bool desiredRootNode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000a)]
        bool getEdgeDesiredTreeEdge([In, MarshalAs(UnmanagedType.Interface)] ITSDEdge edge);
        /// <summary>
        /// Like setConnectorMovable, this setter returns a bool from the server.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000b)]
        bool setEdgeDesiredTreeEdge([In, MarshalAs(UnmanagedType.Interface)] ITSDEdge edge, [In] bool desiredTreeEdge);
        [DispId(0x6004000c)]
        short proportionalBranchSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000c)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000c)]
            set;
        }

        [DispId(0x6004000e)]
        short proportionalLevelSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000e)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000e)]
            set;
        }

        [DispId(0x60040010)]
        short proportionalSiblingSpacing
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040010)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040010)]
            set;
        }

        /// <summary>
        /// Another bool switch, read and written like the other flags.
        /// </summary>
        [DispId(0x60040012)]
        bool routeNonTreeEdgesWithinLevels
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040012)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040012)]
            set;
        }

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040014)]
        void setAsCurrentLayoutStyle();
        /// <summary>
        /// Vtable slots follow declaration order in a COM-imported interface, so any new member
        /// belongs after this one, and reordering or inserting members makes calls land on the
        /// wrong server method.
        /// </summary>
        [DispId(0x60040015)]
        int verticalSpacingBetweenEdges
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040015)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040015)]
            set;
        }
    }
}
