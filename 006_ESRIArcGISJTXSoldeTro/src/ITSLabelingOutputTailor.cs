/*
 * Declares the COM contract for reading labeling results. getCenter queries one label, takes an
 * ITSPoint that the caller supplies and reports a bool.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("1CF1F5D6-4E50-4D13-8022-FD5910CA9A72"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ITSLabelingOutputTailor : ITSObject
    {
        /// <summary>
        /// ID comes first so that the ITSObject slot stays at the head of the vtable.
        /// </summary>
        [DispId(0x60020000)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020000)] get; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)]
        bool getCenter([In, MarshalAs(UnmanagedType.Interface)] ITSLabel label, [In, MarshalAs(UnmanagedType.Interface)] ITSPoint center);
    }
}
