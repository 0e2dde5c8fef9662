/*
 * Imports a COM interface, called through its IUnknown vtable, whose one method receives an
 * IPropertySet as a COM interface pointer and returns nothing.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FOleAutomation), Guid("30FA4757-A2F3-4D11-B944-059AAD5C3991"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IObjectConstruct
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Construct([In, MarshalAs(UnmanagedType.Interface)] IPropertySet props);
    }
}
