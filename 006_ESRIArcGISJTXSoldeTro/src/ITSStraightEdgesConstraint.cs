/*
 * Declares a COM interface that lets managed code manage a layout constraint over a list of edges,
 * with add, remove and clear calls and read access to the list. Each member is forwarded by the
 * runtime to the native object. Members shared with ITSLayoutConstraint are repeated because a
 * ComImport interface gets vtable slots only for what it declares, in declaration order.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// The Guid is the ID the runtime queries the native object for. The dual flags permit both
    /// vtable and IDispatch calls.
    /// </summary>
    [ComImport]
    [Guid("6C8EC463-AB70-468F-A7A5-A4E62F46A41A")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSStraightEdgesConstraint : ITSLayoutConstraint
    {
        [DispId(1610743808)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743808)] get; }
        [DispId(1610809344)]
        string name { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(1610809346)]
        int priority { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)] [param: In] set; }
        [DispId(1610874880)]
        ITSConstraintType type { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874880)] get; }
        /// <summary>
        /// The graph is passed as a COM interface pointer so the native side can check the
        /// constraint against it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874881)]
        bool valid([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);
        /// <summary>
        /// Edges are passed and returned as COM interface pointers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610940416)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDEdge addEdge([In, MarshalAs(UnmanagedType.Interface)] ITSDEdge edge);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610940417)]
        void clear();
        /// <summary>
        /// The list comes back as an ITSDList COM interface.
        /// </summary>
        [DispId(1610940418)]
        ITSDList edgeList { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610940418)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610940419)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDEdge removeEdge([In, MarshalAs(UnmanagedType.Interface)] ITSDEdge edge);
    }
}
