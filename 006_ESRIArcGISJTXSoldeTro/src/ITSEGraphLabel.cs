/*
 * Declares a dual COM interface through which managed code reaches a graph label object: kind
 * tests, user data, geometry, owners, per-mille position, view and mouse handling, tooltip and
 * link text. Every member is InternalCall with a DispId, so each call goes through the runtime's
 * COM wrapper to the native object, either by vtable slot or through IDispatch using that DispId.
 * Object arguments and results cross as COM interfaces and strings as BSTRs.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	/// Provides access to members for the ITSEGraphLabel interface.
	/// </summary>
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("10885462-2F71-437C-AF92-27AE80EA1057")]
	public interface ITSEGraphLabel : ITSGraphLabel
	{
		#region Declarations

		/// <summary>
		/// Vtable slots of a ComImport interface follow declaration order, so these members must
		/// keep the order and DispIds of the native type library; moving or inserting one shifts
		/// every later slot and breaks calls through the vtable.
		/// </summary>
		[DispId(1610743808)]
		int ID { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610743808)]get; }

		/// <summary>
		/// Each is* query below is a separate COM call with no arguments, so testing several kinds
		/// in a row costs one call per test.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809344)]
		bool isConnector();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809345)]
		bool isConnectorLabel();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809346)]
		bool isEdge();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809347)]
		bool isEdgeLabel();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809348)]
		bool isGraph();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809349)]
		bool isGraphLabel();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809350)]
		bool isGraphManager();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809351)]
		bool isLabel();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809352)]
		bool isNode();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809353)]
		bool isNodeLabel();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809354)]
		bool isPathEdge();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809355)]
		bool isPathNode();

		/// <summary>
		/// Getter and setter share one DispId, as COM property get and put do; only an int fits
		/// here, while userObject below takes other values.
		/// </summary>
		[DispId(1610809356)]
		int userField { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809356)]get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809356)][param: In]set; }

		/// <summary>
		/// Marshalled as a VARIANT, so a value or any COM object can be stored, and callers must cast
		/// it back to the type they expect.
		/// </summary>
		[DispId(1610809358)]
		object userObject { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809358)][return: MarshalAs(UnmanagedType.Struct)]get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809358)][param: In][param: MarshalAs(UnmanagedType.Struct)]set; }

		/// <summary>
		/// inOwnCoordSystem is optional and defaults to false, so a C# call that omits it passes
		/// false; the same default applies to getOffset, move, moveTo, resize and setOffset.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610874880)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSRect getBoundingRect([In]bool inOwnCoordSystem = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610874881)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSSize getOffset([In]bool inOwnCoordSystem = false);

		[DispId(1610874882)]
		int height { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874882)]get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874882)][param: In]set; }

		/// <summary>
		/// move takes deltas while moveTo takes absolute coordinates; both return a bool result
		/// from the native side, which a caller can check rather than assume the label moved.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610874884)]
		bool move([In]int dx, [In]int dy, [In]bool inOwnCoordSystem = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610874885)]
		bool moveTo([In]int x, [In]int y, [In]bool inOwnCoordSystem = false);

		[DispId(1610874886)]
		ITSDGraph graph { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874886)][return: MarshalAs(UnmanagedType.Interface)]get; }

		[DispId(1610874887)]
		string name { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874887)][return: MarshalAs(UnmanagedType.BStr)]get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874887)][param: In][param: MarshalAs(UnmanagedType.BStr)]set; }

		/// <summary>
		/// The owner properties have getters only, so ownership cannot be changed through this
		/// interface.
		/// </summary>
		[DispId(1610874889)]
		ITSConnector ownerConnector { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874889)][return: MarshalAs(UnmanagedType.Interface)]get; }

		[DispId(1610874890)]
		ITSDEdge ownerEdge { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874890)][return: MarshalAs(UnmanagedType.Interface)]get; }

		[DispId(1610874891)]
		ITSDGraph ownerGraph { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874891)][return: MarshalAs(UnmanagedType.Interface)]get; }

		[DispId(1610874892)]
		ITSDNode ownerNode { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874892)][return: MarshalAs(UnmanagedType.Interface)]get; }

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610874893)]
		bool resize([In]int width, [In]int height, [In]bool inOwnCoordSystem = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610874894)]
		bool setOffset([In]int offsetX, [In]int offsetY, [In]bool inOwnCoordSystem = false);

		[DispId(1610874895)]
		int x { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874895)]get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874895)][param: In]set; }

		[DispId(1610874897)]
		int y { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874897)]get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874897)][param: In]set; }

		[DispId(1610874899)]
		int width { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874899)]get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610874899)][param: In]set; }

		/// <summary>
		/// perMilX and perMilY have no setters, so the only way to change them here is setPerMil,
		/// which sets both values in one call.
		/// </summary>
		[DispId(1610940416)]
		short perMilX { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610940416)]get; }

		[DispId(1610940417)]
		short perMilY { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610940417)]get; }

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610940418)]
		void setPerMil([In]short perMilX, [In]short perMilY);

		[DispId(1611071488)]
		ITSELabelView view { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1611071488)][return: MarshalAs(UnmanagedType.Interface)]get; }

		/// <summary>
		/// The first parameter shares the method's name, which C# allows; both hit tests also take
		/// a drawing-layer info object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611071489)]
		bool intersectsPoint([In][MarshalAs(UnmanagedType.Interface)] ITSPoint intersectsPoint, [In][MarshalAs(UnmanagedType.Interface)] ITSEDrawingLayerInfo drawingLayerInfo);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611071490)]
		bool intersectsRect([In][MarshalAs(UnmanagedType.Interface)] ITSRect rect, [In][MarshalAs(UnmanagedType.Interface)] ITSEDrawingLayerInfo drawingLayerInfo);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611071491)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ITSRect getViewBounds();

		/// <summary>
		/// handled is passed by reference in both directions: the caller's value goes in, and
		/// whatever the native side writes is visible to the caller after the call; the
		/// right-button and double-click handlers work the same way.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611071492)]
		void onLeftMouseButtonDown([In][MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In][Out] ref bool handled);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611071493)]
		void onRightMouseButtonDown([In][MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In][Out] ref bool handled);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611071494)]
		void onDoubleClick([In][MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In][Out] ref bool handled);

		[DispId(1611071495)]
		bool selected { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1611071495)]get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1611071495)][param: In]set; }

		[DispId(1611071497)]
		bool visible { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1611071497)]get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1611071497)][param: In]set; }

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611071499)]
		void setupFromView();

		/// <summary>
		/// Both text properties are marshalled as BSTRs in each direction, with getter and setter
		/// sharing one DispId.
		/// </summary>
		[DispId(1611071500)]
		string toolTipText { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1611071500)][return: MarshalAs(UnmanagedType.BStr)]get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1611071500)][param: In][param: MarshalAs(UnmanagedType.BStr)]set; }

		[DispId(1611071502)]
		string url { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1611071502)][return: MarshalAs(UnmanagedType.BStr)]get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1611071502)][param: In][param: MarshalAs(UnmanagedType.BStr)]set; }

		/// <summary>
		/// addHTTP is optional and defaults to true when a C# caller omits it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611071504)]
		bool openURL([In]bool addHTTP = true);

		/// <summary>
		/// The optional flag defaults to true and shares its name with the setupFromView method
		/// declared above, which a caller passing false can still call later.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1611071505)]
		void attachView([In][MarshalAs(UnmanagedType.Interface)] ITSELabelView labelView, [In]bool setupFromView = true);

		#endregion
    }
}
