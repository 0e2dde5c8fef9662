/*
 * Extends ITSELayoutCmd with an init call that takes a graph manager, layout input data and a
 * layout style, plus two properties, one of them write-only. Being ComImport, it has no managed
 * code, and each member is forwarded to the COM object.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS;

    [Guid("C8A41AA3-B422-4423-983A-3904F30339EE"), ComImport, TypeLibType((TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable))]
    public interface ITSEIncrementalLayoutCmd : ITSELayoutCmd
    {
        /// <summary>
        /// The derived interface's DispIds start a new range at 0x60030000, separate from the base
        /// interface's ids. When the style argument is omitted, it defaults to ITS_UNKNOWN_STYLE.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void init([MarshalAs(UnmanagedType.Interface), In] ITSEGraphManager graphManager, [MarshalAs(UnmanagedType.Interface), In] ITSServiceInputData layoutInputData, [In] ITSLayoutStyle style = ITSLayoutStyle.ITS_UNKNOWN_STYLE);

        [DispId(0x60030001)]
        bool fitInWindowAfterLayout { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030001)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030001)][param: In] set; }

        /// <summary>
        /// Only a setter is declared, so the display graph can be assigned but not read back
        /// through this interface.
        /// </summary>
        [DispId(0x60030003)]
        ITSEGraph mainDisplayGraph { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)][param: In, MarshalAs(UnmanagedType.Interface)] set; }
    }
}
