/*
 * Declares a COM dual interface for finding graph objects under a point or inside a rectangle; no
 * managed code implements it, and the runtime forwards each call to the native object. Most point
 * queries come in two forms: a build...ListAt method that returns an ITSDList, and a ...At method
 * that returns one object typed by its kind. Both forms take the same point, optional start graph
 * and deep flag. The rectangle query returns nothing and instead takes one optional list per
 * object kind. graphAt has no list form and no deep flag, and a single boolean property ends the
 * member list.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS;

    /// <summary>
    /// The Guid is the interface ID the runtime requests when casting a COM object to this type, so
    /// it has to match the native definition. FDual with FDispatchable lets the same members be
    /// called either by vtable slot or through IDispatch by DispId.
    /// </summary>
    [Guid("A3E55739-860E-4549-8CE4-F2330B2E4C95"), ComImport, TypeLibType((TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable))]
    public interface ITSEHitTesting
    {
        /// <summary>
        /// DispIds count up from 0x60020000 in declaration order, and for a dual interface the
        /// declaration order also fixes the vtable slots, so inserting, removing or reordering
        /// members here breaks calls into the native object. The deep = true default is written
        /// into metadata, so a caller that omits it passes true.
        /// </summary>
        [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildConnectorLabelListAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        /// <summary>
        /// The ten list methods differ only in the kind of object they collect; their parameters
        /// and the marshaling of those parameters are identical.
        /// </summary>
        [DispId(0x60020001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildConnectorListAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildEdgeLabelListAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildEdgeListAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x60020004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildGraphLabelListAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x60020005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildGraphObjectListAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x60020006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildNodeLabelListAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x60020007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildNodeListAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x60020008), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildPathEdgeListAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x60020009), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildPathNodeListAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        /// <summary>
        /// Unlike the point queries, deep is given as Optional with DefaultParameterValue(true)
        /// rather than as a C# default, which stores the same true default in metadata. With a void
        /// return, anything the call produces can only come back through the ITSDList objects
        /// handed in, and each of the nine lists may be omitted independently.
        /// </summary>
        [DispId(0x6002000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void findObjectsIntersectingRect([MarshalAs(UnmanagedType.Interface), In] ITSRect rectangle, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In, Optional, DefaultParameterValue(true)] bool deep, [MarshalAs(UnmanagedType.Interface), In, Optional] ITSDList nodeList, [MarshalAs(UnmanagedType.Interface), In, Optional] ITSDList edgeList, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSDList connectorList, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSDList graphLabelList, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSDList nodeLabelList, [MarshalAs(UnmanagedType.Interface), In, Optional] ITSDList edgeLabelList, [MarshalAs(UnmanagedType.Interface), In, Optional] ITSDList connectorLabelList, [MarshalAs(UnmanagedType.Interface), In, Optional] ITSDList pathNodeList, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSDList pathEdgeList);
        /// <summary>
        /// From here on, each single-object query returns a specific interface per kind, such as
        /// ITSEConnector, instead of an ITSDList, marshaled as an interface pointer like the lists.
        /// </summary>
        [DispId(0x6002000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEConnector connectorAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x6002000c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEConnectorLabel connectorLabelAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x6002000d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEEdge edgeAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x6002000e), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEEdgeLabel edgeLabelAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        /// <summary>
        /// Alone among the point queries, graphAt takes no deep parameter, so a call supplies only
        /// the point and, optionally, a start graph.
        /// </summary>
        [DispId(0x6002000f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEGraph graphAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph);
        [DispId(0x60020010), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEGraphLabel graphLabelAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        /// <summary>
        /// graphObjectAt returns the general ITSGraphObject type rather than one kind, in the same
        /// way that buildGraphObjectListAt is the untyped list query.
        /// </summary>
        [DispId(0x60020011), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraphObject graphObjectAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x60020012), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSENode nodeAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x60020013), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSENodeLabel nodeLabelAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x60020014), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSPEdge pathEdgeAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);
        [DispId(0x60020015), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSPNode pathNodeAt([MarshalAs(UnmanagedType.Interface), In] ITSPoint point, [MarshalAs(UnmanagedType.Interface), Optional, In] ITSEGraph startGraph, [In] bool deep = true);

        /// <summary>
        /// The getter and setter share DispId 0x60020016; IDispatch tells reading from writing by
        /// the invoke kind, not by a separate id. The [param: In] on the setter marks the new value
        /// as passed only into the native side.
        /// </summary>
        [DispId(0x60020016)]
        bool useGraphViewHitTesting { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020016)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020016)][param: In] set; }
    }
}
