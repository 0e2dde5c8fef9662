#pragma warning disable 1591

namespace ESRI.ArcGIS.JTX.SoldeTro
{

    /// <summary>
    /// ComImport means the runtime expects no managed implementation. A cast of a COM object to
    /// this interface issues a QueryInterface for the Guid below, and the cast throws
    /// InvalidCastException if the object lacks it. The runtime maps members to vtable slots in
    /// declaration order and does not append a ComImport interface's slots after its base
    /// interface's. Any slots the native vtable starts with must therefore be declared here first,
    /// and reordering, inserting or removing members shifts every later call onto the wrong slot.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("8B33B546-92D1-4BCE-9C27-16DE72B53CA3")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Int16)(4160))]
    public interface ITSOrthogonalLayoutInputTailor : ITSGeneralLayoutInputTailor
    {

        /// <summary>
        /// ID is read-only and its DispId, 1610743808, sits in a lower block than everything after
        /// it, which starts at 1610809344. Late-bound callers find members only by these ids, so
        /// both blocks must stay exactly as the type library numbers them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        int ID { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610743808)] get; }

        /// <summary>
        /// Getter and setter share one DispId because IDispatch tells them apart by invoke kind,
        /// not by id. InternalCall on each accessor confirms there is no managed body. The [In] on
        /// the setter value makes it input only, and the double crosses the boundary as an 8-byte
        /// float with no rounding.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        double componentAspectRatio { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809344)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809344)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Read-write property ids step by two here (1610809344, 1610809346, 1610809348), so keep
        /// each id as declared rather than renumbering when members are added or moved.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        int componentsConstantColumnSpacing { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809346)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809346)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Row counterpart of componentsConstantColumnSpacing, with the same 32-bit int type and
        /// the next id in the two-step series.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        int componentsConstantRowSpacing { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809348)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809348)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// The ITSDisconnectedLayoutStyle value carries no MarshalAs attribute, unlike graph below,
        /// so it crosses with that type's default marshaling.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        ITSDisconnectedLayoutStyle componentsLayoutStyle { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809350)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809350)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Packing style for components, marshaled the same way as componentsLayoutStyle and one id
        /// step further on.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        ITSDisconnectedPackingStyle componentsPackingStyle { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809352)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809352)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// The proportional spacings are 16-bit shorts, while the constant spacings above are
        /// 32-bit ints. A larger int needs an explicit cast here, which wraps it: (short)40000
        /// becomes -25536.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        short componentsProportionalColumnSpacing { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809354)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809354)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Row version of the proportional spacing, limited to the same short range of -32768 to
        /// 32767.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        short componentsProportionalRowSpacing { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809356)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809356)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Tiling style for components, the last of the component settings before the detection
        /// flags.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        ITSDisconnectedTilingStyle componentsTilingStyle { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809358)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809358)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// A bool in a COM interface call is marshaled by default as VARIANT_BOOL, so true crosses
        /// as -1 and false as 0. Any nonzero value coming back reads as true.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        bool detectComponents { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809360)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809360)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Same VARIANT_BOOL marshaling as detectComponents. The disconnected-node settings below
        /// mirror the component settings above one for one with matching types, so a type change in
        /// one group has a counterpart to check in the other.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        bool detectDisconnectedNodes { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809362)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809362)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Constant column spacing for disconnected nodes, a 32-bit int like its component twin.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809364)]
        int disconnectedNodesConstantColumnSpacing { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809364)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809364)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Constant row spacing for disconnected nodes, also a 32-bit int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809366)]
        int disconnectedNodesConstantRowSpacing { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809366)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809366)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Layout style for disconnected nodes, using the same ITSDisconnectedLayoutStyle type as
        /// componentsLayoutStyle.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809368)]
        ITSDisconnectedLayoutStyle disconnectedNodesLayoutStyle { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809368)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809368)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Packing style for disconnected nodes, sharing its type with componentsPackingStyle.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809370)]
        ITSDisconnectedPackingStyle disconnectedNodesPackingStyle { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809370)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809370)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Proportional column spacing for disconnected nodes, held in a short and wrapping on
        /// casts beyond 32767 just as the component version does.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809372)]
        short disconnectedNodesProportionalColumnSpacing { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809372)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809372)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Proportional row spacing for disconnected nodes, also a 16-bit short.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809374)]
        short disconnectedNodesProportionalRowSpacing { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809374)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809374)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Tiling style for disconnected nodes, the last member of the mirrored group.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809376)]
        ITSDisconnectedTilingStyle disconnectedNodesTilingStyle { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809376)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809376)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Labeling quality is exchanged as an ITSLabelingQuality value under the same accessor
        /// pattern as the styles above.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809378)]
        ITSLabelingQuality labelingQuality { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809378)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809378)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// layoutStyle has only a getter, so the next member's id follows it by one (1610809380
        /// then 1610809381) instead of by two.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809380)]
        ITSLayoutStyle layoutStyle { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809380)] get; }

        /// <summary>
        /// The connector is passed as a COM interface pointer because of MarshalAs Interface, and
        /// the method returns that connector's movable flag. setConnectorMovable below is its write
        /// side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809381)]
        bool getConnectorMovable([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSConnector connector);

        /// <summary>
        /// Takes the connector and the new flag and returns a bool whose meaning is defined by the
        /// COM object, not by this declaration. Both bools cross as VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809382)]
        bool setConnectorMovable([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSConnector connector, [System.Runtime.InteropServices.InAttribute()] bool movable);

        /// <summary>
        /// Spacing between multiple edges as a 32-bit int; ids go back to stepping by two after the
        /// two single-id methods.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809383)]
        int multiEdgeSpacing { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809383)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809383)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// graph is the only property here whose getter return and setter parameter both carry
        /// MarshalAs Interface, so the graph crosses as a COM interface pointer. Assigning null
        /// passes a null pointer, and whether that is accepted depends on the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809385)]
        ITSDGraph graph { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.DispId(1610809385)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809385)] [param: System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] set; }

        /// <summary>
        /// Stagger flag for components, paired with staggerComponentsBy below, which holds the
        /// amount as an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809387)]
        bool staggerComponents { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809387)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809387)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Stagger amount for components as a 32-bit int; the declaration puts no bound on it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809389)]
        int staggerComponentsBy { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809389)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809389)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Stagger flag for disconnected nodes, the counterpart of staggerComponents.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809391)]
        bool staggerDisconnectedNodes { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809391)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809391)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Stagger amount for disconnected nodes, an int like staggerComponentsBy.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809393)]
        int staggerDisconnectedNodesBy { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809393)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809393)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Flag marshaled as VARIANT_BOOL; its id continues the same two-step series.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809395)]
        bool tileDisconnectedNodesByName { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809395)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809395)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// undirected closes the second id block, which spans 1610809344 to 1610809397.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809397)]
        bool undirected { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809397)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610809397)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Ids jump to a third block starting at 1610874880 for the spacing, sizing and quality
        /// members that follow.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874880)]
        int horizontalSpacingBetweenEdges { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874880)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874880)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Horizontal spacing between nodes, an int sharing the two-step id pattern of the block.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874882)]
        int horizontalSpacingBetweenNodes { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874882)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874882)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// VARIANT_BOOL flag; its setter takes its value as input only, like every setter here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874884)]
        bool keepNodeSizes { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874884)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874884)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// quality is an ITSLayoutQuality value, separate from labelingQuality above, with its own
        /// id in the third block.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874886)]
        ITSLayoutQuality quality { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874886)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874886)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// The node crosses as a COM interface pointer, and the method returns the resize style
        /// currently held for it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610874888)]
        ITSResizeStyle getNodeResizeStyle([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDNode node);

        /// <summary>
        /// Takes the node and a new ITSResizeStyle and returns an ITSResizeStyle rather than void.
        /// The declaration does not say which style that return value is.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610874889)]
        ITSResizeStyle setNodeResizeStyle([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDNode node, [System.Runtime.InteropServices.InAttribute()] ITSResizeStyle resizeStyle);

        /// <summary>
        /// Takes no arguments and returns nothing, so any effect is state inside the COM object.
        /// Its vtable slot is still fixed by declaration order like every other member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610874890)]
        void setAsCurrentLayoutStyle();

        /// <summary>
        /// A 16-bit short, so values are limited to -32768 to 32767.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874891)]
        short sideOffsetPerMil { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874891)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874891)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Vertical counterpart of horizontalSpacingBetweenEdges, a 32-bit int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874893)]
        int verticalSpacingBetweenEdges { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874893)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874893)] [param: System.Runtime.InteropServices.In()] set; }

        /// <summary>
        /// Vertical counterpart of horizontalSpacingBetweenNodes and the last slot of the tailor
        /// interface, so new members cannot be added before it without moving its slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874895)]
        int verticalSpacingBetweenNodes { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874895)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [System.Runtime.InteropServices.DispId(1610874895)] [param: System.Runtime.InteropServices.In()] set; }
    }

    /// <summary>
    /// DefaultMemberAttribute names hWnd as the type's default member, so reflection and late-bound
    /// callers asking for the default member get hWnd. This interface declares no base interface,
    /// so only the members listed here set its slot order after the standard COM slots.
    /// </summary>
    [System.Reflection.DefaultMemberAttribute("hWnd")]
    [System.Runtime.InteropServices.GuidAttribute("1A56EB0F-C416-4CC0-9F85-636F473C60EC")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Int16)(4160))]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface ITSOverviewWindowControl
    {
        /// <summary>
        /// hWnd is the only member here without a DispId attribute, and it is read-only, returned
        /// as a 32-bit int.
        /// </summary>
        int hWnd { get; }
        /// <summary>
        /// Unlike the tailor's accessors, these carry no InternalCall attribute, yet as members of
        /// a ComImport interface they still reach the COM object. displayPreferences takes ids
        /// 1610743809 and 1610743810, so overviewTool starts at 1610743811.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743809)] ITSEDisplayPreferences displayPreferences { get; set; }
        /// <summary>
        /// Read-only, so marqueeColor's id follows it by one.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743811)] ITSETool overviewTool { get; }
        /// <summary>
        /// Color held as a 32-bit int; how the value is encoded is up to the COM object, not this
        /// declaration.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743812)] int marqueeColor { get; set; }
        /// <summary>
        /// Width as a 32-bit int, taking the two ids just before setRedraw's 1610743816.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743814)] int marqueeWidth { get; set; }
        /// <summary>
        /// Takes a single flag marshaled as VARIANT_BOOL and returns nothing. Like the other method
        /// declarations here, it carries InternalCall.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743816)]
        void setRedraw([System.Runtime.InteropServices.In()] bool redraw);
    }
}

#pragma warning restore 1591
