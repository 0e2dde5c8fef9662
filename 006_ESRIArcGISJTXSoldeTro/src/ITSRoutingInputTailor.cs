/*
 * Declares .NET views of COM types from a graph layout and service library: dual interfaces bound
 * to existing COM objects by IID, and enumerations for service error codes, sides and shape kinds.
 * No member has a body, so each call is forwarded to the COM object, through its vtable when early
 * bound or through IDispatch with the listed DispIds when late bound. Methods take and return
 * other interfaces of the same family, such as nodes, edges, lists, points and rectangles, so an
 * object obtained from one call is passed into the next. The service factory creates the input and
 * output data objects.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using stdole;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	#region Interfaces

	/// <summary>
	/// ComImport means the runtime supplies no implementation, and the Guid is the IID it asks for
	/// through QueryInterface when a COM object is cast to this type. FDual with FDispatchable lets
	/// callers use either vtable calls or IDispatch.
	/// </summary>
	[
        ComImport(),
		Guid("AB49DBD7-CE0E-43DE-9444-D8CC6DBAC91D"),
		TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)
	]
    public interface ITSRoutingInputTailor : ITSGeneralOperationInputTailor
    {
        /// <summary>
        /// ID is declared again although the interface inherits, because a .NET COM interface does
        /// not place inherited members in its own vtable. The members listed here, in this order,
        /// are the slots used for calls, so reordering, inserting or removing one sends calls to
        /// the wrong server method.
        /// </summary>
        [DispId(1610743808)]
		int ID{ [DispId(1610743808)]get;}

		[DispId(1610874880)]
		ITSAttachmentSide getNodeAttachmentSide([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);

		[DispId(1610874881)]
		ITSAttachmentSide setNodeAttachmentSide([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node, [In] ITSAttachmentSide attachmentSide);

		[DispId(1610874882)]
		bool getNodeFixedPosition([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);

		/// <summary>
		/// The @ only escapes the C# keyword and does not reach COM. On a COM interface method a
		/// bool marshals by default as a VARIANT_BOOL, not a one-byte value.
		/// </summary>
		[DispId(1610874883)]
		bool setNodeFixedPosition([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node, [In] bool @fixed);

		[DispId(1610874884)]
		bool fixedPosition{ [DispId(1610874884)]get; [param: In][DispId(1610874884)]set;}


		/// <summary>
		/// The ids skip 1610874885 after the settable fixedPosition property, so they are not
		/// consecutive. Late-bound calls dispatch by these numbers, so each must stay as declared
		/// and none may be renumbered.
		/// </summary>
		[DispId(1610874886)]
		bool getNodeFixedSize([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);

		[DispId(1610874887)]
		bool setNodeFixedSize([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node, [In] bool @fixed);

		[DispId(1610874888)]
		bool fixedSize{ [DispId(1610874888)]get; [param: In][DispId(1610874888)]set;}


		[DispId(1610874890)]
		int horizontalSpacingBetweenEdges{ [DispId(1610874890)]get; [param: In][DispId(1610874890)]set;}


		[DispId(1610874892)]
		int horizontalSpacingBetweenNodes{ [DispId(1610874892)]get; [param: In][DispId(1610874892)]set;}


		[DispId(1610874894)]
		bool getConnectorMovable([In][MarshalAs(UnmanagedType.Interface)] ITSConnector connector);

		[DispId(1610874895)]
		bool setConnectorMovable([In][MarshalAs(UnmanagedType.Interface)] ITSConnector connector, [In] bool movable);

		/// <summary>
		/// The property has only a getter, which returns the list as an interface pointer.
		/// Replacing the list goes through setEdgeList and clearing it through removeEdgeList.
		/// </summary>
		[DispId(1610874896)]
		ITSDList edgeList{ [DispId(1610874896)][return:MarshalAs(UnmanagedType.Interface)]get;}


		[DispId(1610874897)]
		void removeEdgeList();

		[DispId(1610874898)]
		void setAsCurrentOperation();

		[DispId(1610874899)]
		void setEdgeList([In][MarshalAs(UnmanagedType.Interface)] ITSDList edgeList);

		[DispId(1610874900)]
		ITSAttachmentSide getEdgeSourceAttachmentSide([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge);

		[DispId(1610874901)]
		ITSAttachmentSide setEdgeSourceAttachmentSide([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge, [In] ITSAttachmentSide attachmentSide);

		[DispId(1610874902)]
		ITSAttachmentSide getEdgeTargetAttachmentSide([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge);

		[DispId(1610874903)]
		ITSAttachmentSide setEdgeTargetAttachmentSide([In][MarshalAs(UnmanagedType.Interface)] ITSDEdge edge, [In] ITSAttachmentSide attachmentSide);


		[DispId(1610874904)]
		int verticalSpacingBetweenEdges{ [DispId(1610874904)]get; [param: In][DispId(1610874904)]set;}


		[DispId(1610874906)]
		int verticalSpacingBetweenNodes{ [DispId(1610874906)]get; [param: In][DispId(1610874906)]set;}

	}


	/// <summary>
	/// Same members and DispIds as ITSSameLevelConstraint below; only the IID differs. That Guid
	/// alone decides which constraint interface a cast requests from the COM object.
	/// </summary>
	[
        ComImport(),
		Guid("0FEF743D-4EB5-4D7F-B525-A79EE4D370A2"),
		TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)
	]
    public interface ITSSameColumnOrderConstraint : ITSSingleNodeListLayoutConstraint
    {
        [DispId(1610743808)]
		int ID{ [DispId(1610743808)]get;}


		/// <summary>
		/// The string crosses as a BSTR in both directions, so the setter's value is converted to a
		/// BSTR before the call.
		/// </summary>
		[DispId(1610809344)]
		string name{ [DispId(1610809344)] [return:MarshalAs(UnmanagedType.BStr)]get; [DispId(1610809344)] [param: In][param: MarshalAs(UnmanagedType.BStr)]set;}

		[DispId(1610809346)]
		int priority{ [DispId(1610809346)] get; [DispId(1610809346)] [param: In] set;}


		[DispId(1610874880)]
		ITSConstraintType type{ [DispId(1610874880)]get;}

		[DispId(1610874881)]
		bool valid([In][MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);

		[DispId(1610940416)]
		[return:MarshalAs(UnmanagedType.Interface)]
		ITSDNode addNode([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);

		[DispId(1610940417)]
		void clear();

		[DispId(1610940418)]
		ITSDList nodeList{ [DispId(1610940418)][return:MarshalAs(UnmanagedType.Interface)]get;}


		[DispId(1610940419)]
		[return:MarshalAs(UnmanagedType.Interface)]
		ITSDNode removeNode([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);

	}


	/// <summary>
	/// Layout matches ITSSameColumnOrderConstraint member for member, so any change to one
	/// declaration has to be weighed against the server's vtable for each interface separately.
	/// </summary>
	[
        ComImport(),
		Guid("243032AC-E256-4CED-AD15-9070B40E9D00"),
		TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)
	]
    public interface ITSSameLevelConstraint : ITSSingleNodeListLayoutConstraint
    {
        [DispId(1610743808)]
		int ID{ [DispId(1610743808)]get;}


		[DispId(1610809344)]
		string name{ [DispId(1610809344)] [return:MarshalAs(UnmanagedType.BStr)]get; [DispId(1610809344)] [param: In][param: MarshalAs(UnmanagedType.BStr)]set;}

		[DispId(1610809346)]
		int priority{ [DispId(1610809346)] get; [DispId(1610809346)] [param: In] set;}


		[DispId(1610874880)]
		ITSConstraintType type{ [DispId(1610874880)]get;}

		[DispId(1610874881)]
		bool valid([In][MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);

		[DispId(1610940416)]
		[return:MarshalAs(UnmanagedType.Interface)]
		ITSDNode addNode([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);

		[DispId(1610940417)]
		void clear();

		[DispId(1610940418)]
		ITSDList nodeList{ [DispId(1610940418)][return:MarshalAs(UnmanagedType.Interface)]get;}


		[DispId(1610940419)]
		[return:MarshalAs(UnmanagedType.Interface)]
		ITSDNode removeNode([In][MarshalAs(UnmanagedType.Interface)] ITSDNode node);

	}


	/// <summary>
	/// Declares only the inherited ID, so a caller holding this interface can read nothing else
	/// through it.
	/// </summary>
	[
        ComImport(),
		Guid("E28D2C1C-68E1-461F-9AC4-0A17ACB07CF9"),
		TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)
	]
    public interface ITSServiceInputData : ITSObject
    {
        [DispId(1610743808)]
		int ID{ [DispId(1610743808)]get;}

	}


	[
        ComImport(),
		Guid("E2C425EC-CA05-497C-8FBE-35598F848457"),
		TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)
	]
    public interface ITSServiceProxy : ITSObject
    {
        [DispId(1610743808)]
		int ID{ [DispId(1610743808)]get;}

	}


	[
        ComImport(),
		Guid("358684DE-284E-4614-8BE3-F5084DBCED27"),
		TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)
	]
    public interface ITSShape : ITSObject
    {
        [DispId(1610743808)]
		int ID{ [DispId(1610743808)]get;}

		/// <summary>
		/// distance and within take the same six ints: a point and a placement given as center and
		/// size. The shape is evaluated at the placement passed in on each call.
		/// </summary>
		[DispId(1610809344)]
		double distance([In] int x, [In] int y, [In] int centerX, [In] int centerY, [In] int width, [In] int height);

		[DispId(1610809345)]
		[return:MarshalAs(UnmanagedType.Interface)]
		ITSRect fitBoundingRectToInnerRect([In][MarshalAs(UnmanagedType.Interface)] ITSRect innerRect);

		[DispId(1610809346)]
		[return:MarshalAs(UnmanagedType.Interface)]
		ITSRect getCurrentInnerRect([In][MarshalAs(UnmanagedType.Interface)] ITSPoint centerPoint, [In][MarshalAs(UnmanagedType.Interface)] ITSSize boundingRectSize);

		[DispId(1610809347)]
		[return:MarshalAs(UnmanagedType.Interface)]
		ITSRect getInnerRect();

		[DispId(1610809348)]
		ITSDList pointList{ [DispId(1610809348)][return:MarshalAs(UnmanagedType.Interface)]get;}


		[DispId(1610809349)]
		void setInnerRect([In][MarshalAs(UnmanagedType.Interface)] ITSRect innerRectInPerMil);

		[DispId(1610809350)]
		ITSShapeType shapeType{ [DispId(1610809350)]get;}

		[DispId(1610809351)]
		bool within([In] int x, [In] int y, [In] int centerX, [In] int centerY, [In] int width, [In] int height);

	}

	#endregion

	#region Enumerations

	/// <summary>
	/// The values are not contiguous: 2 and 4 are absent, and the numbers jump from 31 to 501 and
	/// then to 900 and 999. Casting a raw int from the server can produce a value with no name, so
	/// Enum.IsDefined is needed before relying on a name. default(ITSServiceErrorCode) is 0,
	/// ALL_CORRECT.
	/// </summary>
	[
		Guid("0735C84F-9457-4C01-BEF2-EB61CD6B23B4"),
	]
    public enum ITSServiceErrorCode
    {
        ITS_SERVICE_ERROR_CODE_ALL_CORRECT = 0,
		ITS_SERVICE_ERROR_CODE_NO_INPUT_DATA = 1,
		ITS_SERVICE_ERROR_CODE_NO_OUTPUT_DATA = 3,
		ITS_SERVICE_ERROR_CODE_START_NODE_NOT_IN_GRAPH = 5,
		ITS_SERVICE_ERROR_CODE_FINISH_NODE_NOT_IN_GRAPH = 6,
		ITS_SERVICE_ERROR_CODE_TARGET_NODE_NOT_IN_GRAPH = 7,
		ITS_SERVICE_ERROR_CODE_NO_START_NODE = 8,
		ITS_SERVICE_ERROR_CODE_NO_FINISH_NODE = 9,
		ITS_SERVICE_ERROR_CODE_NO_TARGET_NODE = 10,
		ITS_SERVICE_ERROR_CODE_RANGE_NEGATIVE = 11,
		ITS_SERVICE_ERROR_CODE_NO_SOURCE_NODE = 12,
		ITS_SERVICE_ERROR_CODE_SOURCE_NODE_NOT_IN_GRAPH = 13,
		ITS_SERVICE_ERROR_CODE_NO_SINK_NODE = 14,
		ITS_SERVICE_ERROR_CODE_SINK_NODE_NOT_IN_GRAPH = 15,
		ITS_SERVICE_ERROR_CODE_CAPACITY_NEGATIVE = 16,
		ITS_SERVICE_ERROR_CODE_COST_NEGATIVE = 17,
		ITS_SERVICE_ERROR_CODE_GRAPH_HAS_NEGATIVE_CYCLE = 18,
		ITS_SERVICE_ERROR_CODE_DESIRED_FLOW_NEGATIVE = 19,
		ITS_SERVICE_ERROR_CODE_NO_OPERATION = 20,
		ITS_SERVICE_ERROR_CODE_NO_FACTORY = 21,
		ITS_SERVICE_ERROR_CODE_NO_GRAPH = 22,
		ITS_SERVICE_ERROR_CODE_NO_GRAPH_MANAGER = 23,
		ITS_SERVICE_ERROR_CODE_NO_ANCHOR_GRAPH = 24,
		ITS_SERVICE_ERROR_CODE_WEIGHT_NEGATIVE = 25,
		ITS_SERVICE_ERROR_CODE_CLUSTERING_QUALITY_INVALID = 26,
		ITS_SERVICE_ERROR_CODE_CONSTRAINT_INVALID = 27,
		ITS_SERVICE_ERROR_CODE_CLUSTER_AMOUNT_INVALID = 28,
		ITS_SERVICE_ERROR_CODE_NO_EFFECT_NODE = 29,
		ITS_SERVICE_ERROR_CODE_EFFECT_NODE_NOT_IN_GRAPH = 30,
		ITS_SERVICE_ERROR_CODE_THRESHOLD_INVALID = 31,
		/// <summary>
		/// Ten consecutive values, 501 through 510. Any other number in the 500s has no name in
		/// this enum.
		/// </summary>
		ITS_SERVICE_ERROR_CODE_USER_CODE1 = 501,
		ITS_SERVICE_ERROR_CODE_USER_CODE2 = 502,
		ITS_SERVICE_ERROR_CODE_USER_CODE3 = 503,
		ITS_SERVICE_ERROR_CODE_USER_CODE4 = 504,
		ITS_SERVICE_ERROR_CODE_USER_CODE5 = 505,
		ITS_SERVICE_ERROR_CODE_USER_CODE6 = 506,
		ITS_SERVICE_ERROR_CODE_USER_CODE7 = 507,
		ITS_SERVICE_ERROR_CODE_USER_CODE8 = 508,
		ITS_SERVICE_ERROR_CODE_USER_CODE9 = 509,
		ITS_SERVICE_ERROR_CODE_USER_CODE10 = 510,
		ITS_SERVICE_ERROR_CODE_NO_LICENSE = 900,
		ITS_SERVICE_ERROR_CODE_INTERNAL_ERROR = 999,
	}

	#endregion

	#region Interfaces

	/// <summary>
	/// Unlike the other interfaces it derives from nothing here and has no ID, so its first method
	/// carries the DispId the others give to ID. Each call returns a new interface pointer.
	/// </summary>
	[
        ComImport(),
		Guid("B04D9B5D-62AF-4798-A5C2-858EF57F662C"),
		TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)
	]
    public interface ITSServiceFactory
    {
		[DispId(1610743808)]
		[return:MarshalAs(UnmanagedType.Interface)]
		ITSServiceOutputData newServiceOutputData();

		[DispId(1610743809)]
		[return:MarshalAs(UnmanagedType.Interface)]
		ITSServiceInputData newServiceInputData();

	}

	#endregion

	#region Enumerations

	[
		Guid("84CB64B5-889D-46E3-A50B-26EFA82148DF"),
	]
    public enum ITSSide
    {
        /// <summary>
        /// The four sides take 0 to 3 and UNDEFINED is 4. default(ITSSide) is therefore RIGHT, not
        /// UNDEFINED, so an unassigned field reads as a real side.
        /// </summary>
        ITS_SIDE_RIGHT = 0,
		ITS_SIDE_TOP = 1,
		ITS_SIDE_LEFT = 2,
		ITS_SIDE_BOTTOM = 3,
		ITS_SIDE_UNDEFINED = 4,
	}

	[
		Guid("1AA7C08F-A1CB-4A8A-9EA1-DAB65C8F6593"),
	]
    public enum ITSShapeType
    {
        /// <summary>
        /// default(ITSShapeType) is 0, RECTANGLE. shapeType on ITSShape returns one of these four
        /// values.
        /// </summary>
        ITS_SHAPE_RECTANGLE = 0,
		ITS_SHAPE_ELLIPSE = 1,
		ITS_SHAPE_CONVEX_POLYGON = 2,
		ITS_SHAPE_NONCONVEX_POLYGON = 3,
	}

	#endregion
   
}
