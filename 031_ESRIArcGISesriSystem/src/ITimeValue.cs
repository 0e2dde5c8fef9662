/*
 * Declares the base COM interface for time values: a settable time reference, plus projection into
 * another reference or to and from UTC. ITimeInstant redeclares these members slot for slot.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("4ce86e17-e819-4c72-bd98-e55ae59b0317"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport, TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface ITimeValue
    {
        [DispId(0x60010000)]
        ITimeReference TimeReference { [return: MarshalAs(UnmanagedType.Interface)] get; [param: MarshalAs(UnmanagedType.Interface), In] set; }
        void Project([In, MarshalAs(UnmanagedType.Interface)] ITimeReference TimeReference);
        void ProjectToUTC();
        void ProjectFromUTC();
    }
}
