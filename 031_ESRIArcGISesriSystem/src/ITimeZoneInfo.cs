/*
 * Declares a COM interface for year-specific time zone rules: get_DynamicRule reads one back by
 * year, and AddDynamicRule supplies another.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("0f8fd6ab-ce6d-4bb2-a5ef-2f6035e304c5"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation), ComImport]
    public interface ITimeZoneInfo
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        ITimeZoneRule get_DynamicRule([In] int Year);
        void AddDynamicRule([In, MarshalAs(UnmanagedType.Interface)] ITimeZoneRule DynamicRule);
    }
}
