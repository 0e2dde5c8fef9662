/*
 * Declares the COM interop contract for an edge label so that managed code can call an unmanaged
 * implementation. Calls can go early-bound through the vtable or late-bound through IDispatch by
 * DispId. The members cover type tests, user data, geometry, owner links, hit testing, mouse
 * events, display state and an attached view. Nothing is held on the managed side, so every call
 * and property access crosses to the COM object.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the interface IID that QueryInterface uses, so it must equal the type library's
    /// value. With ComImport, declaration order fixes the vtable slots, so members must not be
    /// reordered, inserted or removed.
    /// </summary>
    [Guid("89FFB17C-8E40-4D12-BAAA-308FA36B2ECF")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ITSEEdgeLabel : ITSEdgeLabel
    {
        [DispId(0x60020000)]
        int ID { get; }
        [DispId(0x60030000)]
        bool isConnector();
        [DispId(0x60030001)]
        bool isConnectorLabel();
        [DispId(0x60030002)]
        bool isEdge();
        [DispId(0x60030003)]
        bool isEdgeLabel();
        [DispId(0x60030004)]
        bool isGraph();
        [DispId(0x60030005)]
        bool isGraphLabel();
        [DispId(0x60030006)]
        bool isGraphManager();
        [DispId(0x60030007)]
        bool isLabel();
        [DispId(0x60030008)]
        bool isNode();
        [DispId(0x60030009)]
        bool isNodeLabel();
        [DispId(0x6003000a)]
        bool isPathEdge();
        [DispId(0x6003000b)]
        bool isPathNode();
        [DispId(0x6003000c)]
        int userField { get; set; }
        /// <summary>
        /// The object is marshalled as a VARIANT, so a value or any COM-visible object can be stored
        /// with the label.
        /// </summary>
        [DispId(0x6003000e)]
        object userObject { [return: MarshalAs(UnmanagedType.Struct)] get; [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        /// <summary>
        /// When inOwnCoordSystem is omitted, false is passed, so results use the other coordinate
        /// system unless the caller asks otherwise. The same default applies to getOffset, move,
        /// moveTo, resize and setOffset.
        /// </summary>
        [DispId(0x60040000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getBoundingRect([In] bool inOwnCoordSystem = false);
        [DispId(0x60040001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSSize getOffset([In] bool inOwnCoordSystem = false);
        [DispId(0x60040002)]
        int height { get; set; }
        [DispId(0x60040004)]
        bool move([In] int dx, [In] int dy, [In] bool inOwnCoordSystem = false);
        [DispId(0x60040005)]
        bool moveTo([In] int x, [In] int y, [In] bool inOwnCoordSystem = false);
        [DispId(0x60040006)]
        ITSDGraph graph { [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x60040007)]
        string name { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x60040009)]
        ITSConnector ownerConnector { [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x6004000a)]
        ITSDEdge ownerEdge { [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x6004000b)]
        ITSDGraph ownerGraph { [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x6004000c)]
        ITSDNode ownerNode { [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x6004000d)]
        bool resize([In] int width, [In] int height, [In] bool inOwnCoordSystem = false);
        [DispId(0x6004000e)]
        bool setOffset([In] int offsetX, [In] int offsetY, [In] bool inOwnCoordSystem = false);
        [DispId(0x6004000f)]
        int x { get; set; }
        [DispId(0x60040011)]
        int y { get; set; }
        [DispId(0x60040013)]
        int width { get; set; }
        /// <summary>
        /// This is marshalled as a 16-bit integer, so only values from -32768 to 32767 can be
        /// passed.
        /// </summary>
        [DispId(0x60050000)]
        short perMilDistanceFromSource { get; set; }
        [DispId(0x60060000)]
        bool intersectsPoint([In, MarshalAs(UnmanagedType.Interface)] ITSPoint intersectsPoint, [In, MarshalAs(UnmanagedType.Interface)] ITSEDrawingLayerInfo drawingLayerInfo);
        [DispId(0x60060001)]
        bool intersectsRect([In, MarshalAs(UnmanagedType.Interface)] ITSRect rect, [In, MarshalAs(UnmanagedType.Interface)] ITSEDrawingLayerInfo drawingLayerInfo);
        [DispId(0x60060002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getViewBounds();
        /// <summary>
        /// handled is passed by reference in both directions: the caller's value goes in and
        /// whatever the COM object writes comes back. The same holds for onRightMouseButtonDown and
        /// onDoubleClick.
        /// </summary>
        [DispId(0x60060003)]
        void onLeftMouseButtonDown([In, MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In, Out] ref bool handled);
        [DispId(0x60060004)]
        void onRightMouseButtonDown([In, MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In, Out] ref bool handled);
        [DispId(0x60060005)]
        void onDoubleClick([In, MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In, Out] ref bool handled);
        [DispId(0x60060006)]
        bool selected { get; set; }
        [DispId(0x60060008)]
        bool visible { get; set; }
        [DispId(0x6006000a)]
        void setupFromView();
        [DispId(0x6006000b)]
        string toolTipText { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x6006000d)]
        string url { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Omitting addHTTP passes true.
        /// </summary>
        [DispId(0x6006000f)]
        bool openURL([In] bool addHTTP = true);
        /// <summary>
        /// Omitting setupFromView passes true.
        /// </summary>
        [DispId(0x60060010)]
        void attachView([In, MarshalAs(UnmanagedType.Interface)] ITSELabelView labelView, [In] bool setupFromView = true);
        [DispId(0x60060011)]
        ITSEGraph logicalOwnerGraph { [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x60060012)]
        ITSELabelView view { [return: MarshalAs(UnmanagedType.Interface)] get; }
    }
}
