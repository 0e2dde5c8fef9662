/*
 * Describes a COM menu by name, caption and item count, and reports each item by position.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("58E2C6A1-CD8D-11D1-91A7-0080C718DF97")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IMenuDef
    {
        [DispId(1610678272)]
        int ItemCount { get; }
        /// <summary>
        /// Returns nothing, because the caller supplies the IItemDef object and the callee writes
        /// the item's details into it.
        /// </summary>
        void GetItemInfo([In] int pos, [In, MarshalAs(UnmanagedType.Interface)] IItemDef itemDef);
        [DispId(1610678274)]
        string Name { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(1610678275)]
        string Caption { [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
