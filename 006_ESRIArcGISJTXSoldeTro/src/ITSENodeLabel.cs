/*
 * Declares ITSENodeLabel as a managed view of a native COM interface. Because the type is
 * ComImport with a fixed IID, each call goes through the runtime's wrapper to the native object,
 * and no member has a managed body. The interface is dual, so clients can bind early through the
 * slot order below or late through IDispatch by DispId. Its members cover kind tests, position and
 * size, owner lookups, hit tests, mouse events, view attachment and URL text. Several geometry
 * calls take an inOwnCoordSystem flag that defaults to false.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	/// FDual with FDispatchable marks the interface as callable both through its vtable and through
	/// IDispatch. The Guid is the IID the runtime asks for in QueryInterface when an object is cast
	/// to this type, so a wrong value makes the cast throw InvalidCastException.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable), System.Runtime.InteropServices.GuidAttribute("AF47B7C9-3C5A-4E0C-986F-7C376CD2FF9E")]
	public interface ITSENodeLabel : ITSNodeLabel
	{
		/// <summary>
		/// The runtime lays out this interface's slots only from the members declared here, never
		/// from ITSNodeLabel. Declaration order must therefore match the native interface: moving,
		/// adding or removing a member shifts every later slot and sends calls to the wrong native
		/// method. ID has only a getter, so it cannot be changed through this interface.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610743808)]
		int ID
		{
			[System.Runtime.InteropServices.DispId(1610743808), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
		}
		/// <summary>
		/// Twelve parameterless kind tests follow, with consecutive DispIds for late-bound callers.
		/// Each bool crosses the COM boundary as a VARIANT_BOOL, which is the interop default for
		/// bool on COM interfaces.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809344), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool isConnector();
		[System.Runtime.InteropServices.DispId(1610809345), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool isConnectorLabel();
		[System.Runtime.InteropServices.DispId(1610809346), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool isEdge();
		[System.Runtime.InteropServices.DispId(1610809347), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool isEdgeLabel();
		[System.Runtime.InteropServices.DispId(1610809348), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool isGraph();
		[System.Runtime.InteropServices.DispId(1610809349), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool isGraphLabel();
		[System.Runtime.InteropServices.DispId(1610809350), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool isGraphManager();
		[System.Runtime.InteropServices.DispId(1610809351), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool isLabel();
		[System.Runtime.InteropServices.DispId(1610809352), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool isNode();
		[System.Runtime.InteropServices.DispId(1610809353), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool isNodeLabel();
		[System.Runtime.InteropServices.DispId(1610809354), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool isPathEdge();
		[System.Runtime.InteropServices.DispId(1610809355), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool isPathNode();
		/// <summary>
		/// The getter and setter share one DispId for late binding, yet in the vtable each accessor
		/// takes a slot of its own. Removing the setter would therefore also shift the slots of all
		/// later members.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809356)]
		int userField
		{
			[System.Runtime.InteropServices.DispId(1610809356), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
			[System.Runtime.InteropServices.DispId(1610809356), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In]
			set;
		}
		/// <summary>
		/// Marshalled as a VARIANT, so a COM-visible object or a plain value such as a number can
		/// be stored.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809358)]
		object userObject
		{
			// MarshalAs Struct on the return makes the runtime turn the returned VARIANT back into
			// a boxed value or a wrapped COM object.
			[System.Runtime.InteropServices.DispId(1610809358), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			get;
			// The In flag passes the VARIANT one way only, so any change the native side makes to
			// it is not copied back to the caller.
			[System.Runtime.InteropServices.DispId(1610809358), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			set;
		}
		/// <summary>
		/// Omitting inOwnCoordSystem passes false. C# bakes a default value into each call site at
		/// compile time, so changing the default here only affects callers after they are
		/// recompiled. The returned ITSRect is a runtime-wrapped interface pointer.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874880), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ITSRect getBoundingRect([System.Runtime.InteropServices.In] bool inOwnCoordSystem = false);
		/// <summary>
		/// getOffset takes the same coordinate flag as setOffset below. Callers reading and then
		/// writing an offset should pass the same flag to both.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874881), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ITSSize getOffset([System.Runtime.InteropServices.In] bool inOwnCoordSystem = false);
		/// <summary>
		/// height can be set alone here or together with width through resize, which also takes the
		/// coordinate flag that this property does not.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874882)]
		int height
		{
			[System.Runtime.InteropServices.DispId(1610874882), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
			[System.Runtime.InteropServices.DispId(1610874882), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In]
			set;
		}
		/// <summary>
		/// No member sets PreserveSig. The runtime therefore turns any failing HRESULT into an
		/// exception, and the bool seen here is the method's retval value, not its HRESULT. This
		/// holds for every method and accessor in the interface.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874884), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool move([System.Runtime.InteropServices.In] int dx, [System.Runtime.InteropServices.In] int dy, [System.Runtime.InteropServices.In] bool inOwnCoordSystem = false);
		/// <summary>
		/// moveTo has the same shape as move: two ints plus the coordinate flag defaulting to
		/// false. Only the parameter names differ between the two.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874885), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool moveTo([System.Runtime.InteropServices.In] int x, [System.Runtime.InteropServices.In] int y, [System.Runtime.InteropServices.In] bool inOwnCoordSystem = false);
		/// <summary>
		/// Get-only. A null interface pointer from the native side arrives as a C# null, so check
		/// the result before use.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874886)]
		ITSDGraph graph
		{
			[System.Runtime.InteropServices.DispId(1610874886), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}
		/// <summary>
		/// BStr marshaling copies the string across the boundary in each direction, and a null C#
		/// string is passed as a null BSTR.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874887)]
		string name
		{
			[System.Runtime.InteropServices.DispId(1610874887), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			get;
			[System.Runtime.InteropServices.DispId(1610874887), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			set;
		}
		/// <summary>
		/// The four owner getters (ownerConnector, ownerEdge, ownerGraph, ownerNode) are all
		/// read-only, and each returns a runtime-wrapped interface pointer. There is no setter, so
		/// ownership cannot be changed through this interface.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874889)]
		ITSConnector ownerConnector
		{
			[System.Runtime.InteropServices.DispId(1610874889), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}
		[System.Runtime.InteropServices.DispId(1610874890)]
		ITSDEdge ownerEdge
		{
			[System.Runtime.InteropServices.DispId(1610874890), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}
		[System.Runtime.InteropServices.DispId(1610874891)]
		ITSDGraph ownerGraph
		{
			[System.Runtime.InteropServices.DispId(1610874891), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}
		[System.Runtime.InteropServices.DispId(1610874892)]
		ITSDNode ownerNode
		{
			[System.Runtime.InteropServices.DispId(1610874892), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}
		/// <summary>
		/// The height parameter shares its name with the height property. Named arguments such as
		/// height: 20 bind to this parameter, not to the property.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874893), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool resize([System.Runtime.InteropServices.In] int width, [System.Runtime.InteropServices.In] int height, [System.Runtime.InteropServices.In] bool inOwnCoordSystem = false);
		/// <summary>
		/// setOffset pairs with getOffset and, like it, defaults inOwnCoordSystem to false.
		/// Omitting the flag on one call but not the other mixes coordinate systems.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874894), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool setOffset([System.Runtime.InteropServices.In] int offsetX, [System.Runtime.InteropServices.In] int offsetY, [System.Runtime.InteropServices.In] bool inOwnCoordSystem = false);
		/// <summary>
		/// x, y and width are plain read-write ints and, unlike the geometry methods, take no
		/// coordinate flag.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610874895)]
		int x
		{
			[System.Runtime.InteropServices.DispId(1610874895), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
			[System.Runtime.InteropServices.DispId(1610874895), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In]
			set;
		}
		[System.Runtime.InteropServices.DispId(1610874897)]
		int y
		{
			[System.Runtime.InteropServices.DispId(1610874897), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
			[System.Runtime.InteropServices.DispId(1610874897), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In]
			set;
		}
		[System.Runtime.InteropServices.DispId(1610874899)]
		int width
		{
			[System.Runtime.InteropServices.DispId(1610874899), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
			[System.Runtime.InteropServices.DispId(1610874899), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In]
			set;
		}
		/// <summary>
		/// perMilX and perMilY are 16-bit and read-only. They can be changed only together through
		/// setPerMil, so an int value must be cast to short first, and a cast value above 32767
		/// wraps around.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610940416)]
		short perMilX
		{
			[System.Runtime.InteropServices.DispId(1610940416), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
		}
		[System.Runtime.InteropServices.DispId(1610940417)]
		short perMilY
		{
			[System.Runtime.InteropServices.DispId(1610940417), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
		}
		[System.Runtime.InteropServices.DispId(1610940418), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void setPerMil([System.Runtime.InteropServices.In] short perMilX, [System.Runtime.InteropServices.In] short perMilY);
		/// <summary>
		/// Get-only. The view is replaced through attachView at the end of the interface.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1611071488)]
		ITSELabelView view
		{
			[System.Runtime.InteropServices.DispId(1611071488), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}
		/// <summary>
		/// Both hit tests need an ITSEDrawingLayerInfo besides the shape being tested. The point
		/// parameter shares its name with the method, which is legal but means a named argument is
		/// written as intersectsPoint: p.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1611071489), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool intersectsPoint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSPoint intersectsPoint, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEDrawingLayerInfo drawingLayerInfo);
		[System.Runtime.InteropServices.DispId(1611071490), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool intersectsRect([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSRect rect, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEDrawingLayerInfo drawingLayerInfo);
		/// <summary>
		/// Returns a new runtime-wrapped ITSRect. It takes no coordinate flag, unlike
		/// getBoundingRect.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1611071491), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ITSRect getViewBounds();
		/// <summary>
		/// handled is passed by ref and marked In and Out, so the caller's value goes in and the
		/// native object's value is copied back. Give it a value, for example false, before the
		/// call and read it afterwards. The right-button and double-click handlers below follow the
		/// same pattern.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1611071492), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void onLeftMouseButtonDown([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool handled);
		[System.Runtime.InteropServices.DispId(1611071493), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void onRightMouseButtonDown([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool handled);
		[System.Runtime.InteropServices.DispId(1611071494), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void onDoubleClick([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool handled);
		/// <summary>
		/// selected and visible are read-write bools, each with one DispId shared by its getter and
		/// setter.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1611071495)]
		bool selected
		{
			[System.Runtime.InteropServices.DispId(1611071495), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
			[System.Runtime.InteropServices.DispId(1611071495), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In]
			set;
		}
		[System.Runtime.InteropServices.DispId(1611071497)]
		bool visible
		{
			[System.Runtime.InteropServices.DispId(1611071497), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
			[System.Runtime.InteropServices.DispId(1611071497), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In]
			set;
		}
		/// <summary>
		/// Its name matches attachView's setupFromView parameter. That parameter defaults to true,
		/// so attachView(v) and attachView(v, true) compile to the same call.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1611071499), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void setupFromView();
		/// <summary>
		/// toolTipText and url are read-write BSTR strings and follow the same null and copy rules
		/// as name.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1611071500)]
		string toolTipText
		{
			[System.Runtime.InteropServices.DispId(1611071500), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			get;
			[System.Runtime.InteropServices.DispId(1611071500), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			set;
		}
		[System.Runtime.InteropServices.DispId(1611071502)]
		string url
		{
			[System.Runtime.InteropServices.DispId(1611071502), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			get;
			[System.Runtime.InteropServices.DispId(1611071502), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			set;
		}
		/// <summary>
		/// addHTTP defaults to true and, like every default here, is compiled into the caller.
		/// openURL(false) is the only way to turn it off.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1611071504), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool openURL([System.Runtime.InteropServices.In] bool addHTTP = true);
		/// <summary>
		/// Both arguments are In only. Pass false as the second argument to attach without calling
		/// into the setupFromView step.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1611071505), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void attachView([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSELabelView labelView, [System.Runtime.InteropServices.In] bool setupFromView = true);
	}
}
