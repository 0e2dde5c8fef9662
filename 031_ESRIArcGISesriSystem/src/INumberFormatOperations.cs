/*
 * Increment returns a new double and leaves the passed value unchanged, since it goes by value.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [Guid("5EF43B7E-3BC1-4B25-A5C0-08218C75BE06")]
    public interface INumberFormatOperations
    {
        double Increment([In] double Value);
    }
}
