/*
 * Declares .NET bindings for the COM interfaces and enumerations of a graph-editing component. It
 * covers commands that reconnect an edge, resize an object, route edges and snap objects to a
 * grid, plus a select tool built on a base tool interface. Every interface is ComImport with a
 * fixed Guid, so calls reach an existing COM implementation and no behaviour is written here. Each
 * member's DispId lets late-bound callers reach it through IDispatch. The command interfaces
 * extend ITSECommand and take their inputs through init-style methods, and the enum values cross
 * the COM boundary as plain integers.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
	using System.Runtime.InteropServices;

	#region ITSEReconnectEdgeCmd Interface
	/// <summary>
	/// The dual and dispatchable flags allow calls either through the vtable or by DispId through
	/// IDispatch. Casting a COM object to this interface queries for this Guid, and the cast fails
	/// if the object does not implement it.
	/// </summary>
	[ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("5F9F7E64-E5C1-4482-9EAA-6BC58461EA14")]
	public interface ITSEReconnectEdgeCmd : ITSECommand
	{
		#region Methods

		/// <summary>
		/// newConnector is marked Optional and reconnectTarget defaults to true. C# compiles such
		/// defaults into each call site, so changing a default here only reaches callers that are
		/// recompiled.
		/// </summary>
		[DispId(0x60020000)]
		void init([In, MarshalAs(UnmanagedType.Interface)] ITSEEdge reconnectEdge, 
			[In, MarshalAs(UnmanagedType.Interface)] ITSENode newNode, 
			[In, Optional, MarshalAs(UnmanagedType.Interface)] ITSEConnector newConnector, 
			[In] bool reconnectTarget = true);

		/// <summary>
		/// Takes a port style, a port number and service input data where init takes a connector.
		/// reconnectTarget again defaults to true when omitted.
		/// </summary>
		[DispId(0x60020001)]
		void initNewPort([In, MarshalAs(UnmanagedType.Interface)] ITSEEdge reconnectEdge, 
			[In, MarshalAs(UnmanagedType.Interface)] ITSENode newNode, 
			[In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData serviceInputData, 
			[In] ITSPortStyle newPortStyle, [In] int newPortNumber, [In] bool reconnectTarget = true);

		#endregion
	}
	#endregion

	#region ITSEResizabilityMode Enum
	/// <summary>
	/// The numbers travel to the COM side unchanged, so each name must keep its value. Renumbering
	/// would silently change the mode the component receives.
	/// </summary>
	[Guid("94E6F30C-FB2C-428F-9AAB-6BA7FE5A3083")]
	public enum ITSEResizabilityMode
	{
		ITSE_RESIZABILITY_NO_FIT = 0,
		ITSE_RESIZABILITY_TIGHT_FIT = 1,
		ITSE_RESIZABILITY_TIGHT_WIDTH = 2,
		ITSE_RESIZABILITY_TIGHT_HEIGHT = 3,
		ITSE_RESIZABILITY_LOCK_ASPECT_FIT = 4,
		ITSE_RESIZABILITY_PRESERVE_ASPECT = 5,
		ITSE_RESIZABILITY_LOCKED = 6
	}
	#endregion

	#region ITSEResizeCmd Interface
	[ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("8FBDC116-F878-48B4-8A73-28139FDB1805")]
	public interface ITSEResizeCmd : ITSECommand
	{
		#region Methods

		/// <summary>
		/// width and height are integers, and preserveAspectRatio is false unless the caller passes
		/// it.
		/// </summary>
		[DispId(0x60020000)]
		void init([In, MarshalAs(UnmanagedType.Interface)] ITSGraphObject graphObject,
			[In] int width, [In] int height, [In] ITSHandleLocation handleLocation, 
			[In] bool preserveAspectRatio = false);
		#endregion

		#region Properties

		/// <summary>
		/// Only a setter is declared, so the display can be assigned through this interface but not
		/// read back.
		/// </summary>
		[DispId(0x60020001)]
		ITSEGraphDisplay graphDisplay { [DispId(0x60020001)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }

		#endregion
	}
	#endregion

	#region ITSERoutingCmd Interface
	[ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("6E111AA7-09A9-43BF-BEED-23619AA13259")]
	public interface ITSERoutingCmd : ITSECommand
	{
		#region Methods

		/// <summary>
		/// When omitted, selectedEdgesOnly is false and deep is true, so a bare call passes the
		/// whole graph with deep set.
		/// </summary>
		[DispId(0x60020000)]
		void init([In, MarshalAs(UnmanagedType.Interface)] ITSEGraph graph,
			[In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData layoutInputData,
			[In] bool selectedEdgesOnly = false, [In] bool deep = true);

		/// <summary>
		/// Takes an ITSDList of edges in place of a graph, together with the same kind of layout
		/// input data as init.
		/// </summary>
		[DispId(0x60020001)]
		void initEdgeList([In, MarshalAs(UnmanagedType.Interface)] ITSDList edgeList, 
			[In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData layoutInputData);

		#endregion
	}
	#endregion

	#region ITSESaveImageErrorCode Enum
	/// <summary>
	/// SUCCESS is 0 and every other value names a distinct failure, so a non-zero result means the
	/// save did not succeed.
	/// </summary>
	[Guid("9C6852A9-FC93-4936-877E-C00224C3FE77")]
	public enum ITSESaveImageErrorCode
	{
		ITSE_SAVEIMAGE_SUCCESS = 0,
		ITSE_SAVEIMAGE_BITMAPERROR = 1,
		ITSE_SAVEIMAGE_FILEERROR = 2,
		ITSE_SAVEIMAGE_SELECTIONERROR = 3,
		ITSE_SAVEIMAGE_LICENSEERROR = 4
	}
	#endregion

	#region ITSEScrollBarType Enum
	[Guid("9D30C870-4C7C-445E-80C3-E6C8B0B45AF7")]
	public enum ITSEScrollBarType
	{
		ITSE_SCROLLBAR_HORIZONTAL = 0,
		ITSE_SCROLLBAR_VERTICAL = 1,
		/// <summary>
		/// BOTH is 3 and the value 2 is unused. Adding HORIZONTAL and VERTICAL gives 0 + 1 = 1,
		/// which is VERTICAL, so callers must use the named constant.
		/// </summary>
		ITSE_SCROLLBAR_BOTH = 3
	}
	#endregion

	#region ITSESelectTool Interface
	/// <summary>
	/// A ComImport interface that extends another must list the base members again, in the same
	/// order, before its own. .NET does not place inherited members into a derived COM interface's
	/// vtable. The ITSETool members are therefore repeated here with identical DispIds, which keeps
	/// the slots aligned with the component.
	/// </summary>
	[ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("E29BAFE8-9878-4F54-8806-E7DDAD84FD12")]
	public interface ITSESelectTool : ITSETool
	{
		#region Properties

		[DispId(0x60010000)]
		int ID { [DispId(0x60010000)] get; }

		/// <summary>
		/// The string is marshalled as a BSTR both on reading and on writing.
		/// </summary>
		[DispId(0x60010001)]
		string cursorFileName { [DispId(0x60010001)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(0x60010001)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(0x60010003)]
		int cursorAppHandle { [DispId(0x60010003)] get; [DispId(0x60010003)] [param: In] set; }

		[DispId(0x60010005)]
		int cursorID { [DispId(0x60010005)] get; [DispId(0x60010005)] [param: In] set; }

		[DispId(0x60010007)]
		bool disableHitTestOnMouseMove { [DispId(0x60010007)] get; [DispId(0x60010007)] [param: In] set; }

		[DispId(0x60010009)]
		string mouseDownCursorFileName { [DispId(0x60010009)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(0x60010009)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(0x6001000B)]
		int mouseDownCursorAppHandle { [DispId(0x6001000B)] get; [DispId(0x6001000B)] [param: In] set; }

		[DispId(0x6001000D)]
		bool isMagnified { [DispId(0x6001000D)] get; [DispId(0x6001000D)] [param: In] set; }

		[DispId(0x6001000F)]
		double magnificationLevel { [DispId(0x6001000F)] get; [DispId(0x6001000F)] [param: In] set; }

		[DispId(0x60010011)]
		int magnifyingGlassBorderColor { [DispId(0x60010011)] get; [DispId(0x60010011)] [param: In] set; }

		[DispId(0x60010013)]
		int magnifyingGlassHeight { [DispId(0x60010013)] get; [DispId(0x60010013)] [param: In] set; }

		[DispId(0x60010015)]
		int magnifyingGlassWidth { [DispId(0x60010015)] get; [DispId(0x60010015)] [param: In] set; }

		[DispId(0x60010017)]
		int mouseDownCursorID { [DispId(0x60010017)] get; [DispId(0x60010017)] [param: In] set; }

		/// <summary>
		/// userObject is marshalled as a VARIANT, so a plain value or any COM object can be stored
		/// in it.
		/// </summary>
		[DispId(0x60010019)]
		object userObject { [DispId(0x60010019)] [return: MarshalAs(UnmanagedType.Struct)] get; [DispId(0x60010019)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }

		[DispId(0x6001001B)]
		int userData { [DispId(0x6001001B)] get; [DispId(0x6001001B)] [param: In] set; }

		[DispId(0x6001001D)]
		double zoomedMagnificationFactor { [DispId(0x6001001D)] get; [DispId(0x6001001D)] [param: In] set; }

		/// <summary>
		/// This interface's own members start the 0x60020000 block, separate from the inherited
		/// 0x60010000 block. Read-write properties step the id by two.
		/// </summary>
		[DispId(0x60020000)]
		bool disableDrag { [DispId(0x60020000)] get; [DispId(0x60020000)] [param: In] set; }

		[DispId(0x60020002)]
		bool disableDragConnectors { [DispId(0x60020002)] get; [DispId(0x60020002)] [param: In] set; }

		[DispId(0x60020004)]
		bool disableMarqueeSelection { [DispId(0x60020004)] get; [DispId(0x60020004)] [param: In] set; }

		[DispId(0x60020006)]
		bool disableSnapToGrid { [DispId(0x60020006)] get; [DispId(0x60020006)] [param: In] set; }

		[DispId(0x60020008)]
		bool disableTransfer { [DispId(0x60020008)] get; [DispId(0x60020008)] [param: In] set; }

		/// <summary>
		/// Unlike the other settings, which are flags, the tolerance is a double.
		/// </summary>
		[DispId(0x6002000A)]
		double dragTolerance { [DispId(0x6002000A)] get; [DispId(0x6002000A)] [param: In] set; }

		#endregion
	}
	#endregion

	#region ITSESelectionType Enum
	/// <summary>
	/// Three selection actions are numbered 0 to 2, so DESELECT is the zero value of the enum.
	/// </summary>
	[Guid("A101F33B-B0BD-49D1-A62E-E25713155371")]
	public enum ITSESelectionType
	{
		ITSE_DESELECT = 0,
		ITSE_SELECT = 1,
		ITSE_TOGGLE_SELECT = 2
	}
	#endregion

	#region ITSESnapToGridCmd Interface
	[ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("EA70F2C0-0013-4BCC-90F1-58326220F4FA")]
	public interface ITSESnapToGridCmd : ITSECommand
	{
		#region Methods

		/// <summary>
		/// Works on an explicit ITSDList of objects instead of a graph.
		/// </summary>
		[DispId(0x60020000)]
		void initList([In, MarshalAs(UnmanagedType.Interface)] ITSDList objectList);

		/// <summary>
		/// deep defaults to true, so omitting it passes deep as set.
		/// </summary>
		[DispId(0x60020001)]
		void init([In, MarshalAs(UnmanagedType.Interface)] ITSEGraph graph, [In] bool deep = true);

		#endregion
	}
	#endregion

	#region ITSETool Interface
	/// <summary>
	/// The base tool interface: cursor, magnifier and user-data properties that ITSESelectTool
	/// repeats at the same DispIds.
	/// </summary>
	[ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("607E19D4-9D0F-482E-AFDE-C5FB677727F4")]
	public interface ITSETool
	{
		#region Properties

		/// <summary>
		/// ID has only a getter, so callers can read a tool's ID but not assign one.
		/// </summary>
		[DispId(0x60010000)]
		int ID { [DispId(0x60010000)] get; }

		[DispId(0x60010001)]
		string cursorFileName { [DispId(0x60010001)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(0x60010001)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(0x60010003)]
		int cursorAppHandle { [DispId(0x60010003)] get; [DispId(0x60010003)] [param: In] set; }

		[DispId(0x60010005)]
		int cursorID { [DispId(0x60010005)] get; [DispId(0x60010005)] [param: In] set; }

		[DispId(0x60010007)]
		bool disableHitTestOnMouseMove { [DispId(0x60010007)] get; [DispId(0x60010007)] [param: In] set; }

		[DispId(0x60010009)]
		string mouseDownCursorFileName { [DispId(0x60010009)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(0x60010009)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(0x6001000B)]
		int mouseDownCursorAppHandle { [DispId(0x6001000B)] get; [DispId(0x6001000B)] [param: In] set; }

		[DispId(0x6001000D)]
		bool isMagnified { [DispId(0x6001000D)] get; [DispId(0x6001000D)] [param: In] set; }

		[DispId(0x6001000F)]
		double magnificationLevel { [DispId(0x6001000F)] get; [DispId(0x6001000F)] [param: In] set; }

		[DispId(0x60010011)]
		int magnifyingGlassBorderColor { [DispId(0x60010011)] get; [DispId(0x60010011)] [param: In] set; }

		/// <summary>
		/// The magnifying-glass size is given as two integers, height and width.
		/// </summary>
		[DispId(0x60010013)]
		int magnifyingGlassHeight { [DispId(0x60010013)] get; [DispId(0x60010013)] [param: In] set; }

		[DispId(0x60010015)]
		int magnifyingGlassWidth { [DispId(0x60010015)] get; [DispId(0x60010015)] [param: In] set; }

		[DispId(0x60010017)]
		int mouseDownCursorID { [DispId(0x60010017)] get; [DispId(0x60010017)] [param: In] set; }

		[DispId(0x60010019)]
		object userObject { [DispId(0x60010019)] [return: MarshalAs(UnmanagedType.Struct)] get; [DispId(0x60010019)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }

		[DispId(0x6001001B)]
		int userData { [DispId(0x6001001B)] get; [DispId(0x6001001B)] [param: In] set; }

		/// <summary>
		/// zoomedMagnificationFactor is a double kept separately from magnificationLevel, and each
		/// has its own DispId.
		/// </summary>
		[DispId(0x6001001D)]
		double zoomedMagnificationFactor { [DispId(0x6001001D)] get; [DispId(0x6001001D)] [param: In] set; }

		#endregion
	}
	#endregion

}
