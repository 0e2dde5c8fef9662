/*
 * Declares a dual COM interface of queries. Each method passes one constraint, edge, node,
 * connector or label interface pointer to a COM object and returns a bool, a list, a point, a size
 * or a per-mil interface. It declares no setters. A failing HRESULT reaches the caller as an
 * exception rather than a return value.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro {
    /// <summary>
    /// The GUID is the identifier used when casting a COM object to this interface. FDual with
    /// FDispatchable allows calls through the vtable or late-bound by the DispIds below.
    /// </summary>
    [System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("FBC3C3EC-BA76-4B88-98D3-91DC94B5C032"), System.Runtime.InteropServices.TypeLibType((System.Int16) (System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable))]
    public interface ITSLayoutOutputTailor : ITSObject
    {
        [System.Runtime.InteropServices.DispId(1610743808)]
        int ID { get; }
        /// <summary>
        /// Returns a bool, which COM interop marshals as VARIANT_BOOL by default. The constraint is
        /// passed one way as an interface pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809344)]
        bool fulfilled([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSLayoutConstraint constraint);
        /// <summary>
        /// Returns an ITSDList wrapper for the given edge. A null pointer from the COM object
        /// becomes null here, so test it before iterating.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809345)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSDList getBendPointList([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDEdge edge);
        /// <summary>
        /// The three center methods take different argument types but are distinct COM methods,
        /// each with its own DispId (1610809346 to 1610809348), not overloads of one entry.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809346)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSPoint getNodeCenter([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDNode node);
        [System.Runtime.InteropServices.DispId(1610809347)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSPoint getConnectorCenter([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSConnector connector);
        [System.Runtime.InteropServices.DispId(1610809348)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSPoint getLabelCenter([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSLabel label);
        [System.Runtime.InteropServices.DispId(1610809349)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSSize getNodeSize([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDNode node);
        /// <summary>
        /// Source and target clipping each come in two forms, an ITSPerMil and an ITSPoint. The
        /// four separate methods have DispIds 1610809350 to 1610809353.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809350)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSPerMil getSourceClippingPerMil([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDEdge edge);
        [System.Runtime.InteropServices.DispId(1610809351)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSPoint getSourceClippingPoint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDEdge edge);
        [System.Runtime.InteropServices.DispId(1610809352)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSPerMil getTargetClippingPerMil([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDEdge edge);
        [System.Runtime.InteropServices.DispId(1610809353)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSPoint getTargetClippingPoint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDEdge edge);
    }

}
