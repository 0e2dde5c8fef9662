/*
 * Declares a write-side COM collection of IGPParameterInfo items, with append, insert at a
 * position, removal by position and clearing. It has no count or item accessor, so nothing can be
 * read back through it.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [Guid("0785EAB1-F0F7-4CF7-A813-2E67612B0FE4")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IGPParameterInfos {
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Add([In(), MarshalAs(UnmanagedType.Interface)] IGPParameterInfo pParmInfo);

        /// <summary>
        /// Index is a 32-bit signed int passed by value. If the native side rejects an index with a
        /// failing HRESULT, the runtime throws instead of returning.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Insert([In()] int Index, [In(), MarshalAs(UnmanagedType.Interface)] IGPParameterInfo pParmInfo);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([In()] int Index);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RemoveAll();
    }
}
