/*
 * Declares a COM byte stream held in memory, with IStream-style read, write, seek, copy and lock
 * calls, a settable byte Size, file save and load, and calls that hand memory in or out. As an
 * IUnknown-based import, calls bind by vtable slot in declaration order, so members must not be
 * reordered.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("BC92995F-E736-11D0-9A93-080009EC734B")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [ComConversionLoss()]
    public interface IMemoryBlobStream : IBlobStream
    {
        /// <summary>
        /// pv is passed by reference as the start of the buffer, cb is the byte count asked for,
        /// and pcbRead returns the count actually read.
        /// </summary>
        void RemoteRead(out byte pv, [In] uint cb, out uint pcbRead);
        void RemoteWrite([In] ref byte pv, [In] uint cb, out uint pcbWritten);
        void RemoteSeek([In] _LARGE_INTEGER dlibMove, [In] uint dwOrigin, out _ULARGE_INTEGER plibNewPosition);
        void SetSize([In] _ULARGE_INTEGER libNewSize);
        void RemoteCopyTo([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] _ULARGE_INTEGER cb, out _ULARGE_INTEGER pcbRead, out _ULARGE_INTEGER pcbWritten);
        void Commit([In] uint grfCommitFlags);
        void Revert();
        void LockRegion([In] _ULARGE_INTEGER libOffset, [In] _ULARGE_INTEGER cb, [In] uint dwLockType);
        void UnlockRegion([In] _ULARGE_INTEGER libOffset, [In] _ULARGE_INTEGER cb, [In] uint dwLockType);
        void Stat(out tagSTATSTG pstatstg, [In] uint grfStatFlag);
        void Clone([Out, MarshalAs(UnmanagedType.Interface)] out IStream ppstm);
        uint Size { get; [param: In] set; }
        new void SaveToFile([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        new void LoadFromFile([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        void AttachToMemory([In] ref byte blobMemory, uint Size, int transferOwnership);
        void ImportFromMemory([In] ref byte blobMemory, uint Size);
        void Memory([Out] IntPtr blobMemory, out uint Size);
    }
}
