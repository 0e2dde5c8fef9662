/*
 * Declares managed bindings for three COM dual interfaces: a connector, the label attached to a
 * connector, and a constraint. It also declares the integer enumeration of constraint kinds. None
 * of the members has a managed body. Each call goes to the COM object, either early bound through
 * the interface's vtable or late bound through IDispatch using the member's DispId. On the way,
 * strings are marshaled as BSTRs, interface arguments as COM interface pointers and the user
 * object as a VARIANT, and a failing HRESULT is raised as a managed exception. The connector and
 * label interfaces refer to each other: addLabel, insertLabel and removeLabel on the connector
 * hand back ITSConnectorLabel, and the label reports its ownerConnector alongside its owning edge,
 * graph and node. Member order, DispIds and GUIDs must stay exactly as the COM type library
 * defines them, or calls land on the wrong slot or dispatch member.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro {
    using System.Runtime.InteropServices;
    
    #pragma warning disable 1591

    /// <summary>
    /// ComImport with a Guid makes this interface a view of an existing COM interface, and the Guid
    /// is the IID used in QueryInterface when a COM object is cast to it. FDual plus FDispatchable
    /// means the object serves both vtable calls and IDispatch calls. The runtime builds a
    /// ComImport interface's vtable only from the members declared on it, in declaration order.
    /// Inserting, removing or reordering members therefore shifts every later slot, and early-bound
    /// calls reach the wrong native method.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("8F29A1DE-14AC-4A6F-9E3D-920BAFF0B0BB")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ITSConnector : ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject {
        
        /// <summary>
        /// DispId 1610743808 is 0x60020000. The DispIds in this interface fall into blocks whose
        /// upper 16 bits are 0x6002, 0x6003 and 0x6004, and the same blocks recur in the other
        /// interfaces of this file. The value must match the type library entry, because
        /// IDispatch::Invoke resolves late-bound calls by this number alone.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        int ID {
            [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Starts the 0x60030000 block, which holds twelve parameterless bool queries with
        /// consecutive DispIds 0x60030000 through 0x6003000B. Every one of them is a method rather
        /// than a property, so each takes exactly one number. The bool result crosses COM as a
        /// VARIANT_BOOL, the default for bool in COM interop, and arrives here as plain true or
        /// false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isConnector();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809345)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isConnectorLabel();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isEdge();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isEdgeLabel();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isGraph();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isGraphLabel();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isGraphManager();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isLabel();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isNode();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isNodeLabel();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isPathEdge();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isPathNode();
        
        /// <summary>
        /// A read/write 32-bit integer with no marshaling attribute, so it passes as a plain int
        /// both ways. Getter and setter share DispId 1610809356, yet the next member is 1610809358.
        /// Wherever a property has a setter in this file, the numbering skips one value after it,
        /// and a property that gains or loses a setter must keep the type library's numbers rather
        /// than renumber.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        int userField {
            [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.InAttribute()]
            [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Marshaled as a VARIANT in both directions. A value or any COM-visible object can be
        /// stored, and reading an object back yields a runtime callable wrapper, not necessarily
        /// the same managed reference that was set.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        object userObject {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
            [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
            [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// The label text is marshaled as a BSTR, and the result comes back as an interface pointer
        /// wrapped in a runtime callable wrapper; a null pointer from COM arrives as null. The
        /// optional parameter's default is compiled into each calling assembly. Changing it here
        /// does not affect callers until they are rebuilt, and the COM side always receives an
        /// explicit string.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874880)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSConnectorLabel addLabel(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
                    string labelString = "");
        
        /// <summary>
        /// The enum argument crosses COM as its 32-bit integer value. Callers that omit it have
        /// ITS_IN_AND_OUT_EDGES written into their own call site at compile time. The returned
        /// ITSDList is another COM interface wrapper, so any edges it holds come back through
        /// further COM calls.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874881)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildIncidentEdgeList(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeDirection whichEdges = ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeDirection.ITS_IN_AND_OUT_EDGES);
        
        /// <summary>
        /// Returns nothing, and no PreserveSig attribute is present. A failing HRESULT from the COM
        /// object is turned into a managed exception rather than being ignored, which is true of
        /// every method and accessor in this file.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874882)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void discardAllLabels();
        
        /// <summary>
        /// The label goes across as a COM interface pointer; a managed null becomes a null pointer,
        /// and what the COM object does with that is decided on its side. This is the void
        /// counterpart to removeLabel further down, which takes the same argument type but returns
        /// an ITSConnectorLabel.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874883)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void discardLabel(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                    ESRI.ArcGIS.JTX.SoldeTro.ITSConnectorLabel label);
        
        /// <summary>
        /// The same optional flag, inOwnCoordSystem, defaults to false across many of the geometry
        /// members below. A caller that leaves it out sends false, never an unset value. The
        /// ITSRect result is a COM object reached through its wrapper, not a managed struct, so
        /// reading its fields means further COM calls.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874884)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect getBoundingRect(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool inOwnCoordSystem = false);
        
        /// <summary>
        /// C# requires optional parameters to follow required ones. includeConnectorLabels must
        /// always be supplied, while inOwnCoordSystem may be dropped, for example
        /// getBoundingRectWithSubObjects(true), which sends true and false.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874885)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect getBoundingRectWithSubObjects(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool includeConnectorLabels, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool inOwnCoordSystem = false);
        
        /// <summary>
        /// Takes the same optional coordinate flag as getBoundingRect and returns an ITSSize
        /// interface wrapper. setOffset further down passes the offset as two ints instead of an
        /// ITSSize object.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874886)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSSize getOffset(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool inOwnCoordSystem = false);
        
        /// <summary>
        /// Parameterless, returning an ITSPerMil interface wrapper. The write side is setPerMil
        /// near the end of this interface, which takes two shorts rather than an ITSPerMil object.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874887)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPerMil getPerMil();
        
        /// <summary>
        /// Another bool query, but in the 0x6004 block with the connector's own members rather than
        /// in the type-check block above. numberOfLabels and labelList expose the same label
        /// collection as a count and a list.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874888)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool hasLabels();
        
        /// <summary>
        /// Unlike addLabel, which takes text, this takes an existing ITSConnectorLabel object as an
        /// interface pointer and returns one. Whether the returned reference is the same COM object
        /// as the argument is up to the implementation, and the two wrappers need not compare
        /// equal.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874889)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSConnectorLabel insertLabel(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                    ESRI.ArcGIS.JTX.SoldeTro.ITSConnectorLabel label);
        
        /// <summary>
        /// dx and dy pass by value as 32-bit ints, so the full int range, negative values included,
        /// reaches the COM object unchanged. The bool result is the COM method's own return value;
        /// a failing HRESULT still arrives as an exception instead of false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874890)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool move(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int dx, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int dy, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool inOwnCoordSystem = false);
        
        /// <summary>
        /// Same shape and marshaling as move, with x and y in place of dx and dy, and its own
        /// DispId 0x6004000B. An early-bound call picks between move and moveTo by vtable position,
        /// not by name.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874891)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool moveTo(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int x, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int y, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool inOwnCoordSystem = false);
        
        /// <summary>
        /// A read-only property, so only the getter exists, and the numbering advances by one to
        /// graph at 0x6004000D. Each read is a COM call; the count is not cached on the managed
        /// side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874892)]
        int numberOfLabels {
            [System.Runtime.InteropServices.DispIdAttribute(1610874892)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Read-only interface property returning ITSDGraph. The return MarshalAs appears both on
        /// the property and on its getter; only the getter is called at runtime.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874893)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph graph {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874893)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Exposes the labels as an ITSDList interface, a COM collection reached through its own
        /// wrapper and not a managed list. numberOfLabels reports the matching count without
        /// fetching the list.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874894)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList labelList {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874894)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Marshaled as a BSTR in both directions; a null managed string goes out as a null BSTR.
        /// Because this property has a setter, the next DispId after 1610874895 is 1610874897.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874895)]
        string name {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874895)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874895)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Read-only ITSDNode reference. If the COM object returns a null pointer, the getter
        /// yields null, so callers should check before dereferencing.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874897)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDNode ownerNode {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874897)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Read/write interface property: the setter hands an ITSShape pointer to the COM object
        /// and the getter wraps whatever it returns. The setter makes the numbering skip to
        /// 0x60040014 for removeLabel.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874898)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSShape shape {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874898)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874898)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Takes and returns ITSConnectorLabel interface pointers. Compare with discardLabel, which
        /// takes the same argument but returns void.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874900)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSConnectorLabel removeLabel(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                    ESRI.ArcGIS.JTX.SoldeTro.ITSConnectorLabel label);
        
        /// <summary>
        /// width and height are 32-bit ints with no range limits declared here. Any bounds
        /// checking, and what the bool result means, belong to the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874901)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool resize(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int width, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int height, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool inOwnCoordSystem = false);
        
        /// <summary>
        /// The offset is passed as two ints, while getOffset returns an ITSSize object, so the read
        /// and write sides of the offset use different shapes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874902)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool setOffset(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int offsetX, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int offsetY, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool inOwnCoordSystem = false);
        
        /// <summary>
        /// Both arguments are 16-bit shorts, so values must fit in -32768 to 32767. A larger int
        /// needs an explicit cast in C#, and an unchecked cast silently wraps, for example 40000
        /// becomes -25536.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874903)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setPerMil(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    short perMilX, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    short perMilY);
    }
    
    /// <summary>
    /// A separate IID from ITSConnector: obtaining this interface from a COM object queries this
    /// Guid, and a connector wrapper cannot be cast to it unless the object also supports it. This
    /// is also a dual, dispatchable interface whose vtable is laid out only from the members listed
    /// here.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("F02E3F52-96A6-4420-859B-D682A12AEDDF")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ITSConnectorLabel : ESRI.ArcGIS.JTX.SoldeTro.ITSRectangularObjectLabel {
        
        /// <summary>
        /// Same DispId 0x60020000 and same position at the top of the layout as ITSConnector.ID, so
        /// late-bound code can read the ID of either object by the same number.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        int ID {
            [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Opens the same twelve type queries with the same DispIds as in ITSConnector. Code that
        /// receives an object of unknown kind can use them to decide which interface to query for.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isConnector();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809345)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isConnectorLabel();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isEdge();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isEdgeLabel();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isGraph();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isGraphLabel();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isGraphManager();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isLabel();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isNode();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isNodeLabel();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isPathEdge();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool isPathNode();
        
        /// <summary>
        /// Same int storage property and DispId as on ITSConnector, with the same skip to
        /// 1610809358 after it because it has a setter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        int userField {
            [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.InAttribute()]
            [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Marshaled as a VARIANT through UnmanagedType.Struct in both directions, with the same
        /// DispId as the connector's userObject.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        object userObject {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
            [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
            [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// DispIds are scoped to each interface, so 0x60040000 names getBoundingRect here but
        /// addLabel on ITSConnector. Late-bound calls must go through the interface the DispId was
        /// taken from.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874880)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect getBoundingRect(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool inOwnCoordSystem = false);
        
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874881)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSSize getOffset(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool inOwnCoordSystem = false);
        
        /// <summary>
        /// A read/write int; its setter makes the numbering skip to move at 0x60040004. The other
        /// size and position values, x, y and width, appear later and are not contiguous with
        /// height, so slot order, not grouping by meaning, governs where a new member may go.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874882)]
        int height {
            [System.Runtime.InteropServices.DispIdAttribute(1610874882)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.InAttribute()]
            [System.Runtime.InteropServices.DispIdAttribute(1610874882)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Same signature as ITSConnector.move, but at a different DispId and vtable slot, since
        /// each interface has its own layout.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874884)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool move(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int dx, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int dy, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool inOwnCoordSystem = false);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610874885)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool moveTo(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int x, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int y, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool inOwnCoordSystem = false);
        
        /// <summary>
        /// Read-only ITSDGraph reference. Later in this interface ownerGraph returns the same type
        /// under a different DispId, so each is read through its own getter.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874886)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph graph {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874886)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610874887)]
        string name {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874887)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874887)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Links the label back to an ITSConnector, the counterpart of the connector's label
        /// members. A null return arrives as null.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874889)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSConnector ownerConnector {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874889)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Returns an ITSDEdge wrapper, or null when the COM object returns a null pointer. Its
        /// DispId is 0x6004000A.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874890)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDEdge ownerEdge {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874890)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// A distinct member from graph above, with its own DispId 0x6004000B, even though both
        /// return ITSDGraph.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874891)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph ownerGraph {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874891)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Same name and type as ITSConnector.ownerNode, but here it sits at 0x6004000C instead of
        /// 0x60040011. Late-bound calls must use the number that belongs to this interface.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874892)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDNode ownerNode {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874892)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Ints pass by value; the optional flag defaults to false when omitted. Unlike the height
        /// and width properties, this single call sends both sizes together.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874893)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool resize(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int width, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int height, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool inOwnCoordSystem = false);
        
        /// <summary>
        /// Same marshaling as the connector's setOffset: two ints plus the optional flag, which
        /// defaults to false when omitted.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874894)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool setOffset(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int offsetX, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    int offsetY, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    bool inOwnCoordSystem = false);
        
        /// <summary>
        /// Read/write int; the setter makes the numbering skip to y at 0x60040011, and y in turn
        /// skips to width at 0x60040013.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874895)]
        int x {
            [System.Runtime.InteropServices.DispIdAttribute(1610874895)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.InAttribute()]
            [System.Runtime.InteropServices.DispIdAttribute(1610874895)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// A read/write int like x, with the same get and set accessor layout.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874897)]
        int y {
            [System.Runtime.InteropServices.DispIdAttribute(1610874897)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.InAttribute()]
            [System.Runtime.InteropServices.DispIdAttribute(1610874897)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// The last member of the 0x6004 block; the interface then moves on to the 0x6005 block.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874899)]
        int width {
            [System.Runtime.InteropServices.DispIdAttribute(1610874899)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.InAttribute()]
            [System.Runtime.InteropServices.DispIdAttribute(1610874899)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// Starts the 0x60050000 block, which exists only on the label. These two getters are
        /// read-only shorts that pair with setPerMil, so the values can only be written together
        /// through that method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610940416)]
        short perMilX {
            [System.Runtime.InteropServices.DispIdAttribute(1610940416)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Read-only 16-bit value at 0x60050001; the only way to write it is through setPerMil.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610940417)]
        short perMilY {
            [System.Runtime.InteropServices.DispIdAttribute(1610940417)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Both arguments are shorts in -32768 to 32767, the same type the perMilX and perMilY
        /// getters return, so a value read can be written back without conversion.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610940418)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void setPerMil(
                    [param: System.Runtime.InteropServices.InAttribute()]
                    short perMilX, 
                    [param: System.Runtime.InteropServices.InAttribute()]
                    short perMilY);
    }
    
    /// <summary>
    /// Derives from ITSObject and has only the 0x6002 and 0x6003 blocks: ID, then two read/write
    /// properties, name and priority. Its ID shares DispId 0x60020000 with the other two
    /// interfaces.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("BC333705-6961-43DC-BE74-48EA53FCDA16")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface ITSConstraint : ESRI.ArcGIS.JTX.SoldeTro.ITSObject {
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        int ID {
            [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// BSTR in both directions; its setter makes the numbering skip to priority at 0x60030002.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        string name {
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// A read/write 32-bit int; nothing in this declaration limits the range or states which
        /// end of it ranks higher.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        int priority {
            [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.InAttribute()]
            [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
    }
    
    /// <summary>
    /// A plain int-backed enum, so each value crosses COM as its 32-bit number. The numbers are
    /// written out explicitly, which keeps them fixed if names are reordered; the COM side relies
    /// on these exact integers, so existing values must not change.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("C952D376-538E-4467-BE9B-3F3E76536053")]
    public enum ITSConstraintType {
        
        /// <summary>
        /// Values run without gaps from 0 here to 20 at the end, giving 21 named kinds; a cast from
        /// any other int compiles but matches no name.
        /// </summary>
        ITS_CONSTRAINT_MIN_LEVEL = 0,
        
        ITS_CONSTRAINT_MAX_LEVEL = 1,
        
        ITS_CONSTRAINT_EXACT_LEVEL = 2,
        
        ITS_CONSTRAINT_LOWEST_LEVEL = 3,
        
        ITS_CONSTRAINT_HIGHEST_LEVEL = 4,
        
        ITS_CONSTRAINT_LEFTMOST = 5,
        
        ITS_CONSTRAINT_RIGHTMOST = 6,
        
        ITS_CONSTRAINT_TOPMOST = 7,
        
        ITS_CONSTRAINT_BOTTOMMOST = 8,
        
        ITS_CONSTRAINT_HIGHER_NUMBER_LEVEL = 9,
        
        /// <summary>
        /// 10 through 13 are the ordering kinds: two for single ordering and two for group
        /// ordering, each pair as left-to-right then bottom-to-top.
        /// </summary>
        ITS_CONSTRAINT_LEFT_TO_RIGHT_ORDER = 10,
        
        ITS_CONSTRAINT_BOTTOM_TO_TOP_ORDER = 11,
        
        ITS_CONSTRAINT_GROUPS_LEFT_TO_RIGHT_ORDER = 12,
        
        ITS_CONSTRAINT_GROUPS_BOTTOM_TO_TOP_ORDER = 13,
        
        ITS_CONSTRAINT_STRAIGHT_EDGES = 14,
        
        ITS_CONSTRAINT_LEVEL_RANGE = 15,
        
        ITS_CONSTRAINT_IN_SAME_LEVEL = 16,
        
        ITS_CONSTRAINT_SAME_COLUMN_ORDER = 17,
        
        ITS_CONSTRAINT_CIRCULAR_RANGE = 18,
        
        ITS_CONSTRAINT_ON_CIRCLE = 19,
        
        /// <summary>
        /// The highest value, 20. A new kind added after it would take 21 and leave every existing
        /// number intact.
        /// </summary>
        ITS_CONSTRAINT_UNDEFINED = 20,
    }
}
