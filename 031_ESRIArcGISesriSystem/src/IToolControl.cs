/*
 * Declares a COM interface for a toolbar-hosted control. It exposes the window handle as an
 * OLE_HANDLE int, a focus call that takes an ICompletionNotify, and a boolean drop check by
 * toolbar type.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("e2287753-940f-11d0-835b-080009b996cc"), TypeLibType(TypeLibTypeFlags.FOleAutomation), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IToolControl
    {
        [ComAliasName("ESRI.ArcGIS.esriSystem.OLE_HANDLE"), DispId(0x60010000)]
        int hWnd { [return: ComAliasName("ESRI.ArcGIS.esriSystem.OLE_HANDLE")] get; }
        void OnFocus([In, MarshalAs(UnmanagedType.Interface)] ICompletionNotify complete);
        bool OnDrop([In] esriCmdBarType barType);
    }
}
