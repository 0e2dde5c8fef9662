/*
 * Declares a COM interface that converts an ITime between this reference and another, or to and
 * from UTC. Each method returns nothing, so it acts on the passed object.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("f6cba4a3-bc48-47bc-9f15-2a561b9e6c71"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport, TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface ITimeReference
    {
        void Project([In, MarshalAs(UnmanagedType.Interface)] ITime Time, [In, MarshalAs(UnmanagedType.Interface)] ITimeReference otherTimeReference);
        void ProjectToUTC([In, MarshalAs(UnmanagedType.Interface)] ITime Time);
        void ProjectFromUTC([In, MarshalAs(UnmanagedType.Interface)] ITime Time);
    }
}
