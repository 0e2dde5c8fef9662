/*
 * Declares a COM interface for a constraint object: a caller can test it against a graph, read its
 * ID, type, priority and value, and fetch or swap its edge, first-node and second-node lists. Each
 * member is a runtime stub, so calls go to the underlying COM object through the dual vtable or,
 * by DispId, through IDispatch.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro.ExtFactoryGx
{
    /// <summary>
    /// Keep members in this order, because early-bound calls on a ComImport interface resolve by
    /// vtable slot, and reordering or inserting members would call the wrong native method.
    /// </summary>
    [ComImport]
    [TypeLibType(((short)(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)))]
    [Guid("B084AA43-33B1-4FC6-B29E-D5DB620C888E")]
    public interface TSHConstraintInfo : TSObject
    {
        [DispId(0x60020000)]
        int ID { [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }

        [DispId(0x60030000)]
        TSConstraintType constraintType { [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }

        /// <summary>
        /// The graph is an optional COM argument passed as an interface pointer; the COM object
        /// decides what omitting it means.
        /// </summary>
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool fulfilled([In, Optional, MarshalAs(UnmanagedType.Interface)] TSDGraph graph);

        /// <summary>
        /// Getter and setter share one DispId, and IDispatch tells them apart by the property-get
        /// versus property-put invoke flag.
        /// </summary>
        [DispId(0x60030002)]
        int priority { [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In, MarshalAs(UnmanagedType.I4)] [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

        [DispId(0x60030004)]
        int value { [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In, MarshalAs(UnmanagedType.I4)] [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TSDList edgeList([In, Optional, MarshalAs(UnmanagedType.Interface)] TSDGraph graph);

        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TSDList firstNodeList([In, Optional, MarshalAs(UnmanagedType.Interface)] TSDGraph graph);
        
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        TSDList secondNodeList([In, Optional, MarshalAs(UnmanagedType.Interface)] TSDGraph graph);
        
        /// <summary>
        /// Unlike the list getters, the replacement list argument here is not optional.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030009)]
        void replaceEdgeList([In, MarshalAs(UnmanagedType.Interface)] TSDList newEdgeList);
        
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void replaceFirstNodeList([In, MarshalAs(UnmanagedType.Interface)] TSDList newFirstNodeList);
        
        [DispId(0x6003000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void replaceSecondNodeList([In, MarshalAs(UnmanagedType.Interface)] TSDList newSecondNodeList);
    }
}
