/*
 * Moves a memory blob stream's contents to and from a COM VARIANT. UnmanagedType.Struct marshals
 * each object parameter as a VARIANT, out on export and in on import.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("68F0AB65-E2B7-40D8-AA3B-3B7764607DD3")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [ComImport()]
    public interface IMemoryBlobStreamVariant
    {
        void ExportToVariant([Out, MarshalAs(UnmanagedType.Struct)] out object Value);
        void ImportFromVariant([In, MarshalAs(UnmanagedType.Struct)] object Value);
    }
}
