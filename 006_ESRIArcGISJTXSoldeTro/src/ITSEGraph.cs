/*
 * Declares the managed binding to a COM graph object, so .NET code can call it through a
 * runtime-callable wrapper while the COM object holds all state and does all the work. The runtime
 * converts each argument and result using the MarshalAs rules on each signature: ints as I4,
 * shorts as I2, strings as BSTR, object references as interface pointers, and userObject as a
 * VARIANT. The members fall into five DispId blocks, 0x60020000 through 0x60060000. In order, they
 * cover identity and kind tests, topology editing, layout, margins, folding and labels, and then
 * display, mouse and selection. Because the interface is ComImport and dual, the order of
 * declaration fixes the native slot each call is bound to, so members can't be reordered or
 * inserted freely.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	///   The interface identifier for ITSEGraph
	/// </summary>
	[Guid("12E7B781-A628-4D02-B58C-28439B40A3AD")]
	[ComImport()]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
	public interface ITSEGraph : ITSDGraph
	{
		/// <summary>
		/// First DispId block (1610743808 is 0x60020000). ID is read-only and comes back as a
		/// signed 32-bit value. With no PreserveSig on this interface, a failing HRESULT from any
		/// member here throws an exception instead of returning a default value.
		/// </summary>
		[DispId(1610743808)]
		int ID { [return: MarshalAs(UnmanagedType.I4)][DispId(1610743808)] get; }
		/// <summary>
		/// Start of the second block (0x60030000): the twelve parameterless kind tests below, down
		/// to isPathNode. With the default COM marshaling for interface methods, each bool result
		/// crosses as a VARIANT_BOOL.
		/// </summary>
		[DispId(1610809344)]
		bool isConnector();
		[DispId(1610809345)]
		bool isConnectorLabel();
		[DispId(1610809346)]
		bool isEdge();
		[DispId(1610809347)]
		bool isEdgeLabel();
		[DispId(1610809348)]
		bool isGraph();
		[DispId(1610809349)]
		bool isGraphLabel();
		[DispId(1610809350)]
		bool isGraphManager();
		[DispId(1610809351)]
		bool isLabel();
		[DispId(1610809352)]
		bool isNode();
		[DispId(1610809353)]
		bool isNodeLabel();
		[DispId(1610809354)]
		bool isPathEdge();
		[DispId(1610809355)]
		bool isPathNode();
		/// <summary>
		/// A read-write property. Its getter and setter share DispId 1610809356, and the next
		/// DispId jumps to 1610809358. Every read-write property in this interface is followed by
		/// the same gap of two, and the numbering keeps that rule.
		/// </summary>
		[DispId(1610809356)]
		int userField { [return: MarshalAs(UnmanagedType.I4)][DispId(1610809356)] get; [DispId(1610809356)] [param: In][param:MarshalAs(UnmanagedType.I4)] set; }
		/// <summary>
		/// Marshalled as a VARIANT, so a value or any COM object can be attached here, and a managed
		/// object passes through its COM wrapper.
		/// </summary>
		[DispId(1610809358)]
		object userObject { [return: MarshalAs(UnmanagedType.Struct)][DispId(1610809358)] get; [DispId(1610809358)] [param: In][param:MarshalAs(UnmanagedType.Struct)] set; }
        /// <summary>
        /// Start of the third block (0x60040000), which covers building and querying the node and
        /// edge topology up to transferTopology.
        /// </summary>
        [DispId(1610874880)]
        bool hasNodes();
        [DispId(1610874881)]
        bool hasEdges();
        /// <summary>
        /// Returns the edge the COM object creates between the two given nodes. Both nodes and the
        /// result cross as interface pointers, and a failure on the native side throws rather than
        /// returning null.
        /// </summary>
        [DispId(1610874882)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSEdge addEdge([In][MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [In][MarshalAs(UnmanagedType.Interface)] ITSNode targetNode);
        /// <summary>
        /// Takes no arguments and returns the new node as an interface pointer. Pass that node to
        /// addEdge to connect it.
        /// </summary>
        [DispId(1610874883)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSNode addNode();
        /// <summary>
        /// Both child-graph builders return an ITSDList produced by the COM object. The "All"
        /// variant sits beside the plain one, as the fold and nested builders do further down.
        /// </summary>
        [DispId(1610874884)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildAllChildGraphList();
        [DispId(1610874885)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSDList buildChildGraphList();
        /// <summary>
        /// Returns nothing, unlike removeEdge further down, which has the same parameter but
        /// returns an ITSEdge.
        /// </summary>
        [DispId(1610874886)]
        void discardEdge([In][MarshalAs(UnmanagedType.Interface)] ITSEdge edge);
        [DispId(1610874887)]
        void discardNode([In][MarshalAs(UnmanagedType.Interface)] ITSNode node);
        /// <summary>
        /// Takes no arguments and returns nothing. transferTopology below is the member in this
        /// block that takes another graph as a source.
        /// </summary>
        [DispId(1610874888)]
        void emptyTopology();
        /// <summary>
        /// Takes an existing edge plus its two endpoint nodes and returns an ITSEdge. insertNode
        /// likewise takes a node and returns one.
        /// </summary>
        [DispId(1610874889)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSEdge insertEdge([In][MarshalAs(UnmanagedType.Interface)] ITSEdge edge, [In][MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [In][MarshalAs(UnmanagedType.Interface)] ITSNode targetNode);
        [DispId(1610874890)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSNode insertNode([In][MarshalAs(UnmanagedType.Interface)] ITSNode node);
        /// <summary>
        /// Read-only. It has no MarshalAs, so the value crosses with the default bool marshaling.
        /// </summary>
        [DispId(1610874891)]
        bool isChildGraph { [DispId(1610874891)] get; }
        /// <summary>
        /// The count properties in this block are read-only signed 32-bit values.
        /// </summary>
        [DispId(1610874892)]
        int numberOfDisconnectedEdges { [return: MarshalAs(UnmanagedType.I4)][DispId(1610874892)] get; }
        [DispId(1610874893)]
        int numberOfEdges { [return: MarshalAs(UnmanagedType.I4)][DispId(1610874893)] get; }
        [DispId(1610874894)]
        int numberOfNodes { [return: MarshalAs(UnmanagedType.I4)][DispId(1610874894)] get; }
        /// <summary>
        /// The list properties are getters only. The lists come back as ITSDList interface
        /// pointers.
        /// </summary>
        [DispId(1610874895)]
        ITSDList disconnectedEdgeList { [DispId(1610874895)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610874896)]
        ITSDList edgeList { [DispId(1610874896)][return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// The undirected flag defaults to false. A C# caller that omits it gets false compiled
        /// into its own call site, because optional values are fixed by the caller and not by the
        /// COM object.
        /// </summary>
        [DispId(1610874897)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSEdge incidentEdge([In][MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [In][MarshalAs(UnmanagedType.Interface)] ITSNode targetNode, [In] bool undirected = false);
        /// <summary>
        /// The name crosses as a BSTR in both directions. Being read-write, it is why nodeList
        /// below sits at 1610874900 and not 1610874899.
        /// </summary>
        [DispId(1610874898)]
        string name { [DispId(1610874898)][return: MarshalAs(UnmanagedType.BStr)]get; [DispId(1610874898)][param: In][param:MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(1610874900)]
        ITSDList nodeList { [DispId(1610874900)][return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Read-only navigation from this graph to its owning manager. The parentGraphMember getter
        /// below follows the same pattern.
        /// </summary>
        [DispId(1610874901)]
        ITSGraphManager ownerGraphManager { [DispId(1610874901)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610874902)]
        ITSGraphMember parentGraphMember { [DispId(1610874902)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610874903)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSEdge removeEdge([In][MarshalAs(UnmanagedType.Interface)] ITSEdge edge);
        [DispId(1610874904)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSNode removeNode([In][MarshalAs(UnmanagedType.Interface)] ITSNode node);
        /// <summary>
        /// Takes the source graph as an ITSGraph, not an ITSEGraph, and reports its outcome only
        /// through the returned bool.
        /// </summary>
        [DispId(1610874905)]
        bool transferTopology([In][MarshalAs(UnmanagedType.Interface)] ITSGraph fromTransferGraph);
        /// <summary>
        /// Start of the fourth block (0x60050000): labels, margins, folding, hiding, nesting and
        /// transforms. When labelString is omitted, its declared default is passed.
        /// </summary>
        [DispId(1610940416)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraphLabel addLabel([In][MarshalAs(UnmanagedType.BStr)] string labelString = "");
        /// <summary>
        /// Each side margin has two settings: a constant value as a 32-bit int and a proportional
        /// value as a 16-bit short. The proportional value is therefore limited to -32768..32767,
        /// and a larger C# value won't compile into the setter without a cast.
        /// </summary>
        [DispId(1610940417)]
        int bottomMarginConstantSpacing { [return: MarshalAs(UnmanagedType.I4)][DispId(1610940417)] get; [DispId(1610940417)] [param: In][param:MarshalAs(UnmanagedType.I4)] set; }
        [DispId(1610940419)]
        short bottomMarginProportionalSpacing { [return: MarshalAs(UnmanagedType.I2)][DispId(1610940419)] get; [DispId(1610940419)] [param: In][param:MarshalAs(UnmanagedType.I2)] set; }
        [DispId(1610940421)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildAllFoldGraphList();
        [DispId(1610940422)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildAllNestedGraphList();
        [DispId(1610940423)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildContainedIntergraphEdgeList();
        [DispId(1610940424)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSDList buildFoldGraphList();
        /// <summary>
        /// Both flags default to false, so buildMetaEdges() with no arguments passes false, false.
        /// </summary>
        [DispId(1610940425)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildMetaEdges([In] Boolean includeDisconnectedMetaEdges = false, [In] Boolean includeHiddenMetaEdges = false);
        [DispId(1610940426)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSDList buildNestedGraphList();
        [DispId(1610940427)]
        void collapseAll();
        [DispId(1610940428)]
        bool hasHideGraphs();
        /// <summary>
        /// The parameter has the same name as the method. This is legal in C#, and a named argument
        /// must be written disableGraphBounds: value.
        /// </summary>
        [DispId(1610940429)]
        bool disableGraphBounds([In] Boolean disableGraphBounds);
        [DispId(1610940430)]
        void discardAllConnectorLabels();
        [DispId(1610940431)]
        void discardAllEdgeLabels();
        [DispId(1610940432)]
        void discardAllGraphLabels();
        /// <summary>
        /// The per-kind discards around this one (connector, edge, graph, node) each take no
        /// arguments. discardLabel takes one specific ITSGraphLabel.
        /// </summary>
        [DispId(1610940433)]
        void discardAllLabels();
        [DispId(1610940434)]
        void discardAllNodeLabels();
        [DispId(1610940435)]
        void discardLabel([In][MarshalAs(UnmanagedType.Interface)] ITSGraphLabel label);
        [DispId(1610940436)]
        void expandAll();
        /// <summary>
        /// Takes a point object in and returns only a bool, so any transformed values have to be
        /// read back from the object passed in. The Rect and Size variants, and the inverse trio
        /// further down, have the same shape.
        /// </summary>
        [DispId(1610940437)]
        bool expandedTransformPoint([In][MarshalAs(UnmanagedType.Interface)] ITSPoint point);
        [DispId(1610940438)]
        bool expandedTransformRect([In][MarshalAs(UnmanagedType.Interface)] ITSRect rect);
        [DispId(1610940439)]
        bool expandedTransformSize([In][MarshalAs(UnmanagedType.Interface)] ITSSize size);
        /// <summary>
        /// The first three arguments are required. The two folded lists carry [Optional] with no
        /// default, so C# callers may leave them out. keepHidden defaults to true; for example,
        /// fold(n, g, sel) passes true for it.
        /// </summary>
        [DispId(1610940440)]
        bool fold([In][MarshalAs(UnmanagedType.Interface)] ITSDNode folderNode, [In][MarshalAs(UnmanagedType.Interface)] ITSDGraph foldGraph, [In][MarshalAs(UnmanagedType.Interface)] ITSDList selectedNodeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList foldedNodeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList foldedEdgeList, [In] Boolean keepHidden = true);
        /// <summary>
        /// The bounding-rect getters in this block default inOwnCoordSystem to false and return an
        /// ITSRect.
        /// </summary>
        [DispId(1610940441)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getBoundingRect([In] bool inOwnCoordSystem = false);
        [DispId(1610940442)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getBoundingRectWithContainedIntergraphEdges([In] Boolean inOwnCoordSystem = false);
        [DispId(1610940443)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getMarginBoundingRect([In] Boolean inOwnCoordSystem = false);
        /// <summary>
        /// Forms a getter/setter pair with setMinSizeOfMarginBoundingRect further down. It is two
        /// methods, not a property, so it has no shared DispId.
        /// </summary>
        [DispId(1610940444)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSSize getMinSizeOfMarginBoundingRect();
        [DispId(1610940445)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getViewRect([In] Boolean inOwnCoordSystem = false);
        [DispId(1610940446)]
        bool hasConnectorLabels();
        [DispId(1610940447)]
        bool hasEdgeLabels();
        [DispId(1610940448)]
        bool hasExpandedNodes();
        [DispId(1610940449)]
        bool hasFolderNodes();
        [DispId(1610940450)]
        bool hasGraphLabels();
        [DispId(1610940451)]
        bool hasHiddenEdges();
        [DispId(1610940452)]
        bool hasHiddenNodes();
        [DispId(1610940453)]
        bool hasLabels();
        [DispId(1610940454)]
        bool hasNodeLabels();
        /// <summary>
        /// The two selected lists are required inputs, and the two hidden lists are optional.
        /// unhide below adds edgeCompletion, which defaults to true.
        /// </summary>
        [DispId(1610940455)]
        void hide([In][MarshalAs(UnmanagedType.Interface)] ITSDList selectedNodeList, [In][MarshalAs(UnmanagedType.Interface)] ITSDList selectedEdgeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList hiddenNodeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList hiddenEdgeList);
        [DispId(1610940456)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraphLabel insertLabel([In][MarshalAs(UnmanagedType.Interface)] ITSGraphLabel label);
        [DispId(1610940457)]
        bool inverseExpandedTransformPoint([In][MarshalAs(UnmanagedType.Interface)] ITSPoint point);
        [DispId(1610940458)]
        bool inverseExpandedTransformRect([In][MarshalAs(UnmanagedType.Interface)] ITSRect rect);
        [DispId(1610940459)]
        bool inverseExpandedTransformSize([In][MarshalAs(UnmanagedType.Interface)] ITSSize size);
        /// <summary>
        /// The read-only flags isAnchorGraph, isHideGraph and nested all use the default bool
        /// marshaling and have no setters.
        /// </summary>
        [DispId(1610940460)]
        bool isAnchorGraph { [DispId(1610940460)] get; }
        [DispId(1610940461)]
        bool isHideGraph { [DispId(1610940461)] get; }
        [DispId(1610940462)]
        int leftMarginConstantSpacing { [return: MarshalAs(UnmanagedType.I4)][DispId(1610940462)] get; [DispId(1610940462)] [param: In][param:MarshalAs(UnmanagedType.I4)] set; }
        [DispId(1610940464)]
        short leftMarginProportionalSpacing { [return: MarshalAs(UnmanagedType.I2)][DispId(1610940464)] get; [DispId(1610940464)] [param: In][param:MarshalAs(UnmanagedType.I2)] set; }
        [DispId(1610940466)]
        bool nested { [DispId(1610940466)] get; }
        /// <summary>
        /// The nested-view spacing repeats the margin pattern for bottom, left, right and top:
        /// eight read-write properties, each a 32-bit constant value or a 16-bit proportional
        /// value. Each one is followed by the gap of two in the DispIds.
        /// </summary>
        [DispId(1610940467)]
        int nestedViewBottomConstantSpacing { [return: MarshalAs(UnmanagedType.I4)][DispId(1610940467)] get; [DispId(1610940467)] [param: In][param:MarshalAs(UnmanagedType.I4)] set; }
        [DispId(1610940469)]
        short nestedViewBottomProportionalSpacing { [return: MarshalAs(UnmanagedType.I2)][DispId(1610940469)] get; [DispId(1610940469)] [param: In][param:MarshalAs(UnmanagedType.I2)] set; }
        [DispId(1610940471)]
        int nestedViewLeftConstantSpacing { [return: MarshalAs(UnmanagedType.I4)][DispId(1610940471)] get; [DispId(1610940471)] [param: In][param:MarshalAs(UnmanagedType.I4)] set; }
        [DispId(1610940473)]
        short nestedViewLeftProportionalSpacing { [return: MarshalAs(UnmanagedType.I2)][DispId(1610940473)] get; [DispId(1610940473)] [param: In][param:MarshalAs(UnmanagedType.I2)] set; }
        [DispId(1610940475)]
        int nestedViewRightConstantSpacing { [return: MarshalAs(UnmanagedType.I4)][DispId(1610940475)] get; [DispId(1610940475)] [param: In][param:MarshalAs(UnmanagedType.I4)] set; }
        [DispId(1610940477)]
        short nestedViewRightProportionalSpacing { [return: MarshalAs(UnmanagedType.I2)][DispId(1610940477)] get; [DispId(1610940477)] [param: In][param:MarshalAs(UnmanagedType.I2)] set; }
        [DispId(1610940479)]
        int nestedViewTopConstantSpacing { [return: MarshalAs(UnmanagedType.I4)][DispId(1610940479)] get; [DispId(1610940479)] [param: In][param:MarshalAs(UnmanagedType.I4)] set; }
        [DispId(1610940481)]
        short nestedViewTopProportionalSpacing { [return: MarshalAs(UnmanagedType.I2)][DispId(1610940481)] get; [DispId(1610940481)] [param: In][param:MarshalAs(UnmanagedType.I2)] set; }
        /// <summary>
        /// The label counts are read-only 32-bit values, one per label kind plus the numberOfLabels
        /// total.
        /// </summary>
        [DispId(1610940483)]
        int numberOfConnectorLabels { [return: MarshalAs(UnmanagedType.I4)][DispId(1610940483)] get; }
        [DispId(1610940484)]
        int numberOfEdgeLabels { [return: MarshalAs(UnmanagedType.I4)][DispId(1610940484)] get; }
        [DispId(1610940485)]
        int numberOfGraphLabels { [return: MarshalAs(UnmanagedType.I4)][DispId(1610940485)] get; }
        [DispId(1610940486)]
        int numberOfLabels { [return: MarshalAs(UnmanagedType.I4)][DispId(1610940486)] get; }
        [DispId(1610940487)]
        int numberOfNodeLabels { [return: MarshalAs(UnmanagedType.I4)][DispId(1610940487)] get; }
        /// <summary>
        /// These read-only references (anchorGraph, folderNode, hideFromGraph, hideGraph,
        /// nestedWithinGraph, nestedWithinNode, parentEdge, parentNode) each return an interface
        /// pointer.
        /// </summary>
        [DispId(1610940488)]
        ITSDGraph anchorGraph { [DispId(1610940488)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610940489)]
        ITSDNode folderNode { [DispId(1610940489)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610940490)]
        ITSDGraph hideFromGraph { [DispId(1610940490)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610940491)]
        ITSDGraph hideGraph { [DispId(1610940491)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610940492)]
        ITSDList labelList { [DispId(1610940492)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610940493)]
        ITSDGraph nestedWithinGraph { [DispId(1610940493)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610940494)]
        ITSDNode nestedWithinNode { [DispId(1610940494)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610940495)]
        ITSDEdge parentEdge { [DispId(1610940495)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610940496)]
        ITSDNode parentNode { [DispId(1610940496)][return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Read-only. It returns the ITSTransform object as an interface pointer.
        /// </summary>
        [DispId(1610940497)]
        ITSTransform transform { [DispId(1610940497)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610940498)]
        [return: MarshalAs(UnmanagedType.Interface)]
		ITSGraphLabel removeLabel([In][MarshalAs(UnmanagedType.Interface)] ITSGraphLabel label);
        /// <summary>
        /// The mode is passed with no MarshalAs, so it crosses with the default marshaling for the
        /// ITSMultiEdgeMode type.
        /// </summary>
        [DispId(1610940499)]
		void reorganizeMultiEdges([In] ITSMultiEdgeMode mode);
        [DispId(1610940500)]
		void reorganizeReflexiveEdges();
        [DispId(1610940501)]
        int rightMarginConstantSpacing { [return: MarshalAs(UnmanagedType.I4)][DispId(1610940501)] get; [DispId(1610940501)] [param: In][param:MarshalAs(UnmanagedType.I4)] set; }
        [DispId(1610940503)]
        short rightMarginProportionalSpacing { [return: MarshalAs(UnmanagedType.I2)][DispId(1610940503)] get; [DispId(1610940503)] [param: In][param:MarshalAs(UnmanagedType.I2)] set; }
        [DispId(1610940505)]
        void setMinSizeOfMarginBoundingRect([In][MarshalAs(UnmanagedType.Interface)] ITSSize size);
        [DispId(1610940506)]
        int topMarginConstantSpacing { [return: MarshalAs(UnmanagedType.I4)][DispId(1610940506)] get; [DispId(1610940506)] [param: In][param:MarshalAs(UnmanagedType.I4)] set; }
        [DispId(1610940508)]
        short topMarginProportionalSpacing { [return: MarshalAs(UnmanagedType.I2)][DispId(1610940508)] get; [DispId(1610940508)] [param: In][param:MarshalAs(UnmanagedType.I2)] set; }
        /// <summary>
        /// Only folderNode is required. Both output-style lists are optional, and keepHidden
        /// defaults to true, the same as in fold.
        /// </summary>
        [DispId(1610940510)]
        bool unfold([In][MarshalAs(UnmanagedType.Interface)] ITSDNode folderNode, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList unfoldedNodeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList unfoldedEdgeList, [In] Boolean keepHidden = true);
        [DispId(1610940511)]
        void unhide([In][MarshalAs(UnmanagedType.Interface)] ITSDList selectedNodeList, [In][MarshalAs(UnmanagedType.Interface)] ITSDList selectedEdgeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList unhiddenNodeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList unhiddenEdgeList, [In] Boolean edgeCompletion = true);
        [DispId(1610940512)]
        void unhideAll();
        /// <summary>
        /// Start of the fifth block (0x60060000). handled is [In][Out] by ref, so the caller's
        /// value goes in and the COM object's value is copied back. For example, passing false and
        /// getting true back tells the caller the click was consumed. The right-button and
        /// double-click handlers work the same way.
        /// </summary>
        [DispId(1611005952)]
        void onLeftMouseButtonDown([In][MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In][Out] ref bool handled);
        [DispId(1611005953)]
        void onRightMouseButtonDown([In][MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In][Out] ref bool handled);
        [DispId(1611005954)]
        void onDoubleClick([In][MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In][Out] ref bool handled);
        /// <summary>
        /// addHTTP defaults to true. The address used is presumably the url property below, and
        /// success comes back only as the bool.
        /// </summary>
        [DispId(1611005955)]
        bool openURL([In] bool addHTTP = true);
        /// <summary>
        /// A read-only view reference. A view is attached with attachView, not by assigning this
        /// property.
        /// </summary>
        [DispId(1611005956)]
        ITSEGraphView view { [DispId(1611005956)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1611005957)]
        void setupFromView();
        [DispId(1611005958)]
        string toolTipText { [DispId(1611005958)][return: MarshalAs(UnmanagedType.BStr)] get; [DispId(1611005958)] [param: In][param:MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(1611005960)]
        string url { [DispId(1611005960)][return: MarshalAs(UnmanagedType.BStr)] get; [DispId(1611005960)] [param: In][param:MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// setupFromView defaults to true, so attachView(v) passes true. The parameter shares its
        /// name with the setupFromView method above.
        /// </summary>
        [DispId(1611005962)]
        void attachView([In][MarshalAs(UnmanagedType.Interface)] ITSEGraphView graphView, [In] bool setupFromView = true);
        /// <summary>
        /// Only nodeList is required. The other six lists are optional and follow the same order
        /// here, in buildOrderedDeepSelectedLists and in buildOrderedSelectedLists: edges,
        /// connectors, node labels, connector labels, edge labels, graph labels.
        /// </summary>
        [DispId(1611005963)]
        void buildDeepSelectedLists([In][MarshalAs(UnmanagedType.Interface)] ITSDList nodeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList edgeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList connectorList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList nodeLabelList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList connectorLabelList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList edgeLabelList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList graphLabelList);
        [DispId(1611005964)]
        void buildOrderedDeepSelectedLists([In][MarshalAs(UnmanagedType.Interface)] ITSDList nodeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList edgeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList connectorList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList nodeLabelList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList connectorLabelList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList edgeLabelList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList graphLabelList);
        [DispId(1611005965)]
        void buildOrderedSelectedLists([In][MarshalAs(UnmanagedType.Interface)] ITSDList nodeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList edgeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList connectorList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList nodeLabelList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList connectorLabelList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList edgeLabelList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList graphLabelList);
        /// <summary>
        /// The rectangle is optional. Leaving it out passes no rectangle at all.
        /// </summary>
        [DispId(1611005966)]
        void deselectAll([In][Optional][MarshalAs(UnmanagedType.Interface)] ITSRect boundingRect);
        /// <summary>
        /// A read-write bool, so its getter and setter share 1611005967, and the next member is at
        /// 1611005969.
        /// </summary>
        [DispId(1611005967)]
        bool disableInvalidation { [DispId(1611005967)] get; [DispId(1611005967)] [param: In] set; }
        /// <summary>
        /// All seven lists are optional. incidentEdges and ownedLabels both default to false.
        /// </summary>
        [DispId(1611005969)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getBoundingRectOfObjects([In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList nodeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList edgeList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList connectorList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList nodeLabelList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList connectorLabelList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList edgeLabelList, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSDList graphLabelList, [In] Boolean incidentEdges = false, [In] Boolean ownedLabels = false);
        /// <summary>
        /// In the getSelected*BoundingRect family, deep defaults to true, while incidentEdges and
        /// ownedLabels default to false where present.
        /// </summary>
        [DispId(1611005970)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getSelectedBoundingRect([In] Boolean incidentEdges = false, [In] Boolean ownedLabels = false, [In] Boolean deep = true);
        [DispId(1611005971)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getSelectedEdgesBoundingRect([In] Boolean ownedLabels = false, [In] Boolean deep = true);
        [DispId(1611005972)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getSelectedLabelsBoundingRect([In] Boolean deep = true);
        [DispId(1611005973)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getSelectedNodesBoundingRect([In] Boolean incidentEdges = false, [In] Boolean ownedLabels = false, [In] Boolean deep = true);
        [DispId(1611005974)]
        bool hasSelectedConnectors([In] Boolean deep = true);
        /// <summary>
        /// All three flags default to true. Passing deep: false keeps the other two at true unless
        /// they are named too.
        /// </summary>
        [DispId(1611005975)]
        bool hasSelectedEdges([In] Boolean deep = true, [In] Boolean checkIntergraph = true, [In] Boolean checkMetaEdges = true);
        [DispId(1611005976)]
        bool hasSelectedLabels([In] Boolean deep = true, [In] Boolean checkIntergraph = true);
        [DispId(1611005977)]
        bool hasSelectedNodes([In] Boolean deep = true);
        [DispId(1611005978)]
        bool hasSelectedObjects([In] Boolean deep = true, [In] Boolean checkIntergraph = true, [In] Boolean checkMetaEdges = true);
        [DispId(1611005979)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList selectedConnectorLabelList();
        [DispId(1611005980)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList selectedConnectorList();
        /// <summary>
        /// includeIntergraphEdgeLabels defaults to true. selectedEdgeList below has the matching
        /// includeIntergraphEdges flag, also true by default.
        /// </summary>
        [DispId(1611005981)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList selectedEdgeLabelList([In] Boolean includeIntergraphEdgeLabels = true);
        [DispId(1611005982)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList selectedEdgeList([In] Boolean includeIntergraphEdges = true);
        [DispId(1611005983)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList selectedGraphLabelList();
        [DispId(1611005984)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList selectedNodeLabelList();
        [DispId(1611005985)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList selectedNodeList();
        /// <summary>
        /// Seven flags, all defaulting to true, so selectAll() passes true seven times.
        /// selectAll(selectEdges: false) changes only the edges flag and keeps the rest true.
        /// </summary>
        [DispId(1611005986)]
        void selectAll([In] Boolean selectNodes = true, [In] Boolean selectEdges = true, [In] Boolean selectNodeLabels = true, [In] Boolean selectConnectorLabels = true, [In] Boolean selectEdgeLabels = true, [In] Boolean selectGraphLabels = true, [In] Boolean selectConnectors = true);
    }
}
