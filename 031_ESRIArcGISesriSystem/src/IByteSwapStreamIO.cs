/*
 * Declares a COM interface that reads and writes raw memory tagged with an esriByteSwapDataType,
 * passing the buffer as an unmanaged pointer together with a byte count cb.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("E718734D-D494-4E44-92C8-E2212B4A2F8D")]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
public interface IByteSwapStreamIO
{
/// <summary>
/// pv is passed by value as a pointer, so the caller must keep at least cb bytes of memory
/// allocated at that address for the whole call.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
void Read([In()] esriByteSwapDataType dataType, [Out()] System.IntPtr pv, [In()] System.UInt32 cb, [Out()] out System.UInt32 pcbRead) ;
[MethodImpl(MethodImplOptions.InternalCall)]
void Write([In()] esriByteSwapDataType dataType, [In()] System.IntPtr pv, [In()] System.UInt32 cb, [Out()] out System.UInt32 pcbWritten) ;
}
}
