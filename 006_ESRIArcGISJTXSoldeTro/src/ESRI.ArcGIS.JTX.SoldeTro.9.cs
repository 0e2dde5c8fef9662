/*
 * Declares the managed view of a COM dual interface for an edge label, so .NET code can reach the
 * native object through its vtable or late-bound through IDispatch using the DispIds. Although it
 * extends ITSLabel, a ComImport interface's vtable holds only the members listed in it, in listed
 * order, so inherited slots are declared here too and the sequence must not change. Each member is
 * InternalCall with Runtime code type, so the runtime forwards the call to the native object. No
 * member is marked PreserveSig, so a failing HRESULT comes back as a COMException rather than as a
 * return value.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// <para/>
    /// <para><b> Title: ITSEdgeLabel Interface <see cref="T:ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeLabel" /></b></para>
    /// <para><b> Description:</b> Represents an edge label of a graph in the SoldeTro Graph API.</para>
    /// </summary>
    [Guid("78B0A3A9-B1AE-4A56-BE84-08D4488D8E5F"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public interface ITSEdgeLabel : ITSLabel
    {
        #region Properties

        /// <summary>
        /// Occupies the first vtable slot after the IDispatch methods; inserting any member above
        /// it would shift every later slot and make calls land on the wrong native method.
        /// </summary>
        [DispId(1610743808)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743808)] get; }

        #endregion

        #region Methods

        /// <summary>
        /// Twelve type tests follow in a fixed run; like everything in this interface their order
        /// mirrors the native vtable, so they must not be sorted or regrouped.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809344)]
        bool isConnector();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809345)]
        bool isConnectorLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809346)]
        bool isEdge();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809347)]
        bool isEdgeLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809348)]
        bool isGraph();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809349)]
        bool isGraphLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809350)]
        bool isGraphManager();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809351)]
        bool isLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809352)]
        bool isNode();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809353)]
        bool isNodeLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809354)]
        bool isPathEdge();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809355)]
        bool isPathNode();

        /// <summary>
        /// Getter and setter share one DispId, as with every read-write property here, so
        /// late-bound callers reach both through the same id with different invoke flags.
        /// </summary>
        [DispId(1610809356)]
        int userField { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809356)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809356)] [param: In] set; }

        /// <summary>
        /// The value is marshalled as a VARIANT, so a value type, a string or a COM-visible object
        /// can be stored here.
        /// </summary>
        [DispId(1610809358)]
        object userObject { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809358)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809358)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }

        /// <summary>
        /// inOwnCoordSystem is a C# optional parameter: callers that omit it compile in false. The
        /// native interface pointer comes back wrapped in a runtime callable wrapper, and a null
        /// pointer arrives as null.
        /// </summary>
        [DispId(1610874880)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getBoundingRect([In] bool inOwnCoordSystem = false);

        [DispId(1610874881)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSSize getOffset([In] bool inOwnCoordSystem = false);

        [DispId(1610874882)]
        int height { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874882)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874882)] [param: In] set; }

        /// <summary>
        /// The bool is the native method's own result, while a failed HRESULT raises COMException
        /// before any result is seen, so callers need to handle both outcomes.
        /// </summary>
        [DispId(1610874884)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool move([In] int dx, [In] int dy, [In] bool inOwnCoordSystem = false);

        [DispId(1610874885)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool moveTo([In] int x, [In] int y, [In] bool inOwnCoordSystem = false);

        [DispId(1610874886)]
        ITSDGraph graph { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874886)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Crosses as a BSTR: the marshaler allocates one for the setter, and on get copies the
        /// returned BSTR into a managed string and frees it.
        /// </summary>
        [DispId(1610874887)]
        string name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874887)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874887)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Each owner getter returns a different interface kind through its own native call, and
        /// any of them yields null when the native side returns a null pointer, so check the result
        /// before use.
        /// </summary>
        [DispId(1610874889)]
        ITSConnector ownerConnector { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874889)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(1610874890)]
        ITSDEdge ownerEdge { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874890)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(1610874891)]
        ITSDGraph ownerGraph { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874891)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(1610874892)]
        ITSDNode ownerNode { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874892)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Sets both sizes in one call, unlike the separate width and height setters, and reports
        /// through both its bool result and a possible COMException.
        /// </summary>
        [DispId(1610874893)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool resize([In] int width, [In] int height, [In] bool inOwnCoordSystem = false);

        [DispId(1610874894)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool setOffset([In] int offsetX, [In] int offsetY, [In] bool inOwnCoordSystem = false);

        [DispId(1610874895)]
        int x { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874895)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874895)] [param: In] set; }

        [DispId(1610874897)]
        int y { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874897)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874897)] [param: In] set; }

        [DispId(1610874899)]
        int width { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874899)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874899)] [param: In] set; }

        /// <summary>
        /// Typed as short, so the type alone limits values to -32768..32767; an int must be cast
        /// before assignment, and nothing in this declaration narrows the range further.
        /// </summary>
        [DispId(1610940416)]
        short perMilDistanceFromSource { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610940416)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610940416)] [param: In] set; }

        #endregion
    }
}
