/*
 * Imports a COM interface, called through its IUnknown vtable, whose one method receives an
 * IPropertySet as a COM interface pointer and returns nothing.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation), Guid("D641F414-1004-4E73-9386-F6EA543E2D95")]
    public interface IObjectUpdate
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Update([In, MarshalAs(UnmanagedType.Interface)] IPropertySet props);
    }
}
