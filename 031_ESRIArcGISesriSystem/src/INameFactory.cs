/*
 * Turns name strings into IName objects. It packs an IEnumName of names into a VARIANT, which
 * UnpackageNames turns back into an enumeration.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("51AD0A33-C607-11D2-9F23-00C04F6BC69E")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface INameFactory
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        IName Create([In, MarshalAs(UnmanagedType.BStr)] string NameString);
        [return: MarshalAs(UnmanagedType.Struct)]
        object PackageNames([In, MarshalAs(UnmanagedType.Interface)] IEnumName names);
        /// <summary>
        /// bytesArray is taken by ref and marshaled as a VARIANT, the same form that PackageNames
        /// returns.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        IEnumName UnpackageNames([In, MarshalAs(UnmanagedType.Struct)] ref object bytesArray);
    }
}
