#pragma warning disable 1591

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    /// <summary>
    /// A label attached to a connector. It offers kind queries, geometry in either its own or the
    /// surrounding coordinate system, links back to its owners, hit tests, mouse handlers,
    /// selection, visibility, tooltip and URL. The CLR builds a ComImport interface's vtable only
    /// from the members declared on that interface. For that reason the whole member list is
    /// written out here in slot order. Inserting, removing or reordering a member shifts every
    /// later slot, so calls would reach the wrong native method.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("2FDC2A34-849A-4388-9722-F278A6C8E19C")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable))]
    public interface ITSEConnectorLabel : ITSConnectorLabel
    {
		/// <summary>
		/// ID has only a getter, so callers can read it through this interface but never assign it.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610743808)]
		int ID
		{
			// InternalCall marks the body as supplied by the runtime's COM interop layer; there is
			// no managed implementation behind any member of these interfaces.
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610743808)]
			get;
		}

		/// <summary>
		/// The is* queries let a caller test which kind of graph object it holds without casting;
		/// each result comes back as a VARIANT_BOOL, which default COM marshaling turns into a .NET
		/// bool.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809344)]
		bool isConnector();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809345)]
		bool isConnectorLabel();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809346)]
		bool isEdge();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809347)]
		bool isEdgeLabel();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809348)]
		bool isGraph();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809349)]
		bool isGraphLabel();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809350)]
		bool isGraphManager();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809351)]
		bool isLabel();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809352)]
		bool isNode();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809353)]
		bool isNodeLabel();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809354)]
		bool isPathEdge();

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809355)]
		bool isPathNode();

		/// <summary>
		/// userField can be set and read back. Its getter and setter share one DispId because
		/// IDispatch tells them apart by the DISPATCH_PROPERTYGET or DISPATCH_PROPERTYPUT flag, not
		/// by the id.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809356)]
		int userField
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610809356)]
			get;
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610809356)]
			[param: System.Runtime.InteropServices.In]
			set;
		}

		/// <summary>
		/// The value crosses as a VARIANT, so a value or any COM-visible object can be stored. A managed
		/// object is wrapped in a COM callable wrapper on the way in.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809358)]
		object userObject
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610809358)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			get;
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610809358)]
			[param: System.Runtime.InteropServices.In]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			set;
		}

		/// <summary>
		/// If a C# caller omits inOwnCoordSystem, false is passed. That default is compiled into
		/// each calling site, so changing it here affects callers only after they are rebuilt.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610874880)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ITSRect getBoundingRect([System.Runtime.InteropServices.In] bool inOwnCoordSystem = false);

		/// <summary>
		/// The offset comes back as an ITSSize interface pointer wrapped in a runtime callable
		/// wrapper; a null pointer from the object arrives as null.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610874881)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ITSSize getOffset([System.Runtime.InteropServices.In] bool inOwnCoordSystem = false);

		/// <summary>
		/// height is read-write, unlike the ID property above; width, x and y below follow the same
		/// get/set pattern under their own DispIds.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874882)]
		int height
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874882)]
			get;
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874882)]
			[param: System.Runtime.InteropServices.In]
			set;
		}

		/// <summary>
		/// move takes a delta (dx, dy), while moveTo below takes absolute x and y. Both accept the
		/// same coordinate-system flag, defaulting to false, and report a bool result.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610874884)]
		bool move([System.Runtime.InteropServices.In] int dx, [System.Runtime.InteropServices.In] int dy, [System.Runtime.InteropServices.In] bool inOwnCoordSystem = false);

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610874885)]
		bool moveTo([System.Runtime.InteropServices.In] int x, [System.Runtime.InteropServices.In] int y, [System.Runtime.InteropServices.In] bool inOwnCoordSystem = false);

		/// <summary>
		/// graph has only a getter; the returned ITSDGraph wrapper refers to the native object, so
		/// no assignment through this interface can replace it.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874886)]
		ITSDGraph graph
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874886)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}

		[System.Runtime.InteropServices.DispId(1610874887)]
		string name
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874887)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			get;
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874887)]
			[param: System.Runtime.InteropServices.In]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			set;
		}

		/// <summary>
		/// The four owner accessors return the connector, edge, graph and node as separate
		/// interface types; none of them has a setter here.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874889)]
		ITSConnector ownerConnector
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874889)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}

		[System.Runtime.InteropServices.DispId(1610874890)]
		ITSDEdge ownerEdge
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874890)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}

		[System.Runtime.InteropServices.DispId(1610874891)]
		ITSDGraph ownerGraph
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874891)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}

		[System.Runtime.InteropServices.DispId(1610874892)]
		ITSDNode ownerNode
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874892)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// resize takes the new width and height as ints plus the coordinate flag. Its height
		/// parameter shares a name with the height property, which C# allows and which marshaling
		/// ignores because COM arguments are positional.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610874893)]
		bool resize([System.Runtime.InteropServices.In] int width, [System.Runtime.InteropServices.In] int height, [System.Runtime.InteropServices.In] bool inOwnCoordSystem = false);

		/// <summary>
		/// setOffset is the write counterpart of getOffset. It takes the two components as separate
		/// ints rather than an ITSSize.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610874894)]
		bool setOffset([System.Runtime.InteropServices.In] int offsetX, [System.Runtime.InteropServices.In] int offsetY, [System.Runtime.InteropServices.In] bool inOwnCoordSystem = false);

		[System.Runtime.InteropServices.DispId(1610874895)]
		int x
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874895)]
			get;
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874895)]
			[param: System.Runtime.InteropServices.In]
			set;
		}

		[System.Runtime.InteropServices.DispId(1610874897)]
		int y
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874897)]
			get;
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874897)]
			[param: System.Runtime.InteropServices.In]
			set;
		}

		[System.Runtime.InteropServices.DispId(1610874899)]
		int width
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874899)]
			get;
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610874899)]
			[param: System.Runtime.InteropServices.In]
			set;
		}

		/// <summary>
		/// perMilX and perMilY are read-only shorts; in this interface the only member that changes
		/// them is setPerMil, which sets both in a single call.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610940416)]
		short perMilX
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610940416)]
			get;
		}

		[System.Runtime.InteropServices.DispId(1610940417)]
		short perMilY
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610940417)]
			get;
		}

		/// <summary>
		/// Both values are passed as 16-bit shorts, so a caller holding ints must narrow them, and
		/// anything outside -32768..32767 would not fit.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610940418)]
		void setPerMil([System.Runtime.InteropServices.In] short perMilX, [System.Runtime.InteropServices.In] short perMilY);

		/// <summary>
		/// view is read-only here; attachView further down is the member that takes an
		/// ITSELabelView as input.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1611071488)]
		ITSELabelView view
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1611071488)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// The first parameter has the same name as the method. C# permits this, and it does not
		/// affect the call because arguments cross COM by position.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1611071489)]
		bool intersectsPoint([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSPoint intersectsPoint, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEDrawingLayerInfo drawingLayerInfo);

		/// <summary>
		/// intersectsRect mirrors intersectsPoint with an ITSRect; both need an
		/// ITSEDrawingLayerInfo alongside the shape being tested.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1611071490)]
		bool intersectsRect([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSRect rect, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEDrawingLayerInfo drawingLayerInfo);

		/// <summary>
		/// Unlike getBoundingRect, getViewBounds takes no coordinate-system flag.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1611071491)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ITSRect getViewBounds();

		/// <summary>
		/// handled is marshaled In and Out as a VARIANT_BOOL. The caller must give it a value
		/// before the call and reads it back afterwards, so the callee can report through it.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1611071492)]
		void onLeftMouseButtonDown([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Out] ref bool handled);

		/// <summary>
		/// Same in/out handled pattern as the left-button handler; only the event differs.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1611071493)]
		void onRightMouseButtonDown([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Out] ref bool handled);

		/// <summary>
		/// Same in/out handled pattern again, for a double click.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1611071494)]
		void onDoubleClick([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Out] ref bool handled);

		/// <summary>
		/// selected is read-write and shares its DispId between getter and setter, as with the
		/// other properties.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1611071495)]
		bool selected
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1611071495)]
			get;
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1611071495)]
			[param: System.Runtime.InteropServices.In]
			set;
		}

		[System.Runtime.InteropServices.DispId(1611071497)]
		bool visible
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1611071497)]
			get;
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1611071497)]
			[param: System.Runtime.InteropServices.In]
			set;
		}

		/// <summary>
		/// setupFromView takes no arguments. attachView below has a flag of the same name that
		/// selects whether that step runs as part of attaching.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1611071499)]
		void setupFromView();

		/// <summary>
		/// Strings cross as BSTRs. The runtime allocates the BSTR for the outgoing value and frees
		/// the returned one after copying it into a .NET string, and a null string goes across as a
		/// null BSTR.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1611071500)]
		string toolTipText
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1611071500)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			get;
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1611071500)]
			[param: System.Runtime.InteropServices.In]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			set;
		}

		[System.Runtime.InteropServices.DispId(1611071502)]
		string url
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1611071502)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			get;
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1611071502)]
			[param: System.Runtime.InteropServices.In]
			[param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			set;
		}

		/// <summary>
		/// Unlike the coordinate flags, addHTTP defaults to true, so a bare openURL() call passes
		/// true.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1611071504)]
		bool openURL([System.Runtime.InteropServices.In] bool addHTTP = true);

		/// <summary>
		/// setupFromView defaults to true and shares its name with the setupFromView method; C#
		/// allows this, and the call is unaffected.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1611071505)]
		void attachView([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSELabelView labelView, [System.Runtime.InteropServices.In] bool setupFromView = true);
	}

    /// <summary>
    /// The view side of a connector: its class name, whether default properties are shown, a
    /// background colour value, cloning, and its owning connector. It is declared as a ComImport
    /// dual interface like the label above, so its members must stay in vtable order.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("3B275464-2BA8-40CD-8FDC-FF7EC2E0F84D")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable))]
    public interface ITSEConnectorView : ITSEObjectView
    {
		/// <summary>
		/// className has only a getter and returns a BSTR; a null native string arrives as null.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610743808)]
		string className
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610743808)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			get;
		}

		/// <summary>
		/// showDefaultProperties is a read-write flag marshaled as VARIANT_BOOL.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610743809)]
		bool showDefaultProperties
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610743809)]
			get;
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610743809)]
			[param: System.Runtime.InteropServices.In]
			set;
		}

		/// <summary>
		/// backgroundColor is held as a plain int with both getter and setter.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809344)]
		int backgroundColor
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610809344)]
			get;
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610809344)]
			[param: System.Runtime.InteropServices.In]
			set;
		}

		/// <summary>
		/// factory is required. ownerConnector is marked Optional with no default value, so a C#
		/// caller may leave it out, and then a null interface pointer is passed.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809346)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ITSEConnectorView clone([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEFactory factory, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEConnector ownerConnector);

		/// <summary>
		/// The owner here is typed ITSEConnector, while the label's ownerConnector is typed
		/// ITSConnector, so the two results are different interfaces.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809347)]
		ITSEConnector ownerConnector
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[System.Runtime.InteropServices.DispId(1610809347)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}
	}

    /// <summary>
    /// A command interface whose only added member is init. Everything else it offers comes from
    /// ITSECommand.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("EA1B27F7-86A8-4C4A-B38F-516F24B1A671")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable))]
    public interface ITSECopyCmd : ITSECommand
    {
		/// <summary>
		/// fromGraph and cutCopyPasteControl are required. The other seven parameters are Optional
		/// without defaults, and any left out go across as null pointers. Because COM passes
		/// arguments by position, callers skipping some lists should use C# named arguments. Note
		/// that edgeLabelList comes before nodeLabelList.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809344)]
		void init([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraph fromGraph, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSCutCopyPasteControl cutCopyPasteControl, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSServiceInputData serviceInputData, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList edgeList, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList edgeLabelList, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeLabelList, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList connectorLabelList, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList graphLabelList);
	}

    /// <summary>
    /// Cursor identifiers. The Guid attribute gives the enum an identity in COM type information.
    /// Values are assigned explicitly, so the members can be listed in any order, but no value may
    /// change without matching changes on the native side.
    /// </summary>
    [System.Runtime.InteropServices.Guid("4C877AAD-1DB2-4A69-BD6E-E4DD050F06A4")]
    public enum ITSECursorType
    {
		/// <summary>
		/// The IDC-named values from 32512 to 32651 equal the standard Win32 system cursor ids used
		/// with LoadCursor.
		/// </summary>
		ITSE_IDC_ARROW = 32512,
		ITSE_IDC_IBEAM = 32513,
		ITSE_IDC_WAIT = 32514,
		ITSE_IDC_CROSS = 32515,
		ITSE_IDC_UPARROW = 32516,
		ITSE_IDC_SIZENWSE = 32642,
		ITSE_IDC_SIZENESW = 32643,
		ITSE_IDC_SIZEWE = 32644,
		ITSE_IDC_SIZENS = 32645,
		ITSE_IDC_SIZEALL = 32646,
		ITSE_IDC_NO = 32648,
		ITSE_IDC_HAND = 32649,
		ITSE_IDC_APPSTARTING = 32650,
		ITSE_IDC_HELP = 32651,
		/// <summary>
		/// The values from 2000 upward are not Win32 system cursor ids, so they cannot be loaded as
		/// system cursors.
		/// </summary>
		ITSE_CURSOR_OPENHAND = 2000,
		ITSE_CURSOR_CLOSEDHAND = 2001,
		ITSE_CURSOR_PASTE = 2002,
		ITSE_CURSOR_PASTING = 2003,
		ITSE_CURSOR_ZOOMING = 2004,
		ITSE_CURSOR_READYTOZOOM = 2005,
		ITSE_CURSOR_ADDNODE = 2006,
		ITSE_CURSOR_ADDEDGE = 2007,
		ITSE_CURSOR_ADDINGNODE = 2008,
		/// <summary>
		/// MARQUEEZOOM (2011) is listed before ADDCONNECTOR (2010). Because the values are
		/// explicit, this order has no effect, and the gaps in the 2000 range simply leave those
		/// numbers unassigned.
		/// </summary>
		ITSE_CURSOR_MARQUEEZOOM = 2011,
		ITSE_CURSOR_ADDCONNECTOR = 2010,
		ITSE_CURSOR_TRANSFER = 2013,
		ITSE_CURSOR_TRANSFERDRAG = 2014,
		ITSE_CURSOR_EDGENAV = 2017,
	}
    /// <summary>
    /// Same shape as ITSECopyCmd but a separate interface with its own GUID. An object is reachable
    /// through this interface only if its QueryInterface answers that GUID, even though the init
    /// signatures match.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("AB41A655-AC11-48AF-A607-FABC4DEEB924")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable))]
    public interface ITSECutCmd : ITSECommand
    {
		/// <summary>
		/// The parameter list matches ITSECopyCmd.init exactly: two required arguments, then seven
		/// Optional ones that become null pointers when a C# caller omits them.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.InteropServices.DispId(1610809344)]
		void init([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraph fromGraph, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSCutCopyPasteControl cutCopyPasteControl, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSServiceInputData serviceInputData, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList edgeList, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList edgeLabelList, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeLabelList, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList connectorLabelList, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Optional] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList graphLabelList);
	}}

#pragma warning restore 1591
