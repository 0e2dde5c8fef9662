/*
 * Reports for each index whether that entry of a multi-item is a separator, through a bool indexer
 * exposed under the name Separator.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("5398CEE2-0A8E-4BDF-AF26-77C9AF2EBC63")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    public interface IMultiItemSeparator
    {
        [IndexerName("Separator")]
        [DispId(1610678272)]
        bool this[[In] int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]get; }
    }
}
