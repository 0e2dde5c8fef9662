/*
 * Declares a command interface whose init takes a path edge and an x, y position. createOnEdge is
 * sent as false unless the caller passes true.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [ComImport]
    [Guid("B3385FC7-2D06-4360-A5A5-A2A0A2C6F692")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSEAddBendCmd : ESRI.ArcGIS.JTX.SoldeTro.ITSECommand
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809344)]
        void init([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSPEdge pathEdge, [In] int x, [In] int y, [In] bool createOnEdge = false);
    }
}
