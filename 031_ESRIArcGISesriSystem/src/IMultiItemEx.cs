/*
 * Adds a message, help file and help context ID for each index, in parallel with IMultiItem's
 * whole-item Message, HelpFile and HelpContextID.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("1E29F387-F77A-42CC-AD58-5FB1F5F8E11D")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    public interface IMultiItemEx
    {
        [IndexerName("ItemMessage")]
        [DispId(1610678272)]
        string this[[In] int Index] { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_ItemHelpFile([In] int Index);
        int get_ItemHelpContextID([In] int Index);
    }
}
