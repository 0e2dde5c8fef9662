/*
 * Declares the COM contract for preparing the input of a labeling run. A caller binds an ITSDGraph
 * and an ITSLabelingQuality level. It then reads or overrides per-label settings: edge
 * associations, fixed flags, node orientations and label regions. setAsCurrentOperation completes
 * the set of calls. Every member is forwarded to the underlying COM object through a dual
 * interface, so it can be reached by vtable slot or by its DispId.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the interface ID that is queried for when a COM object is cast to this type, so
    /// it must match the native type library.
    /// </summary>
    [ComImport, Guid("A7239586-802D-4306-9CE4-1EB1DA73A1EB"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ITSLabelingInputTailor : ITSGeneralOperationInputTailor
    {
        /// <summary>
        /// ID is redeclared from the base chain ahead of the interface's own members because a
        /// ComImport interface maps members to vtable slots in declaration order. Moving or
        /// dropping it shifts every later slot.
        /// </summary>
        [DispId(0x60020000)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020000)] get; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040000)]
        ITSLabelAssociation getEdgeLabelAssociation([In, MarshalAs(UnmanagedType.Interface)] ITSEdgeLabel label);
        /// <summary>
        /// The setter returns an ITSLabelAssociation rather than void. What that value holds is
        /// decided by the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040001)]
        ITSLabelAssociation setEdgeLabelAssociation([In, MarshalAs(UnmanagedType.Interface)] ITSEdgeLabel label, [In] ITSLabelAssociation association);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040002)]
        bool getLabelFixed([In, MarshalAs(UnmanagedType.Interface)] ITSLabel label);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040003)]
        bool setLabelFixed([In, MarshalAs(UnmanagedType.Interface)] ITSLabel label, [In] bool @fixed);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040004)]
        ITSLabelOrientation getNodeLabelOrientation([In, MarshalAs(UnmanagedType.Interface)] ITSNodeLabel label);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040005)]
        ITSLabelOrientation setNodeLabelOrientation([In, MarshalAs(UnmanagedType.Interface)] ITSNodeLabel label, [In] ITSLabelOrientation orientation);
        /// <summary>
        /// The get and set accessors share one DispId, and IDispatch callers choose between them
        /// through the invoke flags. The graph crosses as a COM interface pointer in both
        /// directions.
        /// </summary>
        [DispId(0x60040006)]
        ITSDGraph graph { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040006)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040006)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        /// <summary>
        /// quality is the ITSLabelingQuality enum, so it crosses COM as its integer value, for
        /// example 2 for proof.
        /// </summary>
        [DispId(0x60040008)]
        ITSLabelingQuality quality { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040008)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040008)] [param: In] set; }
        /// <summary>
        /// getLabelRegion and getLabelFixed accept any ITSLabel. Writing a region, however, needs
        /// the setter that matches the label's kind, and there are four of them: connector, graph,
        /// edge and node.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6004000a)]
        ITSLabelRegion getLabelRegion([In, MarshalAs(UnmanagedType.Interface)] ITSLabel label);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6004000b)]
        ITSLabelRegion setConnectorLabelRegion([In, MarshalAs(UnmanagedType.Interface)] ITSConnectorLabel label, [In] ITSLabelRegion region);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6004000c)]
        ITSLabelRegion setGraphLabelRegion([In, MarshalAs(UnmanagedType.Interface)] ITSGraphLabel label, [In] ITSLabelRegion region);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6004000d)]
        ITSLabelRegion setEdgeLabelRegion([In, MarshalAs(UnmanagedType.Interface)] ITSEdgeLabel label, [In] ITSLabelRegion region);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6004000e)]
        ITSLabelRegion setNodeLabelRegion([In, MarshalAs(UnmanagedType.Interface)] ITSNodeLabel label, [In] ITSLabelRegion region);
        /// <summary>
        /// Takes no arguments and returns nothing, so any effect it has is held only in the COM
        /// object's state.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6004000f)]
        void setAsCurrentOperation();
    }
}
