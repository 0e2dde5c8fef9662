/*
 * Declares a command that links a source node to a target node, optionally through specific
 * connectors, and exposes the resulting createdEdge.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [ComImport]
    [Guid("6A401538-B263-4B6C-AEAC-54A3B84CCC13")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSEAddEdgeCmd : ESRI.ArcGIS.JTX.SoldeTro.ITSECommand
    {
        /// <summary>
        /// Omitted connectors are sent as null because they are optional interface parameters
        /// without defaults. selectNewEdge is sent as true unless the caller passes false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809344)]
        void init([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSENode sourceNode, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSENode targetNode, [Optional, In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEConnector sourceConnector, [Optional, In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEConnector targetConnector, [In] bool selectNewEdge = true);
        [DispId(1610809345)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEEdge createdEdge { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809345)] get; }
    }
}
