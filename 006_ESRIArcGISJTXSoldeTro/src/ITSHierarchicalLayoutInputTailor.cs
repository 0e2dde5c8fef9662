/*
 * A managed view of a COM dual interface whose members configure a hierarchical graph layout:
 * spacing, handling of components and disconnected nodes, level placement, routing, and values
 * tied to individual nodes, edges and connectors. A caller that holds a COM object implementing it
 * reads and writes the properties or calls the get/set method pairs. No member has a managed body,
 * so the runtime forwards each call to that object. The graph property passes an interface pointer
 * in both directions, while node, edge and connector arguments pick the item whose value is read
 * or written. Warning 1591 for missing XML documentation is turned off around the declaration and
 * restored after it.
 */
#pragma warning disable 1591
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	/// ComImport means no managed class implements this interface. The runtime binds it to a COM
	/// object that answers QueryInterface for the Guid below, and FDual with FDispatchable allow
	/// calls through the vtable or through IDispatch by DispId. Vtable slots follow declaration
	/// order, so inserting, removing or reordering members shifts every later slot and misroutes
	/// early-bound calls. Changing the Guid or a DispId breaks the match with the object.
	/// </summary>
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	[Guid("CAF61FBC-B1F9-4A54-BB97-07BE8A087D13")]
	public interface ITSHierarchicalLayoutInputTailor : ITSGeneralLayoutInputTailor
	{
		/// <summary>
		/// ID is read-only and sits alone in the 0x6002 DispId block. The remaining members fall in
		/// the 0x6003 and 0x6004 blocks, in the same order they are declared.
		/// </summary>
		[DispId(0x60020000)]
		int ID { [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// Read-write properties here step the DispId by two, as 0x60030000 is followed by
		/// 0x60030002. Read-only properties and methods step it by one, as layoutStyle at
		/// 0x60030024 is followed by getConnectorMovable at 0x60030025. The setter's [param: In]
		/// passes the value into the COM object only.
		/// </summary>
		[DispId(0x60030000)]
		double componentAspectRatio { [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// Constant column and row spacing are typed int, but the proportional forms below are
		/// typed short. A proportional value must therefore fit in -32768 to 32767, or a narrowing
		/// cast in the caller wraps it.
		/// </summary>
		[DispId(0x60030002)]
		int componentsConstantColumnSpacing { [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60030004)]
		int componentsConstantRowSpacing { [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// Components get layout, packing and tiling styles plus constant and proportional spacing.
		/// Disconnected nodes get the same set of settings through separately named properties, so
		/// changing one group does not write through the other group's members.
		/// </summary>
		[DispId(0x60030006)]
		ITSDisconnectedLayoutStyle componentsLayoutStyle { [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030006)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60030008)]
		ITSDisconnectedPackingStyle componentsPackingStyle { [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030008)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// Proportional spacing is a short, unlike the int constant spacing above. For example, a
		/// caller holding the int 40000 must cast it, and (short)40000 becomes -25536.
		/// </summary>
		[DispId(0x6003000A)]
		short componentsProportionalColumnSpacing { [DispId(0x6003000A), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6003000A), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x6003000C)]
		short componentsProportionalRowSpacing { [DispId(0x6003000C), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6003000C), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x6003000E)]
		ITSDisconnectedTilingStyle componentsTilingStyle { [DispId(0x6003000E), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6003000E)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// No MarshalAs is given for bool, so the value crosses to the COM object as VARIANT_BOOL,
		/// the interop default for COM interface members. This holds for every bool property and
		/// argument in this interface.
		/// </summary>
		[DispId(0x60030010)]
		bool detectComponents { [DispId(0x60030010), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030010), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60030012)]
		bool detectDisconnectedNodes { [DispId(0x60030012), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030012), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60030014)]
		int disconnectedNodesConstantColumnSpacing { [DispId(0x60030014), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030014), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60030016)]
		int disconnectedNodesConstantRowSpacing { [DispId(0x60030016), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030016), MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// These mirror the component style properties above, with their own DispIds from
		/// 0x60030018 on.
		/// </summary>
		[DispId(0x60030018)]
		ITSDisconnectedLayoutStyle disconnectedNodesLayoutStyle { [DispId(0x60030018), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030018)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x6003001A)]
		ITSDisconnectedPackingStyle disconnectedNodesPackingStyle { [DispId(0x6003001A), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6003001A)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x6003001C)]
		short disconnectedNodesProportionalColumnSpacing { [DispId(0x6003001C), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6003001C), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x6003001E)]
		short disconnectedNodesProportionalRowSpacing { [DispId(0x6003001E), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6003001E), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60030020)]
		ITSDisconnectedTilingStyle disconnectedNodesTilingStyle { [DispId(0x60030020), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030020)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60030022)]
		ITSLabelingQuality labelingQuality { [DispId(0x60030022), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030022)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// Read-only. setAsCurrentLayoutStyle further down takes no argument and returns nothing,
		/// the only member declared that way.
		/// </summary>
		[DispId(0x60030024)]
		ITSLayoutStyle layoutStyle { [DispId(0x60030024), MethodImpl(MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// Settings tied to one item are get/set method pairs rather than properties, because each
		/// needs the connector, node or edge as an extra argument. The setter takes that item and
		/// the new value and also returns a value typed like the getter's result. The caller
		/// receives whatever the COM object hands back.
		/// </summary>
		[DispId(0x60030025), MethodImpl(MethodImplOptions.InternalCall)]
		bool getConnectorMovable([In][MarshalAs(UnmanagedType.Interface)] ITSConnector connector);
		[DispId(0x60030026), MethodImpl(MethodImplOptions.InternalCall)]
		bool setConnectorMovable([In][MarshalAs(UnmanagedType.Interface)] ITSConnector connector, [In] bool movable);
		[DispId(0x60030027)]
		int multiEdgeSpacing { [DispId(0x60030027), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030027), MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// graph is the only property whose getter carries a return MarshalAs, so both get and set
		/// exchange an interface pointer. The port-style arguments further down have no MarshalAs
		/// and use the default marshaling for their type.
		/// </summary>
		[DispId(0x60030029)]
		ITSDGraph graph { [DispId(0x60030029), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] [DispId(0x60030029)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// Each stagger switch is paired with a separate int amount: staggerComponentsBy here,
		/// staggerDisconnectedNodesBy next, and staggerEndNodesBy later. Switch and amount are
		/// written through different DispIds.
		/// </summary>
		[DispId(0x6003002B)]
		bool staggerComponents { [DispId(0x6003002B), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6003002B), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x6003002D)]
		int staggerComponentsBy { [DispId(0x6003002D), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6003002D), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x6003002F)]
		bool staggerDisconnectedNodes { [DispId(0x6003002F), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6003002F), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60030031)]
		int staggerDisconnectedNodesBy { [DispId(0x60030031), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030031), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60030033)]
		bool tileDisconnectedNodesByName { [DispId(0x60030033), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030033), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60030035)]
		bool undirected { [DispId(0x60030035), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60030035), MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// DispIds restart here at 0x60040000 in a third block. Level and node spacing again come
		/// as an int constant form and a short proportional form further down.
		/// </summary>
		[DispId(0x60040000)]
		int constantLevelSpacing { [DispId(0x60040000), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040000), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60040002)]
		int constantNodeSpacing { [DispId(0x60040002), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040002), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60040004)]
		bool disableIncrementalPortStyleAssignment { [DispId(0x60040004), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040004), MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// This flag and minSlopePerMil below are separate properties; minSlopePerMil is a short,
		/// so its range is limited to 16 bits.
		/// </summary>
		[DispId(0x60040006)]
		bool disableMinSlopePerMil { [DispId(0x60040006), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040006), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60040008)]
		int edgeSpacing { [DispId(0x60040008), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040008), MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// Embedded, invertible, stretchable and minimum stretchable size are per-node pairs that
		/// take the ITSDNode whose value is read or written. Each setter also returns a value, as
		/// with the connector pair above.
		/// </summary>
		[DispId(0x6004000A), MethodImpl(MethodImplOptions.InternalCall)]
		bool getNodeEmbedded([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);
		[DispId(0x6004000B), MethodImpl(MethodImplOptions.InternalCall)]
		bool setNodeEmbedded([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node, [In] bool embedded);
		/// <summary>
		/// horizontalSpacingBetweenEdges and verticalSpacingBetweenEdges are both int and are set
		/// independently of edgeSpacing and multiEdgeSpacing.
		/// </summary>
		[DispId(0x6004000C)]
		int horizontalSpacingBetweenEdges { [DispId(0x6004000C), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6004000C), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x6004000E), MethodImpl(MethodImplOptions.InternalCall)]
		bool getNodeInvertible([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);
		[DispId(0x6004000F), MethodImpl(MethodImplOptions.InternalCall)]
		bool setNodeInvertible([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node, [In] bool invertible);
		[DispId(0x60040010)]
		bool keepNodeSizes { [DispId(0x60040010), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040010), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60040012)]
		ITSAlignment levelAlignment { [DispId(0x60040012), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040012)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60040014)]
		ITSDirection levelDirection { [DispId(0x60040014), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040014)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60040016)]
		bool mergeEdgeChannels { [DispId(0x60040016), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040016), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60040018)]
		short minSlopePerMil { [DispId(0x60040018), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040018), MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// Unlike the bool per-node pairs, this pair exchanges an int. The setter returns an int as
		/// well, so a caller that needs the stored value can read it back through the getter.
		/// </summary>
		[DispId(0x6004001A), MethodImpl(MethodImplOptions.InternalCall)]
		int getNodeMinStretchableSize([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);
		[DispId(0x6004001B), MethodImpl(MethodImplOptions.InternalCall)]
		int setNodeMinStretchableSize([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node, [In] int minStretchableSize);
		/// <summary>
		/// Non-leveling is the first per-edge pair, taking an ITSDEdge instead of a node. The
		/// source and target port pairs near the end follow the same shape.
		/// </summary>
		[DispId(0x6004001C), MethodImpl(MethodImplOptions.InternalCall)]
		bool getEdgeNonLeveling([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge);
		[DispId(0x6004001D), MethodImpl(MethodImplOptions.InternalCall)]
		bool setEdgeNonLeveling([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge, [In] bool nonLeveling);
		/// <summary>
		/// Port counts come as four int pairs, one for each side: bottom, left, right and top. Each
		/// side is read and written through its own DispIds, 0x6004001E to 0x60040025.
		/// </summary>
		[DispId(0x6004001E), MethodImpl(MethodImplOptions.InternalCall)]
		int getNodeNumberOfBottomPorts([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);
		[DispId(0x6004001F), MethodImpl(MethodImplOptions.InternalCall)]
		int setNodeNumberOfBottomPorts([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node, [In] int numberOfBottomPorts);
		[DispId(0x60040020), MethodImpl(MethodImplOptions.InternalCall)]
		int getNodeNumberOfLeftPorts([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);
		[DispId(0x60040021), MethodImpl(MethodImplOptions.InternalCall)]
		int setNodeNumberOfLeftPorts([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node, [In] int numberOfLeftPorts);
		[DispId(0x60040022), MethodImpl(MethodImplOptions.InternalCall)]
		int getNodeNumberOfRightPorts([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);
		[DispId(0x60040023), MethodImpl(MethodImplOptions.InternalCall)]
		int setNodeNumberOfRightPorts([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node, [In] int numberOfRightPorts);
		[DispId(0x60040024), MethodImpl(MethodImplOptions.InternalCall)]
		int getNodeNumberOfTopPorts([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);
		[DispId(0x60040025), MethodImpl(MethodImplOptions.InternalCall)]
		int setNodeNumberOfTopPorts([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node, [In] int numberOfTopPorts);
		[DispId(0x60040026)]
		bool orthogonalRouting { [DispId(0x60040026), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040026), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60040028)]
		bool portSharingMaximization { [DispId(0x60040028), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040028), MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// Proportional level and node spacing are short, while constantLevelSpacing and
		/// constantNodeSpacing above are int. The same 16-bit limit applies as for the proportional
		/// component spacing.
		/// </summary>
		[DispId(0x6004002A)]
		short proportionalLevelSpacing { [DispId(0x6004002A), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6004002A), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x6004002C)]
		short proportionalNodeSpacing { [DispId(0x6004002C), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6004002C), MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// quality is set through ITSLayoutQuality, while labelingQuality above uses a separate
		/// type, ITSLabelingQuality.
		/// </summary>
		[DispId(0x6004002E)]
		ITSLayoutQuality quality { [DispId(0x6004002E), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6004002E)] [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60040030)]
		bool reduceCrossingsInIncrementalLayout { [DispId(0x60040030), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040030), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x60040032)]
		bool respectFlowInIncrementalLayout { [DispId(0x60040032), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040032), MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// Takes no arguments and returns nothing, so any effect happens only inside the COM
		/// object. It has a single DispId, 0x60040034.
		/// </summary>
		[DispId(0x60040034), MethodImpl(MethodImplOptions.InternalCall)]
		void setAsCurrentLayoutStyle();
		/// <summary>
		/// Side offset is another per-node int pair with the same get/set shape as the port counts.
		/// </summary>
		[DispId(0x60040035), MethodImpl(MethodImplOptions.InternalCall)]
		int getNodeSideOffset([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);
		[DispId(0x60040036), MethodImpl(MethodImplOptions.InternalCall)]
		int setNodeSideOffset([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node, [In] int sideOffset);
		/// <summary>
		/// Source port number and source port style are separate pairs keyed by the same edge. The
		/// target side repeats both pairs below, so the two ends of an edge are written through
		/// different DispIds.
		/// </summary>
		[DispId(0x60040037), MethodImpl(MethodImplOptions.InternalCall)]
		int getEdgeSourcePortNumber([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge);
		[DispId(0x60040038), MethodImpl(MethodImplOptions.InternalCall)]
		int setEdgeSourcePortNumber([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge, [In] int sourcePortNumber);
		[DispId(0x60040039), MethodImpl(MethodImplOptions.InternalCall)]
		ITSPortStyle getEdgeSourcePortStyle([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge);
		/// <summary>
		/// The style setter returns an ITSPortStyle, matching the getter's result type rather than
		/// void.
		/// </summary>
		[DispId(0x6004003A), MethodImpl(MethodImplOptions.InternalCall)]
		ITSPortStyle setEdgeSourcePortStyle([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge, [In] ITSPortStyle sourcePortStyle);
		/// <summary>
		/// staggerEndNodes and its int amount staggerEndNodesBy follow the same switch-and-amount
		/// pattern as the component and disconnected-node stagger properties.
		/// </summary>
		[DispId(0x6004003B)]
		bool staggerEndNodes { [DispId(0x6004003B), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6004003B), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x6004003D)]
		int staggerEndNodesBy { [DispId(0x6004003D), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x6004003D), MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(0x6004003F), MethodImpl(MethodImplOptions.InternalCall)]
		bool getNodeStretchable([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);
		[DispId(0x60040040), MethodImpl(MethodImplOptions.InternalCall)]
		bool setNodeStretchable([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node, [In] bool stretchable);
		[DispId(0x60040041), MethodImpl(MethodImplOptions.InternalCall)]
		int getEdgeTargetPortNumber([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge);
		[DispId(0x60040042), MethodImpl(MethodImplOptions.InternalCall)]
		int setEdgeTargetPortNumber([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge, [In] int targetPortNumber);
		[DispId(0x60040043), MethodImpl(MethodImplOptions.InternalCall)]
		ITSPortStyle getEdgeTargetPortStyle([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge);
		[DispId(0x60040044), MethodImpl(MethodImplOptions.InternalCall)]
		ITSPortStyle setEdgeTargetPortStyle([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge, [In] ITSPortStyle targetPortStyle);
		/// <summary>
		/// variableLevelSpacing is a bool switch kept apart from the constant and proportional
		/// level spacing values declared above.
		/// </summary>
		[DispId(0x60040045)]
		bool variableLevelSpacing { [DispId(0x60040045), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040045), MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// The last member, at DispId 0x60040047. A member added after it must take an unused
		/// DispId and go at the end of the declaration so that earlier vtable slots keep their
		/// positions.
		/// </summary>
		[DispId(0x60040047)]
		int verticalSpacingBetweenEdges { [DispId(0x60040047), MethodImpl(MethodImplOptions.InternalCall)] get; [param: In] [DispId(0x60040047), MethodImpl(MethodImplOptions.InternalCall)] set; }
	}
}
#pragma warning restore 1591
