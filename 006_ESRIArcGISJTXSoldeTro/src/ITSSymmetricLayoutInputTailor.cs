/*
 * Exposes to .NET a COM dual interface whose members read and write settings on a native layout
 * object. These include spacing and styles for components and disconnected nodes, staggering,
 * labeling and layout quality, a random seed, and per-edge and per-connector values set through
 * paired get/set methods, plus setAsCurrentLayoutStyle. No member has a managed body; the runtime
 * forwards each call to the COM object, so every setting lives on that object and is seen by every
 * reference to it. Because the interface is dual, the same members can also be reached by late
 * binding through the DispId on each one. The disabled warning 1591 only silences missing XML
 * documentation warnings.
 */
#pragma warning disable 1591

namespace ESRI.ArcGIS.JTX.SoldeTro {

    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interface ITSSymmetricLayoutInputTailor
    /// </summary>
    [ComImport()]
    [Guid("9B1DE07C-D5C4-4E33-A310-099BCA42DE1F")]
    [TypeLibType(((short)(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)))]
    public interface ITSSymmetricLayoutInputTailor : ITSGeneralLayoutInputTailor {
        
        #region Properties
        
        /// <summary>
        /// Read-only here, with no setter. A ComImport interface gets no vtable slots from its base
        /// interfaces, so inherited members are declared again in the native order. Inserting,
        /// removing or reordering any member in this file shifts every later slot and makes
        /// early-bound calls reach the wrong native method.
        /// </summary>
        [DispId(1610743808)]
        int ID {
            [DispId(1610743808)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// The double passes straight through; nothing on the managed side checks sign or range. A
        /// zero or negative ratio reaches the native object unchanged, and any rejection can only
        /// come back as an exception from the failed call.
        /// </summary>
        [DispId(1610809344)]
        double componentAspectRatio {
            [DispId(1610809344)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809344)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// The getter and setter share one DispId, because a COM property is a single dispatch id
        /// invoked with a get or put flag. The [In] on the setter marks the value as travelling
        /// only to the native side.
        /// </summary>
        [DispId(1610809346)]
        int componentsConstantColumnSpacing {
            [DispId(1610809346)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809346)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Like the column spacing, this is a plain int with no managed range check, so zero and
        /// negative values are passed on as given.
        /// </summary>
        [DispId(1610809348)]
        int componentsConstantRowSpacing {
            [DispId(1610809348)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809348)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Typed as ITSDisconnectedLayoutStyle with no MarshalAs attribute, so the default
        /// marshaling of that type applies. The same type is used again for the disconnected-nodes
        /// setting under its own DispId.
        /// </summary>
        [DispId(1610809350)]
        ITSDisconnectedLayoutStyle componentsLayoutStyle {
            [DispId(1610809350)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809350)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809352)]
        ITSDisconnectedPackingStyle componentsPackingStyle {
            [DispId(1610809352)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809352)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Unlike the int constant spacings, the proportional spacings are 16-bit. A value above
        /// 32767 needs an explicit cast, which wraps in an unchecked context: (short)40000 becomes
        /// -25536, and that is what the native object receives.
        /// </summary>
        [DispId(1610809354)]
        short componentsProportionalColumnSpacing {
            [DispId(1610809354)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809354)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809356)]
        short componentsProportionalRowSpacing {
            [DispId(1610809356)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809356)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809358)]
        ITSDisconnectedTilingStyle componentsTilingStyle {
            [DispId(1610809358)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809358)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Bool parameters and results in COM interface members default to VARIANT_BOOL marshaling,
        /// so true crosses as -1 and false as 0.
        /// </summary>
        [DispId(1610809360)]
        bool detectComponents {
            [DispId(1610809360)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809360)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809362)]
        bool detectDisconnectedNodes {
            [DispId(1610809362)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809362)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809364)]
        int disconnectedNodesConstantColumnSpacing {
            [DispId(1610809364)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809364)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809366)]
        int disconnectedNodesConstantRowSpacing {
            [DispId(1610809366)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809366)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809368)]
        ITSDisconnectedLayoutStyle disconnectedNodesLayoutStyle {
            [DispId(1610809368)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809368)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809370)]
        ITSDisconnectedPackingStyle disconnectedNodesPackingStyle {
            [DispId(1610809370)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809370)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809372)]
        short disconnectedNodesProportionalColumnSpacing {
            [DispId(1610809372)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809372)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809374)]
        short disconnectedNodesProportionalRowSpacing {
            [DispId(1610809374)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809374)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809376)]
        ITSDisconnectedTilingStyle disconnectedNodesTilingStyle {
            [DispId(1610809376)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809376)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// ITSLabelingQuality is a different type from the ITSLayoutQuality used by quality further
        /// down; the two are separate settings with separate DispIds.
        /// </summary>
        [DispId(1610809378)]
        ITSLabelingQuality labelingQuality {
            [DispId(1610809378)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809378)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Has no setter, so this value can be read but not assigned through this interface.
        /// </summary>
        [DispId(1610809380)]
        ITSLayoutStyle layoutStyle {
            [DispId(1610809380)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        #endregion
        
        /// <summary>
        /// Takes the connector as a COM interface pointer, so the argument must be an object
        /// exposing ITSConnector. The bool result is marshaled as VARIANT_BOOL like the properties.
        /// </summary>
        [DispId(1610809381)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool getConnectorMovable([In()] [MarshalAs(UnmanagedType.Interface)] ITSConnector connector);
        
        /// <summary>
        /// Sets the flag for one connector and returns a bool whose meaning the interface does not
        /// state. Both arguments are [In], so nothing is written back into them.
        /// </summary>
        [DispId(1610809382)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool setConnectorMovable([In()] [MarshalAs(UnmanagedType.Interface)] ITSConnector connector, [In()] bool movable);

        #region Properties
        
        /// <summary>
        /// An int passed through unchanged; like the other spacing settings, it has no managed
        /// range check.
        /// </summary>
        [DispId(1610809383)]
        int multiEdgeSpacing {
            [DispId(1610809383)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809383)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Both accessors marshal the graph as a COM interface pointer. The getter hands back a
        /// runtime callable wrapper for the native graph, and the setter passes the caller's
        /// interface pointer, so the native object refers to that same graph rather than a copy.
        /// </summary>
        [DispId(1610809385)]
        ITSDGraph graph {
            [DispId(1610809385)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [DispId(1610809385)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// staggerComponents and staggerComponentsBy are separate members, a bool and an int, so
        /// setting one does not change the other on the managed side. The same pairing repeats for
        /// disconnected nodes.
        /// </summary>
        [DispId(1610809387)]
        bool staggerComponents {
            [DispId(1610809387)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809387)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809389)]
        int staggerComponentsBy {
            [DispId(1610809389)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809389)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809391)]
        bool staggerDisconnectedNodes {
            [DispId(1610809391)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809391)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809393)]
        int staggerDisconnectedNodesBy {
            [DispId(1610809393)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809393)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809395)]
        bool tileDisconnectedNodesByName {
            [DispId(1610809395)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809395)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610809397)]
        bool undirected {
            [DispId(1610809397)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809397)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        #endregion
        
        /// <summary>
        /// Per-edge getter: the edge crosses as an ITSDEdge interface pointer and the result is a
        /// double. Like every member here, it must stay in native vtable order.
        /// </summary>
        [DispId(1610874880)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double getEdgeDesiredLength([In()] [MarshalAs(UnmanagedType.Interface)] ITSDEdge edge);
        
        /// <summary>
        /// Returns a double rather than void, and the interface does not state what it means.
        /// desiredLength is not checked, so 0.0 or a negative length reaches the native object as
        /// given.
        /// </summary>
        [DispId(1610874881)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double setEdgeDesiredLength([In()] [MarshalAs(UnmanagedType.Interface)] ITSDEdge edge, [In()] double desiredLength);

        #region Properties
        
        [DispId(1610874882)]
        int nodeSpacing {
            [DispId(1610874882)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610874882)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(1610874884)]
        ITSLayoutQuality quality {
            [DispId(1610874884)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610874884)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// A plain int: any 32-bit value, including zero and negatives, can be passed, since there
        /// is no managed check.
        /// </summary>
        [DispId(1610874886)]
        int randomSeed {
            [DispId(1610874886)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610874886)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        #endregion
        
        /// <summary>
        /// Takes no arguments and returns nothing. Because PreserveSig is not applied, a failing
        /// HRESULT from the native call is thrown as an exception instead of being returned.
        /// </summary>
        [DispId(1610874888)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void setAsCurrentLayoutStyle();
    }
}
