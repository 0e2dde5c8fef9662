/*
 * Declares a COM interface that lets managed code read and edit a layout constraint over a list of
 * nodes; each call is passed by the runtime to the native object and does not run in .NET. The
 * members inherited from ITSLayoutConstraint appear again because a ComImport interface gets
 * vtable slots only for the members it declares itself.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// The Guid is the interface ID that the runtime requests from the native object on a cast. The
    /// dual flags allow both vtable calls and late-bound IDispatch calls by DispId.
    /// </summary>
    [ComImport]
    [Guid("C2A0DA39-A9C1-41FF-96A3-1BBE03AB03DC")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSSingleNodeListLayoutConstraint : ITSLayoutConstraint
    {
        /// <summary>
        /// Keep the declaration order unchanged, because the vtable slots follow it, and moving a
        /// member would route calls to the wrong native method.
        /// </summary>
        [DispId(1610743808)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743808)] get; }
        /// <summary>
        /// The name is marshalled as a BSTR in both directions and converted to and from a .NET
        /// string at the boundary.
        /// </summary>
        [DispId(1610809344)]
        string name { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(1610809346)]
        int priority { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)] [param: In] set; }
        [DispId(1610874880)]
        ITSConstraintType type { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874880)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610874881)]
        bool valid([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);
        /// <summary>
        /// The node is passed in, and the result is returned, as a COM interface pointer rather
        /// than as a managed object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610940416)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode addNode([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610940417)]
        void clear();
        [DispId(1610940418)]
        ITSDList nodeList { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610940418)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610940419)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode removeNode([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
    }
}
