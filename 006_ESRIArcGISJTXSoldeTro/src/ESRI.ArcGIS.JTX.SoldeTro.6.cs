#pragma warning disable 1591

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    /// <summary>
    /// ComImport means the runtime never builds an implementation of this interface; it only wraps
    /// a COM object that already exposes the Guid below. The Guid must match the COM side exactly,
    /// or casting a wrapper to this interface fails. FDual together with FDispatchable marks the
    /// interface as usable both through direct vtable calls and through IDispatch. For that reason,
    /// both the declared member order and the DispIds must stay as they are.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.Guid("6D5B0BFF-4958-4124-B33D-BA37EF00EE25")]
    [global::System.Runtime.InteropServices.TypeLibType((short)((global::System.Runtime.InteropServices.TypeLibTypeFlags.FDual | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)))]
    public interface ITSEData
    {
        
        /// <summary>
        /// The getter and setter share one DispId, as IDispatch expects for a property. Each
        /// read-write property here advances the next DispId by two and each read-only member by
        /// one: 1610743808 here, 1610743810 for colorValue, 1610743812 for the read-only dataType,
        /// then 1610743813 for integerValue. Any DispId added or changed must fit that numbering on
        /// the COM side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743808)]
        bool boolValue
        {
            // InternalCall means there is no managed code to step into; the call goes straight to
            // the COM object. A bool here is marshaled as a COM VARIANT_BOOL by default.
            [global::System.Runtime.InteropServices.DispId(1610743808)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The In attribute marshals the value one way only, into the COM object, so nothing is
            // copied back after the call.
            [global::System.Runtime.InteropServices.DispId(1610743808)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// The color arrives as a plain int with no conversion. Whatever packing it uses is defined
        /// by the COM object, not by this declaration.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743810)]
        int colorValue
        {
            [global::System.Runtime.InteropServices.DispId(1610743810)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743810)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// There is only a getter, so the kind of value is set on the COM side and cannot be
        /// changed from .NET. The enum value is passed across as its integer. Nothing in this
        /// declaration ties the typed accessors to that kind, so reading a property that does not
        /// match it is left to the COM object to handle.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743812)]
        global::ESRI.ArcGIS.JTX.SoldeTro.ITSEDataType dataType
        {
            [global::System.Runtime.InteropServices.DispId(1610743812)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// This property is read and written as a 32-bit int. Its DispId, 1610743813, sits directly
        /// after the read-only dataType.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743813)]
        int integerValue
        {
            [global::System.Runtime.InteropServices.DispId(1610743813)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743813)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// The name can only be read through this interface, so it can be compared through nameIs
        /// but not set here.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743815)]
        string name
        {
            // The return value is marshaled from a BSTR into a new managed string. The runtime
            // handles the BSTR's lifetime, so callers receive an ordinary string.
            [global::System.Runtime.InteropServices.DispId(1610743815)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// nameIs is a method rather than a property, so it has a DispId of its own that sits
        /// between the read-only name and realValue. Its argument is converted to a BSTR and passed
        /// in only. The result comes back as a VARIANT_BOOL and is converted to bool.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743816)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool nameIs([global::System.Runtime.InteropServices.In, global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string name);

        
        /// <summary>
        /// A double is passed as a COM double with no conversion.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743817)]
        double realValue
        {
            [global::System.Runtime.InteropServices.DispId(1610743817)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743817)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// This is the last member of the interface; its DispId, 1610743819, follows the two-step
        /// numbering used for read-write properties.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743819)]
        string stringValue
        {
            // The getter turns the BSTR from the COM object into a managed string.
            [global::System.Runtime.InteropServices.DispId(1610743819)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The setter has both In and BStr attributes, so the managed string is copied into a
            // BSTR for the call only and nothing is written back.
            [global::System.Runtime.InteropServices.DispId(1610743819)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
    }


    /// <summary>
    /// Every member has an explicit value so that the integers match the COM definition exactly.
    /// Reordering or renumbering them would change what the COM object sees, because only the
    /// integer crosses the boundary. The Guid attribute gives the enumeration the same identity it
    /// has in the type library.
    /// </summary>
    [global::System.Runtime.InteropServices.Guid("7D895930-F411-4826-AA48-76C0C1853DD4")]
    public enum ITSEDataType
    {
        /// <summary>
        /// Zero is the default for an uninitialized ITSEDataType field in .NET, so an unset value
        /// reads as ITSE_DATATYPE_NONE.
        /// </summary>
        ITSE_DATATYPE_NONE = 0,
        ITSE_DATATYPE_INTEGER = 1,
        ITSE_DATATYPE_REAL = 2,
        ITSE_DATATYPE_STRING = 3,
        ITSE_DATATYPE_BOOL = 4,
        /// <summary>
        /// ITSEData has no font accessor, so a value of this kind cannot be read through the typed
        /// properties of that interface.
        /// </summary>
        ITSE_DATATYPE_FONT = 5,
        ITSE_DATATYPE_COLOR = 6,
        /// <summary>
        /// ITSEData has no resource accessor either, so a value of this kind is also out of reach
        /// of its typed properties.
        /// </summary>
        ITSE_DATATYPE_RESOURCE = 7,
    }

    /// <summary>
    /// This interface adds one initializer to the members it takes from ITSECommand. Its Guid is
    /// separate from the base interface, so a COM object must expose this Guid itself for a cast to
    /// succeed.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.Guid("B2C7714E-1401-46E3-8352-1C55D6388E55")]
    [global::System.Runtime.InteropServices.TypeLibType((short)((global::System.Runtime.InteropServices.TypeLibTypeFlags.FDual | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)))]
    public interface ITSEDeleteChildGraphCmd : global::ESRI.ArcGIS.JTX.SoldeTro.ITSECommand
    {
        
        /// <summary>
        /// The default value true is compiled into each call site, so callers that omit
        /// updateMetaEdges pass true, and changing the default here only takes effect once those
        /// callers are rebuilt. The graph member is passed as an interface pointer, in only.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610809344)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void init([global::System.Runtime.InteropServices.In, global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::ESRI.ArcGIS.JTX.SoldeTro.ITSGraphMember graphMember, [global::System.Runtime.InteropServices.In] bool updateMetaEdges = true);
    }

    /// <summary>
    /// This command interface declares two initializers with different parameters rather than one
    /// overloaded method, so each can have its own DispId under IDispatch.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.Guid("ECE9E375-868C-4155-A90B-EF886D17253D")]
    [global::System.Runtime.InteropServices.TypeLibType((short)((global::System.Runtime.InteropServices.TypeLibTypeFlags.FDual | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)))]
    public interface ITSEDeleteConnectorCmd : global::ESRI.ArcGIS.JTX.SoldeTro.ITSECommand
    {
        /// <summary>
        /// This initializer takes a single connector, passed in as an interface pointer. It uses
        /// DispId 1610809344, the same number as the init methods of the other two command
        /// interfaces, which is possible because each interface has its own DispId space.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610809344)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void init([global::System.Runtime.InteropServices.In, global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::ESRI.ArcGIS.JTX.SoldeTro.ITSEConnector connector);

        
        /// <summary>
        /// This second initializer takes a node instead of a connector. It has its own DispId,
        /// 1610809345, so late-bound callers can tell the two apart by number as well as by name.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610809345)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void initDeleteAll([global::System.Runtime.InteropServices.In, global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::ESRI.ArcGIS.JTX.SoldeTro.ITSENode node);
    }

    /// <summary>
    /// The single initializer on this interface takes a graph and several lists, and all of them
    /// are set up in one call.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.Guid("30D9AFBB-813B-47BF-93E8-D152623E8BF2")]
    [global::System.Runtime.InteropServices.TypeLibType((short)((global::System.Runtime.InteropServices.TypeLibTypeFlags.FDual | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)))]
    public interface ITSEDeleteObjectsCmd : global::ESRI.ArcGIS.JTX.SoldeTro.ITSECommand
    {
        
        /// <summary>
        /// Only graph must be supplied. The eight lists are all ITSDList and marked Optional, so C#
        /// callers can omit any of them and the omitted ones are passed as null. Because the lists
        /// share one type, the compiler cannot catch a swapped argument, so named arguments are
        /// safer. Note that the declared order does not group them by kind: edgeLabelList comes
        /// before nodeLabelList, and connectorList is last. The final updateMetaEdges defaults to
        /// true at the call site.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610809344)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void init([global::System.Runtime.InteropServices.In, global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph graph, [global::System.Runtime.InteropServices.In, global::System.Runtime.InteropServices.Optional, global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeList, [global::System.Runtime.InteropServices.In, global::System.Runtime.InteropServices.Optional, global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::ESRI.ArcGIS.JTX.SoldeTro.ITSDList edgeList, [global::System.Runtime.InteropServices.In, global::System.Runtime.InteropServices.Optional, global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::ESRI.ArcGIS.JTX.SoldeTro.ITSDList edgeLabelList, [global::System.Runtime.InteropServices.In, global::System.Runtime.InteropServices.Optional, global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeLabelList, [global::System.Runtime.InteropServices.In, global::System.Runtime.InteropServices.Optional, global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::ESRI.ArcGIS.JTX.SoldeTro.ITSDList connectorLabelList, [global::System.Runtime.InteropServices.In, global::System.Runtime.InteropServices.Optional, global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::ESRI.ArcGIS.JTX.SoldeTro.ITSDList graphLabelList, [global::System.Runtime.InteropServices.In, global::System.Runtime.InteropServices.Optional, global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::ESRI.ArcGIS.JTX.SoldeTro.ITSDList connectorList, [global::System.Runtime.InteropServices.In] bool updateMetaEdges = true);
    }

    /// <summary>
    /// Each value is fixed explicitly so the integers stay in step with the COM definition. The
    /// Guid attribute ties the enumeration to its type library entry.
    /// </summary>
    [global::System.Runtime.InteropServices.Guid("BEDE9D45-80BB-4DB5-8B6A-E6F73BD26A82")]
    public enum ITSEDialogType
    {
        /// <summary>
        /// Zero is the default ITSEDialogType in .NET, so a field that is never assigned reads as
        /// this first dialog type.
        /// </summary>
        ITSE_DIALOGTYPE_CONSTRAINT_DIALOG = 0,
        ITSE_DIALOGTYPE_DIAGRAMMING_DIALOG = 1,
        ITSE_DIALOGTYPE_LAYOUT_DIALOG = 2,
        ITSE_DIALOGTYPE_OBJECT_INSPECTOR = 3,
        ITSE_DIALOGTYPE_OVERVIEW_WINDOW = 4,
        ITSE_DIALOGTYPE_PREFERENCES_DIALOG = 5,
    }

    /// <summary>
    /// This is a dual interface of read-write settings plus one read-only sub-object. Each setting
    /// is a separate COM call, so changing several of them means several round trips.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport()]
    [global::System.Runtime.InteropServices.TypeLibType((short)((global::System.Runtime.InteropServices.TypeLibTypeFlags.FDual | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)))]
    [global::System.Runtime.InteropServices.Guid("CE1E3B56-F341-4A74-8AE1-8BB827F01DE2")]
    public interface ITSEDisplayPreferences
    {
        /// <summary>
        /// This interface has its own DispId space, which is why its numbering starts at
        /// 1610743808, the same first value as in ITSEData. The getter and setter use that one
        /// number.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743808)]
        bool autoFitInWindow
        {
            [global::System.Runtime.InteropServices.DispId(1610743808)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743808)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// A bool setting, marshaled as VARIANT_BOOL in both directions.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743810)]
        bool autoHideScrollBars
        {
            [global::System.Runtime.InteropServices.DispId(1610743810)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743810)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// This is a double, and nothing in the declaration limits its range; any check on the
        /// value is left to the COM object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743812)]
        double autoScrollSensitivity
        {
            [global::System.Runtime.InteropServices.DispId(1610743812)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743812)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// The interval is a plain int. Its unit and valid range are not stated here, so any value
        /// that fits in 32 bits can be passed to the setter.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743814)]
        int blinkInterval
        {
            [global::System.Runtime.InteropServices.DispId(1610743814)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743814)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispId(1610743816)]
        bool blinkNewFolders
        {
            [global::System.Runtime.InteropServices.DispId(1610743816)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743816)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispId(1610743818)]
        bool blinkSelectedAfterLayout
        {
            [global::System.Runtime.InteropServices.DispId(1610743818)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743818)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// The count is an int with no lower bound in the declaration, so zero or negative values
        /// reach the COM object unchanged.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743820)]
        int blinkSequences
        {
            [global::System.Runtime.InteropServices.DispId(1610743820)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743820)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispId(1610743822)]
        bool blinkUnfoldedNodes
        {
            [global::System.Runtime.InteropServices.DispId(1610743822)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743822)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispId(1610743824)]
        bool blinkUnhiddenNodes
        {
            [global::System.Runtime.InteropServices.DispId(1610743824)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743824)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispId(1610743826)]
        bool comicStyleToolTips
        {
            [global::System.Runtime.InteropServices.DispId(1610743826)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743826)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// Every bool preference in this interface is a separate get/set pair with its own DispId.
        /// Setting one does not change the others at the interface level.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743828)]
        bool disableAutoScrolling
        {
            [global::System.Runtime.InteropServices.DispId(1610743828)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743828)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispId(1610743830)]
        bool disableNestedEditing
        {
            [global::System.Runtime.InteropServices.DispId(1610743830)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743830)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// This setting is read-write like its neighbors; the DispId steps by two from
        /// disableNestedEditing, as it does for every read-write property here.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743832)]
        bool disableScrollRangeGrowing
        {
            [global::System.Runtime.InteropServices.DispId(1610743832)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743832)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// The only read-only member of this interface; it returns another COM interface rather
        /// than a value. Because it is read-only, the next DispId, on edgeNavigationInterval, is
        /// one higher rather than two.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743834)]
        global::ESRI.ArcGIS.JTX.SoldeTro.ITSEDrawingLayerInfo drawingLayerInfo
        {
            // The result is marshaled as an interface pointer and wrapped in a runtime callable
            // wrapper. Settings reached through it are changed on that object, not through a
            // setter here.
            [global::System.Runtime.InteropServices.DispId(1610743834)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Navigation interval and speed are separate int properties with neighboring DispIds,
        /// 1610743835 and 1610743837. Neither declaration relates one value to the other.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743835)]
        int edgeNavigationInterval
        {
            [global::System.Runtime.InteropServices.DispId(1610743835)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743835)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispId(1610743837)]
        int edgeNavigationSpeed
        {
            [global::System.Runtime.InteropServices.DispId(1610743837)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743837)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispId(1610743839)]
        bool fitInWindowOnSwitchGraph
        {
            [global::System.Runtime.InteropServices.DispId(1610743839)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743839)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispId(1610743841)]
        bool geometricAdjustment
        {
            [global::System.Runtime.InteropServices.DispId(1610743841)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743841)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispId(1610743843)]
        bool keepFocalPointSingleSelected
        {
            [global::System.Runtime.InteropServices.DispId(1610743843)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743843)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// This maximum and minInPlaceTextEditZoomLevel are independent doubles. Nothing in this
        /// declaration keeps the minimum at or below the maximum, so each one is sent exactly as
        /// given.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743845)]
        double maxInPlaceTextEditZoomLevel
        {
            [global::System.Runtime.InteropServices.DispId(1610743845)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743845)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// maxZoomLevel and minZoomLevel are likewise set one at a time. A caller that raises both
        /// bounds may pass through a state where the minimum exceeds the maximum, and any result of
        /// that is up to the COM object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743847)]
        double maxZoomLevel
        {
            [global::System.Runtime.InteropServices.DispId(1610743847)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743847)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// This setting is a double and is passed to the COM object unchanged, whether it is zero,
        /// negative or fractional.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743849)]
        double minAutoScrollAmount
        {
            [global::System.Runtime.InteropServices.DispId(1610743849)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743849)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        [global::System.Runtime.InteropServices.DispId(1610743851)]
        double minInPlaceTextEditZoomLevel
        {
            [global::System.Runtime.InteropServices.DispId(1610743851)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743851)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// This is the lower zoom bound and, like every other double setting here, it has no range
        /// attribute or check in the declaration.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743853)]
        double minZoomLevel
        {
            [global::System.Runtime.InteropServices.DispId(1610743853)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743853)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// A bool setting with a get/set pair under one DispId, marshaled as VARIANT_BOOL.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743855)]
        bool preventResizeInversion
        {
            [global::System.Runtime.InteropServices.DispId(1610743855)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743855)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
        
        /// <summary>
        /// This is the last member, so its DispId, 1610743857, is the highest in this interface.
        /// Any new member would need a number that does not clash on the COM side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1610743857)]
        bool showToolTips
        {
            [global::System.Runtime.InteropServices.DispId(1610743857)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [global::System.Runtime.InteropServices.DispId(1610743857)]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
    }
}
#pragma warning restore 1591
