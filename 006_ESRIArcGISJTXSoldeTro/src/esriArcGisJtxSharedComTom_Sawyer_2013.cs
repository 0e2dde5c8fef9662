/*
 * Declares COM interop contracts for a graph-drawing component: a label view with color, border,
 * size, justification, font and editing settings, two commands initialised from an
 * ITSEGraphManager and ITSServiceInputData, two layout dialogs, and a bit-flag enum of property
 * pages. Every interface is ComImport and dual, and every member is InternalCall, so no managed
 * body runs. Calls go to the COM object through its vtable, or through IDispatch by DispId when
 * late-bound. Member order, signatures and DispIds must therefore match the COM type. Strings
 * cross as BSTR, objects as interface pointers and bools as VARIANT_BOOL.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro {
    
    
    /// <summary>
    /// Interface ITSELabelView
    /// </summary>
    [System.Runtime.InteropServices.Guid("43AB3B77-6068-4591-A5EF-E4A8B9C11948")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface ITSELabelView : ITSEObjectView {
        
        /// <summary>
        /// Gets className
        /// In C#, returns the value of className
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743808)]
        string className {
            // Read-only, because the property has no set accessor, so the class name comes only
            // from the COM object. The returned BSTR is marshaled into a new managed string, and a
            // null BSTR arrives as null, so code that compares or formats the name should allow
            // for null.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743808)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// Gets/Sets showDefaultProperties
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743809)]
        bool showDefaultProperties {
            // The COM VARIANT_BOOL becomes a managed bool, with VARIANT_TRUE (-1) read as true and
            // 0 read as false, so callers never see the raw -1.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743809)]
            get;
            // The setter parameter is marked In, so the value only travels to the COM object. The
            // interface holds no storage, so a later get makes a fresh call across the interop
            // boundary.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743809)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// Gets backgroundColor
        /// In C#, returns the value of backgroundColor
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809344)]
        int backgroundColor {
            // Readable and writable, since both accessors are declared. The color is a plain
            // 32-bit int, and this declaration does not say how its channels are packed, so pass
            // values in the same form the COM object itself returns.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809344)]
            get;
            // Each assignment is one COM property-put call, so changing several style properties
            // on a view costs one cross-boundary call per property. Nothing is batched on the
            // managed side.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809344)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// Gets borderColor
        /// In C#, returns the value of borderColor
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809346)]
        int borderColor {
            // Declared with the same int type as backgroundColor. The managed side adds no range
            // check, so any int the caller supplies reaches the COM object as-is.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809346)]
            get;
            // Forwards the int unchanged. Any clamping or rejection of unusual values can only
            // happen inside the COM object, because this setter has no body of its own.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809346)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// Gets borderWidth
        /// In C#, returns the value of borderWidth
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809348)]
        int borderWidth {
            // The width is an int with no unit stated here. The get and set accessors share DispId
            // 1610809348, and IDispatch tells them apart by invoke kind (property get versus
            // property put), not by separate ids.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809348)]
            get;
            // The declaration places no lower bound on the value, so zero or negative widths are
            // passed straight to the COM object like any other int.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809348)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// TSELabelView clone(
        ///                TSEFactory factory,
        ///                TSLabel ownerLabel)
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809350)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSELabelView clone([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEFactory factory, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSLabel ownerLabel);
        
        /// <summary>
        /// Gets/Sets disableInPlaceEditing
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809351)]
        bool disableInPlaceEditing {
            // A boolean flag with both accessors. Like the other bools on these interfaces, it is
            // marshaled as VARIANT_BOOL under the default COM rules for dual interfaces.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809351)]
            get;
            // Assigning true or false is a single put on DispId 1610809351. The setter's DispId
            // must equal the getter's so that late-bound callers reach the same property in both
            // directions.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809351)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// Gets/Sets horizontalJustification
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809353)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEHorizontalJustification horizontalJustification {
            // Returns an ITSEHorizontalJustification value, which travels as its underlying
            // integer. A number from the COM side that matches no named member still arrives as an
            // unnamed enum value instead of throwing.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809353)]
            get;
            // C# allows any integer to be cast to the enum type, so the compiler does not prevent
            // an undeclared value from being sent here. The COM object receives whatever integer
            // the cast produced.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809353)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// Gets maxWidth
        /// In C#, returns the value of maxWidth
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809355)]
        int maxWidth {
            // An int width limit with both get and set. This declaration defines no unit and no
            // sentinel value such as zero for "unlimited".
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809355)]
            get;
            // Like the other setters here, the parameter is In only, so the value flows to the COM
            // object and nothing is written back into the caller's variable.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809355)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }

        /// <summary>
        /// Gets nameColor
        /// In C#, returns the value of nameColor
        /// Sets nameColor
        /// In C#, sets the value of nameColor
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809357)]
        int nameColor {
            // One of three int color properties on this view, along with backgroundColor and
            // borderColor. Each has its own DispId, so the three are read and set independently.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809357)]
            get;
            // Setting nameColor changes only the color value. The font for the name is a separate
            // object, read through nameFont and replaced through setNameFont.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809357)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// Gets nameFont
        /// In C#, returns the value of nameFont
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809359)]
        stdole.StdFont nameFont {
            // Get-only, because there is no set accessor. To replace the font, call setNameFont,
            // which takes the StdFont plus an optional ITSEFactory. The result is marshaled as a
            // COM interface, so the caller receives a runtime callable wrapper around whatever
            // font object the COM side returns.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809359)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Gets ownerLabel
        /// In C#, returns the value of ownerLabel
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809360)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSLabel ownerLabel {
            // A get-only ITSLabel reference that nothing in this interface assigns. The only
            // member declared here that accepts an ITSLabel is clone, where ownerLabel is an
            // optional argument that sits alongside the required ITSEFactory.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809360)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Gets resizability
        /// In C#, returns the value of resizability
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809361)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEResizabilityMode resizability {
            // A readable and writable enum property whose accessors both use DispId 1610809361.
            // The value crosses as the enum's underlying integer.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809361)]
            get;
            // Writes the mode in one put call. A later read goes back to the COM object, so it
            // reflects whatever value the object actually kept.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809361)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }

        /// <summary>
        /// void setNameFont(
        ///                stdole.StdFont nameFont,
        ///                TSEFactory factory)
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809363)]
        void setNameFont([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] stdole.StdFont nameFont, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEFactory factory);
    }
    
    /// <summary>
    /// Interface ITSELabelingCmd
    /// </summary>
    [System.Runtime.InteropServices.Guid("A15B7856-1540-4B86-9425-6AD816FF2458")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface ITSELabelingCmd : ESRI.ArcGIS.JTX.SoldeTro.ITSECommand {

        /// <summary>
        /// void init(
        ///                TSEGraphManager graphManager,
        ///                TSServiceInputData layoutInputData)
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809344)]
        void init([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEGraphManager graphManager, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSServiceInputData layoutInputData);
    }
    
    /// <summary>
    /// Interface ITSELayoutCmd
    /// </summary>
    [System.Runtime.InteropServices.Guid("7626856A-C4BA-4410-A73F-1E3D27421B14")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface ITSELayoutCmd : ESRI.ArcGIS.JTX.SoldeTro.ITSECommand {

        /// <summary>
        /// void init(
        ///                TSEGraphManager graphManager,
        ///                TSServiceInputData layoutInputData,
        ///                TSLayoutStyle style)
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809344)]
        void init([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEGraphManager graphManager, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSServiceInputData layoutInputData, [System.Runtime.InteropServices.In()] ESRI.ArcGIS.JTX.SoldeTro.ITSLayoutStyle style = ESRI.ArcGIS.JTX.SoldeTro.ITSLayoutStyle.ITS_UNKNOWN_STYLE);
        
        /// <summary>
        /// Gets/Sets fitInWindowAfterLayout
        /// In C#, returns the value of fitInWindowAfterLayout
        /// In C#, sets the value of fitInWindowAfterLayout
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809345)]
        bool fitInWindowAfterLayout {
            // This flag belongs to the command object. ITSELayoutPropertiesDialog declares a
            // property with the same name under a different DispId, and nothing in these
            // declarations links the two, so each must be set on its own object.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809345)]
            get;
            // A bool put through DispId 1610809345. The parameters of init are the graph manager,
            // the input data and an optional style that defaults to ITS_UNKNOWN_STYLE, and none of
            // them is this flag, so it is configured by a separate assignment.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809345)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// Sets mainDisplayGraph
        /// In C#, sets the value of mainDisplayGraph
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809347)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph mainDisplayGraph {
            // Set-only, because the interface declares no getter. C# code can assign an ITSEGraph,
            // passed as a COM interface pointer, but cannot read back which graph is current, so
            // callers that need it later must keep their own reference.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809347)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            set;
        }
    }
    
    /// <summary>
    /// Interface ITSELayoutConstraintsDialog
    /// </summary>
    [System.Runtime.InteropServices.Guid("02A345BD-2C77-438F-9DF8-0BEC6A84F74C")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface ITSELayoutConstraintsDialog {
        
        /// <summary>
        /// Gets hWnd
        /// In C#, returns the value of hWnd
        /// </summary>
        [System.Runtime.InteropServices.DispId(-515)]
        [System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")]
        int hWnd {
            // A get-only window handle declared with DispId -515, the standard OLE dispatch id for
            // an hWnd property. It is aliased to OLE_HANDLE and surfaces as a 32-bit int, so wrap
            // it with new IntPtr(value) when a Win32 call expects a handle type.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(-515)]
            [return: System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")]
            get;
        }
        
        /// <summary>
        /// void helpFileName([in] BSTR helpFileName)
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743809)]
        void helpFileName([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string helpFileName);
        
        /// <summary>
        /// void hide()
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743810)]
        void hide();
        
        /// <summary>
        /// VARIANT_BOOL isShowing()
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743811)]
        bool isShowing();
        
        /// <summary>
        /// void show(
        ///                TSEGraphDisplay graphDisplay,
        ///                TSServiceInputData serviceInputData,
        ///                [in] VARIANT_BOOL showHelpButton=-1)
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743812)]
        void show([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEGraphDisplay graphDisplay, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSServiceInputData serviceInputData, [System.Runtime.InteropServices.In()] bool showHelpButton=true);
        
        /// <summary>
        /// void setWindowPosition(
        ///                [in] long left=0,
        ///                [in] long top=0)
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743813)]
        void setWindowPosition([System.Runtime.InteropServices.In()] int left=0, [System.Runtime.InteropServices.In()] int top=0);
        
        /// <summary>
        /// void getWindowPosition(
        ///                [in, out] int* left,
        ///                [in, out] int* top)
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743814)]
        void getWindowPosition([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref int left, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref int top);
        
        /// <summary>
        /// Gets/Sets windowTitle
        /// In C#, returns the value of windowTitle
        /// In C#, sets the value of windowTitle
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743815)]
        string windowTitle {
            // A string property marshaled as BSTR in both directions. The dialog also exposes
            // windowTitleNoGraph, a second and distinct title property with its own DispId.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743815)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The assigned string is converted to a BSTR for the call, and assigning null sends a
            // null BSTR. How the dialog displays a null or empty title is decided on the COM side.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743815)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Gets/Sets windowTitleNoGraph
        /// In C#, returns the value of windowTitleNoGraph
        /// In C#, sets the value of windowTitleNoGraph
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743817)]
        string windowTitleNoGraph {
            // Distinct from windowTitle because the two use different DispIds (1610743817 versus
            // 1610743815). Nothing in this interface copies one value into the other.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743817)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // Uses the same In-only BSTR marshaling as the windowTitle setter.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743817)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
    }
    
    /// <summary>
    /// Interface ITSELayoutPropertiesDialog
    /// </summary>
    [System.Runtime.InteropServices.Guid("E5DFA221-A2EC-4A88-A65B-6952CE56BD52")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface ITSELayoutPropertiesDialog {
        
        /// <summary>
        /// Gets hWnd
        /// In C#, returns the value of hWnd
        /// </summary>
        [System.Runtime.InteropServices.DispId(-515)]
        [System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")]
        int hWnd {
            // Declared the same way as the handle on the constraints dialog. This dialog adds
            // doModal, which returns a bool and takes the same arguments as show: a graph display,
            // service input data, ITSELayoutPropertyPages flags defaulting to ITSE_SHOW_ALL_PAGES
            // (255), showHelpButton defaulting to true and showIcons defaulting to false. Combine
            // pages with bitwise OR, for example ITSE_SHOW_GENERAL_PAGE | ITSE_SHOW_TREE_PAGE
            // gives 1 | 64 = 65.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(-515)]
            [return: System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")]
            get;
        }
        
        /// <summary>
        /// void helpFileName([in] BSTR helpFileName)
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743809)]
        void helpFileName([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string helpFileName);
        
        /// <summary>
        /// VARIANT_BOOL doModal(
        ///                TSEGraphDisplay graphDisplay,
        ///                TSServiceInputData serviceInputData,
        ///                [in] TSELayoutPropertyPages pageFlags=255,
        ///                [in] VARIANT_BOOL showHelpButton=-1,
        ///                [in] VARIANT_BOOL showIcons=0)
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743810)]
        bool doModal([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEGraphDisplay graphDisplay, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSServiceInputData serviceInputData, [System.Runtime.InteropServices.In()] ESRI.ArcGIS.JTX.SoldeTro.ITSELayoutPropertyPages pageFlags=ESRI.ArcGIS.JTX.SoldeTro.ITSELayoutPropertyPages.ITSE_SHOW_ALL_PAGES, [System.Runtime.InteropServices.In()] bool showHelpButton=true, [System.Runtime.InteropServices.In()] bool showIcons=false);

        /// <summary>
        /// void hide()
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743811)]
        void hide();
        
        /// <summary>
        /// VARIANT_BOOL isShowing()
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743812)]
        bool isShowing();
        
        /// <summary>
        /// void show(
        ///                TSEGraphDisplay graphDisplay,
        ///                TSServiceInputData serviceInputData,
        ///                [in] TSELayoutPropertyPages pageFlags=255,
        ///                [in] VARIANT_BOOL showHelpButton=-1,
        ///                [in] VARIANT_BOOL showIcons=0)
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743813)]
        void show([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEGraphDisplay graphDisplay, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSServiceInputData serviceInputData, [System.Runtime.InteropServices.In()] ESRI.ArcGIS.JTX.SoldeTro.ITSELayoutPropertyPages pageFlags=ESRI.ArcGIS.JTX.SoldeTro.ITSELayoutPropertyPages.ITSE_SHOW_ALL_PAGES, [System.Runtime.InteropServices.In()] bool showHelpButton=true, [System.Runtime.InteropServices.In()] bool showIcons=false);
        
        /// <summary>
        /// void setWindowPos(
        ///                [in] int left=0,
        ///                [in] int top=0)
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743814)]
        void setWindowPos([System.Runtime.InteropServices.In()] int left=0, [System.Runtime.InteropServices.In()] int top=0);
        
        /// <summary>
        /// void getWindowPos(
        ///                [in, out] int* left,
        ///                [in, out] int* top)
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610743815)]
        void getWindowPos([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref int left, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref int top);
        
        /// <summary>
        /// Gets/Sets windowTitle
        /// In C#, returns the value of windowTitle
        /// In C#, sets the value of windowTitle
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743816)]
        string windowTitle {
            // The same kind of BSTR title property as on the constraints dialog, but declared on
            // this interface under DispId 1610743816. The titles of the two dialogs are therefore
            // addressed separately.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743816)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The setter carries both In and MarshalAs(BStr), so the string goes to the COM dialog
            // as a BSTR and nothing is returned to the caller.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743816)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Gets/Sets windowTitleNoGraph
        /// In C#, returns the value of windowTitleNoGraph
        /// In C#, sets the value of windowTitleNoGraph
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743818)]
        string windowTitleNoGraph {
            // Independent of windowTitle on this interface. It is read through DispId 1610743818,
            // which is two above windowTitle's id.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743818)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // Shares DispId 1610743818 with the getter above. The string is sent In only, as a
            // BSTR.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743818)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Gets/Sets fitInWindowAfterLayout
        /// In C#, returns the value of fitInWindowAfterLayout
        /// In C#, sets the value of fitInWindowAfterLayout
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743820)]
        bool fitInWindowAfterLayout {
            // This interface's own fitInWindowAfterLayout flag. It carries a different DispId from
            // the one on ITSELayoutCmd, and nothing declared here ties the dialog's flag to the
            // command's flag.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743820)]
            get;
            // Set through DispId 1610743820. Neither show nor doModal takes a parameter for this
            // flag, so it has to be set by a separate call. The ITSELayoutPropertyPages enum below
            // has no Flags attribute: combined values such as 65 still work with | and &, but
            // ToString prints the number rather than member names.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743820)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
    }
    
    /// <summary>
    /// Enum TSELayoutPropertyPages
    /// </summary>
    [System.Runtime.InteropServices.Guid("2C1F6329-6463-45C9-A3F8-AB67E4A0E870")]
    public enum ITSELayoutPropertyPages {
        
        /// <summary>
        /// Member ITSE_SHOW_GENERAL_PAGE
        /// </summary>
        ITSE_SHOW_GENERAL_PAGE = 1,
        
        /// <summary>
        /// Member ITSE_SHOW_DISCONNECTED_PAGE
        /// </summary>
        ITSE_SHOW_DISCONNECTED_PAGE = 2,
        
        /// <summary>
        /// Member ITSE_SHOW_CIRCULAR_PAGE
        /// </summary>
        ITSE_SHOW_CIRCULAR_PAGE = 4,
        
        /// <summary>
        /// Member ITSE_SHOW_HIERARCHICAL_PAGE
        /// </summary>
        ITSE_SHOW_HIERARCHICAL_PAGE = 8,
        
        /// <summary>
        /// Member ITSE_SHOW_ORTHOGONAL_PAGE
        /// </summary>
        ITSE_SHOW_ORTHOGONAL_PAGE = 16,
        
        /// <summary>
        /// Member ITSE_SHOW_SYMMETRIC_PAGE
        /// </summary>
        ITSE_SHOW_SYMMETRIC_PAGE = 32,
        
        /// <summary>
        /// Member ITSE_SHOW_TREE_PAGE
        /// </summary>
        ITSE_SHOW_TREE_PAGE = 64,
        
        /// <summary>
        /// Member ITSE_SHOW_ROUTING_PAGE
        /// </summary>
        ITSE_SHOW_ROUTING_PAGE = 128,
        
        /// <summary>
        /// Member ITSE_SHOW_ALL_PAGES
        /// </summary>
        ITSE_SHOW_ALL_PAGES = 255,
    }
}
