/*
 * Imports a COM interface whose single Validate method takes an IPropertySet interface pointer and
 * reports nothing back except through COM errors.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FOleAutomation), Guid("55446BEB-10CA-40A4-9F40-261CA4A7F35A"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IObjectValidate
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Validate([In, MarshalAs(UnmanagedType.Interface)] IPropertySet props);
    }
}
