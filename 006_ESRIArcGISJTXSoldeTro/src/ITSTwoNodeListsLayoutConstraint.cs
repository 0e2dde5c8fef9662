/*
 * Declares a COM interface for a layout constraint built from two lists of nodes, with a name, a
 * priority, a read-only type and a validity check against a graph. Each list has its own add,
 * remove and clear methods, and each can be read back as an ITSDList. Every member is an
 * InternalCall stub handled by the unmanaged server, so the interface only fixes identity, member
 * order, DispIds and marshaling.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("ACC3678E-66E7-428F-84B4-B78048420761")]
    [ComImport]
    public interface ITSTwoNodeListsLayoutConstraint : ITSLayoutConstraint
    {
        [DispId(0x60020000)]
        int ID
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)]
            get;
        }

        /// <summary>
        /// The name crosses as a BSTR in both directions, so the string is converted at each call
        /// rather than shared with the server.
        /// </summary>
        [DispId(0x60030000)]
        string name
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [DispId(0x60030002)]
        int priority
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
            set;
        }

        /// <summary>
        /// The type can only be read; this interface has no way to set it.
        /// </summary>
        [DispId(0x60040000)]
        ITSConstraintType type
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040000)]
            get;
        }

        /// <summary>
        /// The graph to check against is passed in on each call, so the constraint holds no graph
        /// reference of its own through this interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040001)]
        bool valid([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);
        /// <summary>
        /// Each list is changed one node at a time, and the node returned comes from the server,
        /// not from managed code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode addNodeToFirstList([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode addNodeToSecondList([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050002)]
        void clearFirstList();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050003)]
        void clearSecondList();
        /// <summary>
        /// The list getters have no setter, so the lists are changed only through the add, remove
        /// and clear methods.
        /// </summary>
        [DispId(0x60050004)]
        ITSDList firstNodeList
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050004)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [DispId(0x60050005)]
        ITSDList secondNodeList
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050005)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Removal mirrors addition: one node per call, with a node reference returned from the
        /// server.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050006)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode removeNodeFromFirstList([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode removeNodeFromSecondList([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
    }
}
