/*
 * Declares managed views of COM interfaces that a registered type library implements, so that
 * managed code can call those COM objects without any managed bodies. ITSEObjectInspector and
 * ITSEOverviewWindow describe windows: each exposes a handle, show, hide and isShowing, a
 * rectangle that can be set and read back, and title settings. ITSEObjectView exposes a read-only
 * class name and a flag. ITSEPanningTool holds cursor, magnification and user-data settings on top
 * of ITSETool. ITSEPasteCmd adds one init call, which takes coordinates, a target graph object and
 * a clipboard control, on top of ITSECommand.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{

    /// <summary>
    /// ComImport with this Guid makes the runtime ask the COM object for exactly this interface ID
    /// when it is cast to ITSEObjectInspector. The cast fails with InvalidCastException if the
    /// object does not implement it. The dual and dispatchable flags allow calls through the vtable
    /// as well as by DispId. Member order here therefore fixes vtable slots and must match the type
    /// library; reordering, inserting or removing members would send calls to the wrong native
    /// methods.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("0B7153AC-BF0E-4BF5-8E7D-7893575FCFDE"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ITSEObjectInspector
    {
    
        /// <summary>
        /// DispId -515 is the standard OLE dispatch ID for a window handle. The OLE_HANDLE alias
        /// keeps the handle as a 32-bit int, and the property has only a getter, so it is
        /// read-only.
        /// </summary>
        [System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")]
        [System.Runtime.InteropServices.DispId(-515)]
        int hWnd
        {
            // InternalCall means the accessor has no managed body and the runtime's COM wrapper
            // forwards the call. The accessor repeats the property's DispId so that late-bound and
            // early-bound calls reach the same member.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(-515)]
            [return: System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")]
            get;
        }

        /// <summary>
        /// hide returns nothing. A failing HRESULT from the COM object surfaces in managed code as
        /// an exception, usually COMException, rather than as a return value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743809)]
        void hide();
        /// <summary>
        /// With COM interop's default marshaling, a bool return travels as a VARIANT_BOOL and is
        /// converted back to a managed true or false.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743810)]
        bool isShowing();
        /// <summary>
        /// Both object parameters are marshaled as COM interface pointers. The two enum parameters
        /// carry defaults that the C# compiler writes into each call site. show(display, input)
        /// therefore passes ITSE_SELECT_NODE_PROPERTIES and ITSE_SHOW_INSPECTOR_ALL_PAGES. Changing
        /// a default here only affects callers after they are recompiled.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743811)]
        void show([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSServiceInputData serviceInputData, [System.Runtime.InteropServices.In] ITSEInspectorCurrentPage currentPage = ITSEInspectorCurrentPage.ITSE_SELECT_NODE_PROPERTIES, [System.Runtime.InteropServices.In] ITSEInspectorShowPages showPages = ITSEInspectorShowPages.ITSE_SHOW_INSPECTOR_ALL_PAGES);
    
        /// <summary>
        /// The four values are left, top, width and height, not right and bottom. Every parameter
        /// defaults to 0, so setWindowRect(10, 20) sends left 10, top 20, width 0 and height 0.
        /// What the component does with a zero size is not defined by this declaration.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743812)]
        void setWindowRect([System.Runtime.InteropServices.In] int left = 0, [System.Runtime.InteropServices.In] int top = 0, [System.Runtime.InteropServices.In] int width = 0, [System.Runtime.InteropServices.In] int height = 0);
        /// <summary>
        /// Each argument is ref and marked In and Out, so callers must initialise four int
        /// variables, which C# requires for ref. For example, write int l = 0, t = 0, w = 0, h = 0;
        /// then call getWindowRect(ref l, ref t, ref w, ref h). The current values are sent to the
        /// component, and whatever it writes back replaces them.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743813)]
        void getWindowRect([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref int left, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref int top, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref int width, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref int height);
    
        /// <summary>
        /// A read-write property uses one DispId for both accessors. Throughout this file, the
        /// member after a read-write property has a DispId two higher than the property's own, as
        /// windowTitle does here.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743814)]
        int firstColumnWidth
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743814)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743814)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// On set, the managed string is converted to a BSTR. On get, the returned BSTR is copied
        /// into a new managed string and released by the marshaler, so callers never free it
        /// themselves.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743816)]
        string windowTitle
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743816)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743816)]
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// This title uses its own DispId and the same BSTR conversion in both directions as
        /// windowTitle.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743818)]
        string windowTitleNoGraph
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743818)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743818)]
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
    }

    /// <summary>
    /// ITSEObjectView has its own interface ID and shares no base with the window interfaces, so an
    /// object supports it only if a cast to this exact interface succeeds.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable), System.Runtime.InteropServices.Guid("1966E43B-7472-42C0-B437-9157E906D13E")]
    public interface ITSEObjectView
    {
    
        /// <summary>
        /// className is read-only and returned as a BSTR, which the marshaler turns into a managed
        /// string.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743808)]
        string className
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743808)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// showDefaultProperties can be read and written, and both accessors share DispId
        /// 1610743809.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743809)]
        bool showDefaultProperties
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743809)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743809)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
    }

    /// <summary>
    /// ITSEOverviewWindow repeats hWnd, hide, isShowing, setWindowRect and getWindowRect with the
    /// same DispIds as ITSEObjectInspector. The two interfaces have different IDs and no common
    /// managed base, so code that handles both must cast to each one separately.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("8BFA3DD5-8F24-4BDE-A430-33BEAC0E6BD0"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ITSEOverviewWindow
    {
    
        [System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")]
        [System.Runtime.InteropServices.DispId(-515)]
        int hWnd
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(-515)]
            [return: System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")]
            get;
        }

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743809)]
        void hide();
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743810)]
        bool isShowing();
        /// <summary>
        /// Unlike the inspector's show, this show takes only the graph display and has no optional
        /// parameters.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743811)]
        void show([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay);
    
        /// <summary>
        /// Same contract as the inspector's setWindowRect: left, top, width and height, each
        /// defaulting to 0 when omitted.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743812)]
        void setWindowRect([System.Runtime.InteropServices.In] int left = 0, [System.Runtime.InteropServices.In] int top = 0, [System.Runtime.InteropServices.In] int width = 0, [System.Runtime.InteropServices.In] int height = 0);
        /// <summary>
        /// The caller must initialise the four ref ints, as with the inspector. The component can
        /// overwrite each of them on return.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743813)]
        void getWindowRect([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref int left, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref int top, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref int width, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref int height);
    
        /// <summary>
        /// The getter returns an interface pointer wrapped in a runtime callable wrapper. A later
        /// cast to a derived interface such as ITSEPanningTool succeeds only if the underlying
        /// object implements that interface's ID. The property has no setter.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743814)]
        ITSETool overviewTool
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743814)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        [System.Runtime.InteropServices.DispId(1610743815)]
        string windowTitle
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743815)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743815)]
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// marqueeColor and marqueeWidth are plain ints with no COM alias, so this declaration does
        /// not fix how a color value is encoded.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743817)]
        int marqueeColor
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743817)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743817)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
        [System.Runtime.InteropServices.DispId(1610743819)]
        int marqueeWidth
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743819)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743819)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
    }

    /// <summary>
    /// ITSEPanningTool extends ITSETool. Several settings come in groups of file name, app handle
    /// and ID, first for the normal cursor and then for the mouse-down cursor.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable), System.Runtime.InteropServices.Guid("D060A788-1834-4D39-B199-06B26F6678CD")]
    public interface ITSEPanningTool : ITSETool
    {
    
        /// <summary>
        /// ID is read-only and has the first DispId in this interface.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743808)]
        int ID
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743808)]
            get;
        }
        /// <summary>
        /// The cursor file name is marshaled as a BSTR when set and copied into a managed string
        /// when read.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743809)]
        string cursorFileName
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743809)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743809)]
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// Unlike hWnd, this handle is a plain int with no OLE_HANDLE alias.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743811)]
        int cursorAppHandle
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743811)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743811)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// cursorID is an int that can be read and written, one of the three cursor settings after
        /// the file name and app handle.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743813)]
        int cursorID
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743813)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743813)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// A bool flag that can be read and written, marshaled the same way as the other bool
        /// members in this file.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743815)]
        bool disableHitTestOnMouseMove
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743815)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743815)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// The mouse-down cursor has its own file name, app handle and ID, with the same BSTR and
        /// int marshaling as the normal cursor.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743817)]
        string mouseDownCursorFileName
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743817)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743817)]
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        [System.Runtime.InteropServices.DispId(1610743819)]
        int mouseDownCursorAppHandle
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743819)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743819)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// isMagnified and magnificationLevel are separate properties: a bool flag and a double
        /// level, each with its own DispId.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743821)]
        bool isMagnified
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743821)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743821)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
        [System.Runtime.InteropServices.DispId(1610743823)]
        double magnificationLevel
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743823)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743823)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// The magnifying glass border color, height and width are declared as ints with no unit or
        /// encoding given here.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743825)]
        int magnifyingGlassBorderColor
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743825)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743825)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
        [System.Runtime.InteropServices.DispId(1610743827)]
        int magnifyingGlassHeight
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743827)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743827)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
        [System.Runtime.InteropServices.DispId(1610743829)]
        int magnifyingGlassWidth
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743829)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743829)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// mouseDownCursorID completes the mouse-down cursor group after the file name and app
        /// handle.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743831)]
        int mouseDownCursorID
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743831)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743831)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// userObject is marshaled as a VARIANT, so a value or any COM-visible object can be attached;
        /// the component holds a reference to it until it is replaced.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743833)]
        object userObject
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743833)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743833)]
            [param: System.Runtime.InteropServices.In]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            set;
        }
        /// <summary>
        /// userData is a plain int passed by value. Unlike userObject, it carries no object
        /// reference across the COM boundary.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743835)]
        int userData
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743835)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743835)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
        /// <summary>
        /// zoomedMagnificationFactor is a double with its own DispId, separate from
        /// magnificationLevel.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743837)]
        double zoomedMagnificationFactor
        {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743837)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610743837)]
            [param: System.Runtime.InteropServices.In]
            set;
        }
    }

    /// <summary>
    /// ITSEPasteCmd extends ITSECommand and declares only init. Its DispId falls in a different
    /// range from the other interfaces in this file.
    /// </summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable), System.Runtime.InteropServices.Guid("C041D418-F0D8-41CC-AACC-C41EB1CAAAF3")]
    public interface ITSEPasteCmd : ITSECommand
    {
    
        /// <summary>
        /// x and y are ints, and the target object and clipboard are marshaled as interface
        /// pointers. serviceInputData is marked Optional, so callers can omit it.
        /// selectPastedObjects defaults to true and inOwnCoordSystem to false, and both defaults
        /// are written into the caller at compile time. To set inOwnCoordSystem while omitting
        /// serviceInputData, use a named argument, for example init(x, y, target, clip,
        /// inOwnCoordSystem: true).
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(1610809344)]
        void init([System.Runtime.InteropServices.In] int x, [System.Runtime.InteropServices.In] int y, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSGraphObject toGraphObject, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSCutCopyPasteControl clipboard, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSServiceInputData serviceInputData, [System.Runtime.InteropServices.In] bool selectPastedObjects = true, [System.Runtime.InteropServices.In] bool inOwnCoordSystem = false);
    }

}
