/*
 * Declares the managed side of the COM dual interface for a graph edge, typed against ITSGraph and
 * ITSNode rather than the ITSDGraph and ITSDNode types used by the label and constraint
 * interfaces. An edge is attached to a node pair through connect, with disconnect as its
 * counterpart. connected and disconnected query that state, and sourceNode, targetNode, ownerGraph
 * and nearestCommonGraph read related objects. An edge can also carry a child ITSGraph, set with
 * setChildGraph and read through childGraph and hasChildGraph. As with the other interop
 * interfaces, member order matches the native vtable and must be kept, including members shared
 * with ITSEdge.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// <para/>
    /// <para><b> Title: ITSGEdge Interface <see cref="T:ESRI.ArcGIS.JTX.SoldeTro.ITSGEdge" /></b></para>
    /// <para><b> Description:</b> Represents an edge of a graph in the SoldeTro Graph API.</para>
    /// </summary>
    [Guid("80A81E4E-4160-4A1A-963A-1472E3A93ED6"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public interface ITSGEdge : ITSEdge
    {
        #region Properties

        /// <summary>
        /// Sits first after the IDispatch slots; adding a member above it would shift every later
        /// vtable slot.
        /// </summary>
        [DispId(1610743808)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743808)] get; }

        #endregion

        #region Methods

        [DispId(1610809344)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool isConnector();

        /// <summary>
        /// Attribute order varies between these methods with no effect; only member order and
        /// DispIds matter to callers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809345)]
        bool isConnectorLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809346)]
        bool isEdge();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809347)]
        bool isEdgeLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809348)]
        bool isGraph();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809349)]
        bool isGraphLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809350)]
        bool isGraphManager();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809351)]
        bool isLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809352)]
        bool isNode();

        [DispId(1610809353)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool isNodeLabel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809354)]
        bool isPathEdge();

        [DispId(1610809355)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool isPathNode();

        [DispId(1610809356)]
        int userField { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809356)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809356)] [param: In] set; }

        /// <summary>
        /// Marshalled as a VARIANT; assigning null sends VT_EMPTY to the native side.
        /// </summary>
        [DispId(1610809358)]
        object userObject { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809358)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809358)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }

        /// <summary>
        /// hasChildGraph, setChildGraph and childGraph are separate native calls; checking
        /// hasChildGraph first avoids relying on how childGraph reports a missing child.
        /// </summary>
        [DispId(1610874880)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool hasChildGraph();

        /// <summary>
        /// A null childGraph is passed as a null interface pointer; the bool gives the native
        /// result, and a failed HRESULT raises COMException.
        /// </summary>
        [DispId(1610874881)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool setChildGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph childGraph);

        [DispId(1610874882)]
        ITSGraph childGraph { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874882)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Takes both end nodes in one call; either argument may be null, which crosses as a null
        /// interface pointer.
        /// </summary>
        [DispId(1610940416)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool connect([In, MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [In, MarshalAs(UnmanagedType.Interface)] ITSNode targetNode);

        /// <summary>
        /// connected and disconnected are distinct native queries with their own DispIds; this
        /// declaration does not make one the negation of the other.
        /// </summary>
        [DispId(1610940417)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool connected();

        [DispId(1610940418)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool disconnect();

        [DispId(1610940419)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool disconnected();

        /// <summary>
        /// undirected is optional and defaults to false for callers that omit it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610940420)]
        bool isMultiEdge([In] bool undirected = false);

        [DispId(1610940421)]
        string name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610940421)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610940421)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Read-only; a null pointer from the native side arrives as null.
        /// </summary>
        [DispId(1610940423)]
        ITSGraph nearestCommonGraph { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610940423)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(1610940424)]
        ITSGraph ownerGraph { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610940424)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(1610940425)]
        ITSNode sourceNode { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610940425)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(1610940426)]
        ITSNode targetNode { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610940426)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Exposed as a read-only property, whereas the similar query hidden is a method called
        /// with parentheses.
        /// </summary>
        [DispId(1610940427)]
        bool reflexive { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610940427)] get; }

        /// <summary>
        /// inOwnCoordSystem defaults to false when omitted; the rectangle returns as an interface
        /// wrapper.
        /// </summary>
        [DispId(1611005952)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getBoundingRect([In] bool inOwnCoordSystem = false);

        /// <summary>
        /// Last vtable slot in this interface, so a new member can only be appended after it
        /// without shifting existing slots.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1611005953)]
        bool hidden();

        #endregion
    }
}
