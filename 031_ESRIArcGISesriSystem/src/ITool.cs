/*
 * Declares the COM callback interface for an interactive tool: mouse, double-click and key events
 * with button or shift state and coordinates, a context menu hook, redraw and deactivation.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("2a6b0172-4ed2-11d0-98be-00805f7ced21"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation), ComImport]
    public interface ITool
    {
        void OnMouseDown([In] int button, [In] int shift, [In] int X, [In] int Y);
        void OnMouseMove([In] int button, [In] int shift, [In] int X, [In] int Y);
        void OnMouseUp([In] int button, [In] int shift, [In] int X, [In] int Y);
        void OnDblClick();
        void OnKeyDown([In] int keyCode, [In] int shift);
        void OnKeyUp([In] int keyCode, [In] int shift);
        bool OnContextMenu([In] int X, [In] int Y);
        /// <summary>
        /// The device context handle is passed as a 32-bit int under the OLE_HANDLE alias.
        /// </summary>
        void Refresh([In, ComAliasName("ESRI.ArcGIS.esriSystem.OLE_HANDLE")] int hdc);
        bool Deactivate();
    }
}
