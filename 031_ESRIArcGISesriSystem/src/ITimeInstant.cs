/*
 * Declares the COM interface for a single point in time. Every ITimeValue member is redeclared
 * with new so that the managed view keeps the same vtable slots as the native interface.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("81899ee9-2e12-4e6c-94f1-2ba31d3cdbc5"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport, TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface ITimeInstant : ITimeValue
    {
        new ITimeReference TimeReference { [return: MarshalAs(UnmanagedType.Interface)] get; [param: MarshalAs(UnmanagedType.Interface), In] set; }
        new void Project([In, MarshalAs(UnmanagedType.Interface)] ITimeReference TimeReference);
        new void ProjectToUTC();
        new void ProjectFromUTC();
    }
}
