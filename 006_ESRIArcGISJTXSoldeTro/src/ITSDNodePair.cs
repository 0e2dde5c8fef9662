/*
 * Declares the COM interface through which managed code reads a node pair's ID and reads or
 * replaces its two ITSDNode ends. Each member is an internal call the runtime forwards to the
 * underlying COM object, reachable by vtable or by dispatch id.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [ComImport]
    [Guid("77ED4C22-285A-4612-8775-966D068671C4")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSDNodePair : ESRI.ArcGIS.JTX.SoldeTro.ITSObject
    {
        [DispId(1610743808)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743808)] get; }
        /// <summary>
        /// Getter and setter share one dispatch id, because IDispatch tells them apart by invoke
        /// kind. The node crosses in both directions as an interface pointer.
        /// </summary>
        [DispId(1610809344)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDNode firstNode { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809344)] get; [param: In, MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809344)] set; }
        [DispId(1610809346)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDNode secondNode { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809346)] get; [param: In, MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809346)] set; }
    }
}
