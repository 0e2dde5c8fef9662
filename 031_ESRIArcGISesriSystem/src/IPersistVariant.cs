/*
 * Imports a COM interface for persistence through an IVariantStream. Load and Save each take the
 * stream as an interface pointer, and ID gives back a UID.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("67A4D651-69E0-11D2-8500-0000F875B9C6"), TypeLibType(TypeLibTypeFlags.FOleAutomation), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IPersistVariant
    {
        /// <summary>
        /// ID is read-only and returns a UID as a COM interface pointer.
        /// </summary>
        [DispId(0x60020000)]
        UID ID
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        void Load([In, MarshalAs(UnmanagedType.Interface)] IVariantStream Stream);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Save([In, MarshalAs(UnmanagedType.Interface)] IVariantStream Stream);
    }
}
