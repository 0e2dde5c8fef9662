/*
 * Declares a COM item that stands for several entries. It has name, caption, message and help data
 * for the whole item, and an OnPopup call that takes a hook as IDispatch and returns an int. It
 * also has caption, bitmap, click, checked and enabled members for each index. Order matters
 * because calls bind by vtable slot.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("AF948931-11D1-11D2-94B4-080009EEBECB")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IMultiItem
    {
        [DispId(1610678272)]
        string Name { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(1610678273)]
        string Caption { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(1610678274)]
        string Message { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(1610678275)]
        string HelpFile { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(1610678276)]
        int HelpContextID { get; }
        int OnPopup([In, MarshalAs(UnmanagedType.IDispatch)] object Hook);
        /// <summary>
        /// C# allows one indexer per parameter list, so only the caption is an indexer, named
        /// ItemCaption; the other per-index getters stay get_ methods.
        /// </summary>
        [IndexerName("ItemCaption")]
        [DispId(1610678278)]
        string this[[In] int Index] { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: ComAliasName("ESRI.ArcGIS.esriSystem.OLE_HANDLE")]
        int get_ItemBitmap([In] int Index);

        void OnItemClick([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool get_ItemChecked([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool get_ItemEnabled([In] int Index);
    }
}
