/*
 * Declares a COM interface that describes a toolbar: its name, caption and item count. GetItemInfo
 * fills a caller-supplied IItemDef for a given position rather than returning one.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("61b318f0-cda0-11d1-b9a8-080009ee4e51"), TypeLibType(TypeLibTypeFlags.FOleAutomation), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface IToolBarDef
    {
        [DispId(0x60010000)]
        int ItemCount { get; }
        void GetItemInfo([In] int pos, [In, MarshalAs(UnmanagedType.Interface)] IItemDef itemDef);
        [DispId(0x60010002)]
        string Name { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(0x60010003)]
        string Caption { [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
