/*
 * Declares a COM dual interface, callable through its vtable or through dispatch IDs, with a
 * read-only ID and an apply method that takes service input and output data.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("0BFBCBCD-1D85-407E-B9FF-255DC1C333D7"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ITSApplyLayoutResults : ITSObject
    {
        [DispId(0x60020000)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)] get; }

        /// <summary>
        /// Both arguments pass inward only, as COM interface pointers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        void apply([In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData inputData, [In, MarshalAs(UnmanagedType.Interface)] ITSServiceOutputData outputData);
    }
}
