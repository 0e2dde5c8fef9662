/*
 * Holds a COM message that can be set from an HRESULT and its IErrorInfo, and written to or read
 * back from an IStream as XML.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("E4E5591D-C47E-4A2D-856E-8A1847547A97")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IMessage
    {
        void SetError([In] int hresult, [In, MarshalAs(UnmanagedType.Interface)] IErrorInfo pErrorInfo);
        void ReadXML([In, MarshalAs(UnmanagedType.Interface)] IStream Stream);
        void WriteXML([In, MarshalAs(UnmanagedType.Interface)] IStream Stream);
    }
}
