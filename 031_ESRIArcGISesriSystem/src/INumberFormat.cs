/*
 * Converts a double to its string form and back, with strings passed as COM BSTRs.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    [Guid("7E4F470D-8E54-11D2-AAD8-000000000000")]
    public interface INumberFormat
    {
        [return: MarshalAs(UnmanagedType.BStr)]
        string ValueToString([In] double Value);
        double StringToValue([In, MarshalAs(UnmanagedType.BStr)] string str);
    }
}
