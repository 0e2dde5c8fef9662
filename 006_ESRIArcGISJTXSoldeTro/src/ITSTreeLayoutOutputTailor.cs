/*
 * Declares a COM interface that answers, through the unmanaged server, whether a given node is a
 * root node or a given edge is a tree edge.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("CE4CC639-F458-44A6-84A9-8C029C4053C5")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ITSTreeLayoutOutputTailor : ITSObject
    {
        [DispId(0x60020000)]
        int ID
        {
            [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)]
            get;
        }

        /// <summary>
        /// The node goes in as a COM interface pointer, and the answer comes back as a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        bool isRootNode([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)]
        bool isTreeEdge([In, MarshalAs(UnmanagedType.Interface)] ITSDEdge edge);
    }
}
