/*
 * Declares a COM stream interface that extends IStream with saving to and loading from a named
 * file. Each member is an InternalCall stub with no managed body, so the runtime forwards each
 * call through the COM object's vtable. Because the interface is IUnknown-based, slot order
 * follows declaration order. The inherited stream methods are therefore redeclared with new ahead
 * of SaveToFile and LoadFromFile so that they keep the leading slots. Reordering any of them would
 * call the wrong native method. Since PreserveSig is not set, a failing HRESULT surfaces as an
 * exception rather than a return value.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("BC92995E-E736-11D0-9A93-080009EC734B")]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
public interface IBlobStream:IStream
{
[MethodImpl(MethodImplOptions.InternalCall)]
new void RemoteRead([Out()] out System.Byte pv, [In()] System.UInt32 cb, [Out()] out System.UInt32 pcbRead) ;
[MethodImpl(MethodImplOptions.InternalCall)]
new void RemoteWrite([In()] ref System.Byte pv, [In()] System.UInt32 cb, [Out()] out System.UInt32 pcbWritten) ;
[MethodImpl(MethodImplOptions.InternalCall)]
new void RemoteSeek([In()] _LARGE_INTEGER dlibMove, [In()] System.UInt32 dwOrigin, [Out()] out _ULARGE_INTEGER plibNewPosition) ;
[MethodImpl(MethodImplOptions.InternalCall)]
new void SetSize([In()] _ULARGE_INTEGER libNewSize) ;
[MethodImpl(MethodImplOptions.InternalCall)]
new void RemoteCopyTo([In(), MarshalAs(UnmanagedType.Interface)] IStream pstm, [In()] _ULARGE_INTEGER cb, [Out()] out _ULARGE_INTEGER pcbRead, [Out()] out _ULARGE_INTEGER pcbWritten) ;
[MethodImpl(MethodImplOptions.InternalCall)]
new void Commit([In()] System.UInt32 grfCommitFlags) ;
[MethodImpl(MethodImplOptions.InternalCall)]
new void Revert() ;
[MethodImpl(MethodImplOptions.InternalCall)]
new void LockRegion([In()] _ULARGE_INTEGER libOffset, [In()] _ULARGE_INTEGER cb, [In()] System.UInt32 dwLockType) ;
[MethodImpl(MethodImplOptions.InternalCall)]
new void UnlockRegion([In()] _ULARGE_INTEGER libOffset, [In()] _ULARGE_INTEGER cb, [In()] System.UInt32 dwLockType) ;
[MethodImpl(MethodImplOptions.InternalCall)]
new void Stat([Out()] out tagSTATSTG pstatstg, [In()] System.UInt32 grfStatFlag) ;
[MethodImpl(MethodImplOptions.InternalCall)]
new void Clone([Out(), MarshalAs(UnmanagedType.Interface)] out IStream ppstm) ;
/// <summary>
/// SaveToFile and LoadFromFile take only a file name, passed as a BSTR.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
void SaveToFile([In(), MarshalAs(UnmanagedType.BStr)] string FileName) ;
[MethodImpl(MethodImplOptions.InternalCall)]
void LoadFromFile([In(), MarshalAs(UnmanagedType.BStr)] string FileName) ;
}
}
