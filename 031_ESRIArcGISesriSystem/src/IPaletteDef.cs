/*
 * Imports a COM interface that describes a palette by caption, name and item count. It reads
 * single items through GetItemInfo into an object the caller supplies.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("1DB60DBD-AB2B-4D46-A2EE-F2FA3C5B55FB"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IPaletteDef
    {
        [DispId(0x60020000)]
        string Caption
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        [DispId(0x60020001)]
        string Name
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        [DispId(0x60020002)]
        int ItemCount
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// This method has no return value and no out parameter, so the item data for pos can reach
        /// the caller only through the itemDef object it passes in. A caller reading every item
        /// loops pos against ItemCount.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetItemInfo([In] int pos, [In, MarshalAs(UnmanagedType.Interface)] IItemDef itemDef);
    }
}
