/*
 * Declares a COM interface through which managed code calls an existing native connector object.
 * There is no managed implementation, so each call goes to the native object, either through its
 * vtable or, for late-bound callers, through IDispatch using the listed dispatch IDs. Callers get
 * it by casting a COM object reference. Returned interface pointers, such as those from addLabel
 * or buildIncidentEdgeList, come back wrapped in the matching interop interfaces. On each call the
 * interop marshaler converts strings to BSTRs, object values to VARIANTs and interface arguments
 * to COM interface pointers.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid makes the runtime query the native object for this interface ID
    /// when it is cast. The dual and dispatchable flags allow early-bound vtable calls as well as
    /// IDispatch calls. Vtable slots follow the members declared here in their written order, so
    /// reordering, inserting or removing a member shifts every later slot and sends calls to the
    /// wrong native method.
    /// </summary>
    [ComImport, Guid("C09A8F88-C661-4535-9D14-69F4788C8E0D"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSEConnector : ITSConnector
    {
        [DispId(0x60020000)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)] get; }
        /// <summary>
        /// Each is... predicate asks the native object about one kind and returns its bool answer.
        /// No combined kind value is exposed here, so callers test the predicates one at a time.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        bool isConnector();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)]
        bool isConnectorLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
        bool isEdge();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        bool isEdgeLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        bool isGraph();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        bool isGraphLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        bool isGraphManager();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        bool isLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
        bool isNode();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)]
        bool isNodeLabel();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000a)]
        bool isPathEdge();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000b)]
        bool isPathNode();
        [DispId(0x6003000c)]
        int userField { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000c)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000c)] [param: In] set; }
        [DispId(0x6003000e)]
        object userObject { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000e)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000e)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSConnectorLabel addLabel([In, MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("")] string labelString);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildIncidentEdgeList([In, Optional, DefaultParameterValue(ITSEdgeDirection.ITS_IN_AND_OUT_EDGES)] ITSEdgeDirection whichEdges);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040002)]
        void discardAllLabels();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040003)]
        void discardLabel([In, MarshalAs(UnmanagedType.Interface)] ITSConnectorLabel label);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getBoundingRect([In, Optional, DefaultParameterValue(false)] bool inOwnCoordSystem);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040005)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getBoundingRectWithSubObjects([In] bool includeConnectorLabels, [In, Optional, DefaultParameterValue(false)] bool inOwnCoordSystem);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040006)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSSize getOffset([In, Optional, DefaultParameterValue(false)] bool inOwnCoordSystem);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSPerMil getPerMil();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040008)]
        bool hasLabels();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040009)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSConnectorLabel insertLabel([In, MarshalAs(UnmanagedType.Interface)] ITSConnectorLabel label);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000a)]
        bool move([In] int dx, [In] int dy, [In, Optional, DefaultParameterValue(false)] bool inOwnCoordSystem);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000b)]
        bool moveTo([In] int x, [In] int y, [In, Optional, DefaultParameterValue(false)] bool inOwnCoordSystem);
        [DispId(0x6004000c)]
        int numberOfLabels { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000c)] get; }
        [DispId(0x6004000d)]
        ITSDGraph graph { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000d)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x6004000e)]
        ITSDList labelList { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000e)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x6004000f)]
        string name { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000f)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6004000f)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x60040011)]
        ITSDNode ownerNode { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040011)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x60040012)]
        ITSShape shape { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040012)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040012)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040014)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSConnectorLabel removeLabel([In, MarshalAs(UnmanagedType.Interface)] ITSConnectorLabel label);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040015)]
        bool resize([In] int width, [In] int height, [In, Optional, DefaultParameterValue(false)] bool inOwnCoordSystem);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040016)]
        bool setOffset([In] int offsetX, [In] int offsetY, [In, Optional, DefaultParameterValue(false)] bool inOwnCoordSystem);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040017)]
        void setPerMil([In] short perMilX, [In] short perMilY);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050000)]
        bool intersectsPoint([In, MarshalAs(UnmanagedType.Interface)] ITSPoint intersectsPoint, [In, MarshalAs(UnmanagedType.Interface)] ITSEDrawingLayerInfo drawingLayerInfo);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050001)]
        bool intersectsRect([In, MarshalAs(UnmanagedType.Interface)] ITSRect rect, [In, MarshalAs(UnmanagedType.Interface)] ITSEDrawingLayerInfo drawingLayerInfo);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getViewBounds([In, Optional, DefaultParameterValue(false)] bool includeIncidentEdges, [In, Optional, DefaultParameterValue(false)] bool includeConnectorLabels, [In, Optional, DefaultParameterValue(false)] bool includeEdgeLabels);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050003)]
        void onLeftMouseButtonDown([In, MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In, Out] ref bool handled);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050004)]
        void onRightMouseButtonDown([In, MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In, Out] ref bool handled);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050005)]
        void onDoubleClick([In, MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In, Out] ref bool handled);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050006)]
        bool openURL([In, Optional, DefaultParameterValue(true)] bool addHTTP);
        [DispId(0x60050007)]
        bool selected { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050007)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050007)] [param: In] set; }
        [DispId(0x60050009)]
        bool visible { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050009)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050009)] [param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6005000b)]
        void setupFromView();
        [DispId(0x6005000c)]
        string toolTipText { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6005000c)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6005000c)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x6005000e)]
        string url { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6005000e)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6005000e)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050010)]
        void attachView([In, MarshalAs(UnmanagedType.Interface)] ITSEConnectorView connectorView, [In, Optional, DefaultParameterValue(true)] bool setupFromView);
        [DispId(0x60050011)]
        ITSEConnectorView view { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050011)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }
}
