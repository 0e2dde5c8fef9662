/*
 * Repeats every IMemoryBlobStream member, in the same order and with new, under its own interface
 * ID, so the same stream calls are reachable through this IID. Base members of an IUnknown-based
 * import do not carry into its vtable, which is why each one is repeated.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("5CE09F2C-9C93-4A3B-83AD-E12FB6A67AD4")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IMemoryBlobStream2 : IMemoryBlobStream
    {
        new void RemoteRead(out byte pv, [In] uint cb, out uint pcbRead);
        new void RemoteWrite([In] ref byte pv, [In] uint cb, out uint pcbWritten);
        new void RemoteSeek([In] _LARGE_INTEGER dlibMove, [In] uint dwOrigin, out _ULARGE_INTEGER plibNewPosition);
        new void SetSize([In] _ULARGE_INTEGER libNewSize);
        new void RemoteCopyTo([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] _ULARGE_INTEGER cb, out _ULARGE_INTEGER pcbRead, out _ULARGE_INTEGER pcbWritten);
        new void Commit([In] uint grfCommitFlags);
        new void Revert();
        new void LockRegion([In] _ULARGE_INTEGER libOffset, [In] _ULARGE_INTEGER cb, [In] uint dwLockType);
        new void UnlockRegion([In] _ULARGE_INTEGER libOffset, [In] _ULARGE_INTEGER cb, [In] uint dwLockType);
        new void Stat(out tagSTATSTG pstatstg, [In] uint grfStatFlag);
        new void Clone([Out, MarshalAs(UnmanagedType.Interface)] out IStream ppstm);
        /// <summary>
        /// The DispId on Size is the only attribute here that the base declaration lacks; it fixes
        /// the property's dispatch ID.
        /// </summary>
        [DispId(1610809344)]
        new uint Size { get; [param: In] set; }
        new void SaveToFile([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        new void LoadFromFile([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// transferOwnership is a plain int flag passed alongside the buffer and its byte size.
        /// </summary>
        new void AttachToMemory([In] ref byte blobMemory, uint Size, int transferOwnership);
        new void ImportFromMemory([In] ref byte blobMemory, uint Size);
        new void Memory([Out] IntPtr blobMemory, out uint Size);
    }
}
