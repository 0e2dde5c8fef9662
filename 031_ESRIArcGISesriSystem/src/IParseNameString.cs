/*
 * Imports a COM interface for name strings. CanParse returns a bool for a BSTR string, and Parse
 * turns such a string into an IName interface pointer, with both calls going straight to the COM
 * object.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("DB1ECCBF-C6C6-11D2-9F24-00C04F6BC69E"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IParseNameString
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool CanParse([In, MarshalAs(UnmanagedType.BStr)] string NameString);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IName Parse([In, MarshalAs(UnmanagedType.BStr)] string NameString);
    }
}
