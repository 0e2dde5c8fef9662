/*
 * Declares managed views of dual COM interfaces and enumerations from a native graph-layout
 * engine, so .NET code can call it through runtime-callable wrappers. It covers a tailor that
 * takes a graph and returns an ITSDList or a node's int, two layout constraints that hold node
 * lists, a label object with geometry and ownership members, and three label enums. No logic runs
 * here: each call crosses into the COM object, and the interop marshaler converts interface
 * pointers, BSTRs and VARIANTs as the attributes direct. Each Guid must match the engine's
 * registered identifier, and member order fixes the vtable slot every early-bound call uses.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	/// ID from ITSObject is restated first because a ComImport interface lays out only its own
	/// declared members in its vtable, so dropping or reordering it would shift every later slot.
	/// </summary>
	[ComImport, Guid("5D0E1D8F-7546-474B-AC0D-723077746EA3"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSHierarchicalLayoutOutputTailor : ESRI.ArcGIS.JTX.SoldeTro.ITSObject
	{
		[DispId(1610743808)]
		int ID { get; }
		/// <summary>
		/// The graph goes in as an interface pointer, and the returned ITSDList comes back as a
		/// runtime-callable wrapper around the engine's object.
		/// </summary>
		[DispId(1610809344)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildLevelList([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph graph);
		[DispId(1610809345)]
		int levelNumber([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.JTX.SoldeTro.ITSDNode node);
	}

	/// <summary>
	/// Restates the ITSObject and constraint members in slot order before the list members, which
	/// come in parallel first/second pairs of add, clear, accessor and remove.
	/// </summary>
	[ComImport, Guid("9532F724-01A1-4326-BC34-1FBFE700B4D5"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSHigherNumberLevelConstraint : ESRI.ArcGIS.JTX.SoldeTro.ITSTwoNodeListsLayoutConstraint
	{
		[DispId(1610743808)]
		int ID { get; }
		[DispId(1610809344)]
		string name { [return: MarshalAs(UnmanagedType.BStr)] get;[param: MarshalAs(UnmanagedType.BStr)] [param: In] set; }
		[DispId(1610809346)]
		int priority { get; [param: In] set; }
		[DispId(1610874880)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSConstraintType type { get; }
		[DispId(1610874881)]
		bool valid([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph graph);
		[DispId(1610940416)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDNode addNodeToFirstList([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.JTX.SoldeTro.ITSDNode node);
		[DispId(1610940417)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDNode addNodeToSecondList([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.JTX.SoldeTro.ITSDNode node);
		[DispId(1610940418)]
		void clearFirstList();
		[DispId(1610940419)]
		void clearSecondList();
		[DispId(1610940420)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDList firstNodeList { [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(1610940421)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDList secondNodeList { [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(1610940422)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDNode removeNodeFromFirstList([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.JTX.SoldeTro.ITSDNode node);
		[DispId(1610940423)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDNode removeNodeFromSecondList([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.JTX.SoldeTro.ITSDNode node);
		/// <summary>
		/// Any new member must go after distance, because inserting one earlier would move the
		/// slots of those already declared.
		/// </summary>
		[DispId(1611005952)]
		int distance { get; [param: In] set; }
	}

	/// <summary>
	/// Single-list counterpart of the interface above: one add/clear/accessor/remove set replaces
	/// the first/second pairs, after the same restated members.
	/// </summary>
	[ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("CE53D4F3-6678-4A22-BEEC-3F22E2E43D97")]
	public interface ITSHighestLevelConstraint : ESRI.ArcGIS.JTX.SoldeTro.ITSSingleNodeListLayoutConstraint
	{
		[DispId(1610743808)]
		int ID { get; }
		[DispId(1610809344)]
		string name { [return: MarshalAs(UnmanagedType.BStr)] get;[param: MarshalAs(UnmanagedType.BStr)] [param: In] set; }
		[DispId(1610809346)]
		int priority { get; [param: In] set; }
		[DispId(1610874880)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSConstraintType type { get; }
		[DispId(1610874881)]
		bool valid([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph graph);
		[DispId(1610940416)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDNode addNode([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.JTX.SoldeTro.ITSDNode node);
		[DispId(1610940417)]
		void clear();
		[DispId(1610940418)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeList { [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(1610940419)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDNode removeNode([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.JTX.SoldeTro.ITSDNode node);
	}

	/// <summary>
	/// Restated members follow slot order: twelve kind predicates, the user data fields, then
	/// geometry and owner members.
	/// </summary>
	[ComImport, Guid("689A825F-6B0F-44F5-9304-570B0DE069B8"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSLabel : ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject
	{
		[DispId(1610743808)]
		int ID { get; }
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
		[DispId(1610809356)]
		int userField { get; [param: In] set; }
		/// <summary>
		/// Marshalled as a VARIANT, so a value or any COM-visible object may be stored; managed
		/// objects are wrapped in a COM-callable wrapper for as long as the engine holds them.
		/// </summary>
		[DispId(1610809358)]
		object userObject { [return: MarshalAs(UnmanagedType.Struct)] get;[param: MarshalAs(UnmanagedType.Struct)] [param: In] set; }
		/// <summary>
		/// The false default for inOwnCoordSystem is compiled into each caller, so changing it only
		/// affects callers after they are rebuilt.
		/// </summary>
		[DispId(1610874880)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSRect getBoundingRect([In] bool inOwnCoordSystem = false);
		[DispId(1610874881)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSSize getOffset([In] bool inOwnCoordSystem = false);
		[DispId(1610874882)]
		int height { get; [param: In] set; }
		/// <summary>
		/// Reports its outcome as a VARIANT_BOOL-marshaled bool rather than throwing, so callers
		/// must check the return value.
		/// </summary>
		[DispId(1610874884)]
		bool move([In] int dx, [In] int dy, [In] bool inOwnCoordSystem = false);
		[DispId(1610874885)]
		bool moveTo([In] int x, [In] int y, [In] bool inOwnCoordSystem = false);
		[DispId(1610874886)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph graph { [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(1610874887)]
		string name { [return: MarshalAs(UnmanagedType.BStr)] get;[param: MarshalAs(UnmanagedType.BStr)] [param: In] set; }
		[DispId(1610874889)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSConnector ownerConnector { [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(1610874890)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDEdge ownerEdge { [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(1610874891)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph ownerGraph { [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(1610874892)]
		ESRI.ArcGIS.JTX.SoldeTro.ITSDNode ownerNode { [return: MarshalAs(UnmanagedType.Interface)] get; }
		[DispId(1610874893)]
		bool resize([In] int width, [In] int height, [In] bool inOwnCoordSystem = false);
		[DispId(1610874894)]
		bool setOffset([In] int offsetX, [In] int offsetY, [In] bool inOwnCoordSystem = false);
		[DispId(1610874895)]
		int x { get; [param: In] set; }
		[DispId(1610874897)]
		int y { get; [param: In] set; }
		[DispId(1610874899)]
		int width { get; [param: In] set; }
	}

	/// <summary>
	/// Values chain from 0 by one, giving SOURCE 0, CENTER 1, TARGET 2 and ANY 3. They cross to the
	/// engine as plain ints, so inserting a member would shift every later value.
	/// </summary>
	[Guid("C4E2C8CC-6F9C-4DA7-B217-189BF7A82552")]
	public enum ITSLabelAssociation : int
	{
		ITS_EDGE_LABEL_ASSOCIATION_SOURCE = 0,
		ITS_EDGE_LABEL_ASSOCIATION_CENTER = ITS_EDGE_LABEL_ASSOCIATION_SOURCE + 1,
		ITS_EDGE_LABEL_ASSOCIATION_TARGET = ITS_EDGE_LABEL_ASSOCIATION_CENTER + 1,
		ITS_EDGE_LABEL_ASSOCIATION_ANY = ITS_EDGE_LABEL_ASSOCIATION_TARGET + 1
	}

	/// <summary>
	/// INSIDE is 0, OUTSIDE is 1 and INVALID is 2, each derived from the previous member.
	/// </summary>
	[Guid("8E4B1A44-A093-4753-A22A-9726FBAFD922")]
	public enum ITSLabelOrientation : int
	{
		ITS_LABEL_ORIENTATION_INSIDE = 0,
		ITS_LABEL_ORIENTATION_OUTSIDE = ITS_LABEL_ORIENTATION_INSIDE + 1,
		ITS_LABEL_ORIENTATION_INVALID = ITS_LABEL_ORIENTATION_OUTSIDE + 1
	}

	/// <summary>
	/// ABOVE is 0, BELOW 1, LEFT 2, RIGHT 3 and ANY 4. CENTER is 5 because it follows ANY, and
	/// INVALID is 6.
	/// </summary>
	[Guid("863BA64F-A76D-4989-9D8F-2145282E9E97")]
	public enum ITSLabelRegion : int
	{
		ITS_LABEL_REGION_ABOVE = 0,
		ITS_LABEL_REGION_BELOW = ITS_LABEL_REGION_ABOVE + 1,
		ITS_LABEL_REGION_LEFT = ITS_LABEL_REGION_BELOW + 1,
		ITS_LABEL_REGION_RIGHT = ITS_LABEL_REGION_LEFT + 1,
		ITS_LABEL_REGION_ANY = ITS_LABEL_REGION_RIGHT + 1,
		ITS_LABEL_REGION_CENTER = ITS_LABEL_REGION_ANY + 1,
		ITS_LABEL_REGION_INVALID = ITS_LABEL_REGION_CENTER + 1
	}
}
