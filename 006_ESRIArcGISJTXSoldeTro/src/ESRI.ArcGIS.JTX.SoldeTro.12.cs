/*
 * Declares the managed side of a COM type library for graph visualization controls: delegate types
 * for the visualization event interface, and two creatable control classes whose members are all
 * extern and served by the COM object behind them. Creating either class with new asks COM for the
 * object identified by its Guid, so that class must be registered on the machine. Events raised by
 * a native control reach managed code through the interface named in ComSourceInterfaces and are
 * delivered to delegates of these shapes. Many handlers receive a handled flag by reference, which
 * lets subscriber code hand a result back to the raiser.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro {
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    
    /// <summary>
    /// ComVisible(false) keeps these delegate types out of what COM sees. The mouse handlers take
    /// the button and shift state as 16-bit shorts, and x and y as ints that the ComAlias
    /// attributes tie to the OLE pixel coordinate types.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_MouseDownEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_MouseMoveEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
    
    /// <summary>
    /// Down, move and up share one parameter list, so a single method with this signature can be
    /// attached to all three mouse events.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_MouseUpEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
    
    /// <summary>
    /// Takes no arguments, so a handler learns only that the event fired.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_OLEDragLeaveEventHandler();
    
    /// <summary>
    /// dialogType is In only: a handler can read it, but nothing flows back through it.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_dialogCloseEventHandler([System.Runtime.InteropServices.InAttribute()] ITSEDialogType dialogType);
    
    /// <summary>
    /// MarshalAs Interface passes the graph as a COM interface pointer rather than as a variant.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_graphBoundsChangeEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraph graph);
    
    /// <summary>
    /// handled is a ref parameter marked In and Out, so the value a handler leaves in it is copied
    /// back to the raiser after the call. With several subscribers on one multicast delegate, each
    /// handler sees the value the previous handler left.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_layoutPropertyChangeEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraph graph, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_postAddObjectEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSGraphObject graphObject, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_postDeleteObjectsEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    /// <summary>
    /// canceled is In only and arrives next to the marquee rectangle. A handler can read both
    /// values but can answer only through handled.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_postDrawMarqueeEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSRect marqueeRect, [System.Runtime.InteropServices.InAttribute()] bool canceled, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_postLayoutEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraph graph, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_postResizeObjectEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSGraphObject graphObject, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_postScrollZoomEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    /// <summary>
    /// Only the source node is passed in, as an interface pointer, together with the shared handled
    /// flag.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_preAddEdgeEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSENode sourceNode, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_preDeleteObjectEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSGraphObject graphObject, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    /// <summary>
    /// This is the only handler here that also receives a layout style, passed In by value before
    /// the graph is laid out.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_preLayoutEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraph graph, [System.Runtime.InteropServices.InAttribute()] ITSLayoutStyle layoutStyle, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_preReconnectEdgeEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEEdge edge, [System.Runtime.InteropServices.InAttribute()] bool reconnectingTarget, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_preResizeObjectEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSGraphObject graphObject, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    /// <summary>
    /// The page centre X and Y and the zoom level arrive as plain In doubles, not by ref. A handler
    /// therefore cannot change them and can report back only through handled.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_preScrollZoomEventHandler([System.Runtime.InteropServices.InAttribute()] double pageCenterX, [System.Runtime.InteropServices.InAttribute()] double pageCenterY, [System.Runtime.InteropServices.InAttribute()] double zoomLevel, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    /// <summary>
    /// Nodes and labels come as two separate list interfaces. A handler that must inspect every
    /// transferred object has to walk both lists.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_preTransferObjectsEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList labelList, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_preferenceChangeEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    /// <summary>
    /// Both the view and the data object are passed as interface pointers, so a handler works on
    /// the live COM objects.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_readDataEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEObjectView view, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEData dataObject, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    [ComVisible(false)]
    public delegate void ITSVisualizationEvents_switchToStandardToolEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool handled);
    
    /// <summary>
    /// ComImport with this Guid turns new TSObjectInspectorControlClass() into COM creation of that
    /// class ID. The TypeLibType flags mark it as creatable and as a control, and ClassInterface
    /// None stops a generated class interface. ComSourceInterfaces names the outgoing event
    /// interface in a string list that ends with two null characters.
    /// </summary>
    [ComImport()]
    [Guid("619DE4DE-CED7-4EFF-A1BA-3A247683ED55")]
    [TypeLibType(((short)(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)))]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("ESRI.ArcGIS.JTX.SoldeTro.ITSObjectInspectorEvents\0\0")]
    [DefaultMember("hWnd")]
    public class TSObjectInspectorControlClass : ITSObjectInspectorControl, TSObjectInspectorControl, ITSObjectInspectorEvents_Event {
        
        /// <summary>
        /// InternalCall on an extern method means there is no managed body: the runtime forwards
        /// the call to the COM object. The DispId fixes the dispatch identifier used when the
        /// method is invoked late-bound.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020007)]
        public virtual extern void setRedraw([System.Runtime.InteropServices.InAttribute()] bool redraw);
        /// <summary>
        /// Read-only window handle held as a 32-bit int. Because of DefaultMember, late-bound
        /// callers reach hWnd when they name no member.
        /// </summary>
        public virtual extern int hWnd { get; }
        /// <summary>
        /// Both accessors are extern, so every read and write goes to the COM object; the setter
        /// replaces the value there.
        /// </summary>
        public virtual extern ITSEInspectorCurrentPage currentPage { get; set; }
        public virtual extern ITSEInspectorShowPages showPages { get; set; }
        /// <summary>
        /// Kept as an int on the COM side. Any range checks happen inside the native control, not
        /// in managed code.
        /// </summary>
        public virtual extern int firstColumnWidth { get; set; }
    }
    
    /// <summary>
    /// Follows the same pattern as the inspector class, but has its own class ID and names its own
    /// outgoing event interface.
    /// </summary>
    [ComImport()]
    [Guid("FBEEE521-0904-4F01-9587-13B5D935924D")]
    [TypeLibType(((short)(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)))]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("ESRI.ArcGIS.JTX.SoldeTro.ITSOverviewWindowEvents\0\0")]
    [DefaultMember("hWnd")]
    public class TSOverviewWindowControlClass : ITSOverviewWindowControl, TSOverviewWindowControl, ITSOverviewWindowEvents_Event {
        
        /// <summary>
        /// Its dispatch identifier differs from the inspector's setRedraw, so each control's method
        /// is looked up under its own DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020008)]
        public virtual extern void setRedraw([System.Runtime.InteropServices.InAttribute()] bool redraw);
        public virtual extern int hWnd { get; }
        /// <summary>
        /// Get and set both cross into COM, so a preferences object read here comes from the
        /// control rather than from managed state.
        /// </summary>
        public virtual extern ITSEDisplayPreferences displayPreferences { get; set; }
        /// <summary>
        /// Get-only: callers receive the tool object the control exposes but cannot assign a
        /// different one.
        /// </summary>
        public virtual extern ITSETool overviewTool { get; }
        /// <summary>
        /// Colour held as an int. How the int is interpreted is decided by the COM object, not by
        /// this wrapper.
        /// </summary>
        public virtual extern int marqueeColor { get; set; }
        /// <summary>
        /// Settable int forwarded to COM like the other properties; this class adds no validation
        /// before the call.
        /// </summary>
        public virtual extern int marqueeWidth { get; set; }
    }
}
