/*
 * Represents something by name: NameString gives its string form, and Open returns an object as a
 * raw IUnknown, typed object.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [Guid("4BA33331-D55F-11D1-8882-0000F877762D")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IName
    {
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object Open();
        string NameString { [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
