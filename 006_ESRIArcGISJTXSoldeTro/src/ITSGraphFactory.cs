/*
 * Declares a native dual COM factory interface whose methods each return a native object as an
 * interface pointer wrapped for managed use: a graph, a graph XML reader or writer, a node, edge
 * or plain list, or an object table.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [ComImport]
    [Guid("2D339ED4-D131-47DB-9C51-A62457202043")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSGraphFactory
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610743808)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSGraph newGraph();
        /// <summary>
        /// fileName is marshalled as a BSTR, and the optional fileName, isUnicode and isCompressed
        /// defaults are compiled into each call site that omits them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743809)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraphXMLReader newGraphXMLReader([In] [MarshalAs(UnmanagedType.BStr)] string fileName = "");
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743810)]
        ITSGraphXMLWriter newGraphXMLWriter([In] [MarshalAs(UnmanagedType.BStr)] string fileName = "", [In] bool isUnicode = false, [In] bool isCompressed = false);
        /// <summary>
        /// The node, edge and plain list methods all return ITSDList, so the compiler cannot tell
        /// the lists apart, and the caller must track which method built a given list.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743811)]
        ITSDList newNodeList();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743812)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList newEdgeList();
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743813)]
        ITSDList newList();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743814)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSObjectTable newObjectTable();
    }
}
