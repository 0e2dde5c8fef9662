/*
 * Exposes two read-write settings through a COM dual interface: a boolean applyStyleDeeply and a
 * drawingFitting mode of type ITSEDrawingFittingMode.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS;

    [ComImport, TypeLibType((TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)), Guid("0C9AA6B3-832C-4D62-B60F-1FD087481EC7")]
    public interface ITSEInteractiveInputTailor
    {
        /// <summary>
        /// The getter and setter share DispId 0x60020000; IDispatch tells them apart by the invoke
        /// kind, not by separate ids.
        /// </summary>
        [DispId(0x60020000)]
        bool applyStyleDeeply { [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020000)][param: In] set; }

        /// <summary>
        /// The id jumps to 0x60020002. IDispatch callers bind by this exact number while vtable
        /// callers depend on declaration order, so neither may change apart from the native type.
        /// </summary>
        [DispId(0x60020002)]
        ITSEDrawingFittingMode drawingFitting { [DispId(0x60020002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020002)][param: In] set; }
    }
}
