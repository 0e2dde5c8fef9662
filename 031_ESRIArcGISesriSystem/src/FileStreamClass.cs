/*
 * Wraps a creatable COM file-backed stream so .NET code can use it through IBlobStream, IFile and
 * IDocumentVersion, with each extern stub forwarded by the runtime to the native object. The read,
 * write, seek, copy, lock and stat members follow the COM IStream signatures. 64-bit sizes and
 * offsets are passed as _LARGE_INTEGER and _ULARGE_INTEGER structs.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("381D1AA1-C06F-11D2-9F82-00C04F8ED211"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class FileStreamClass : FileStream, IBlobStream, IFile, IDocumentVersion
    {
        /// <summary>
        /// pv is a single byte passed by reference, so the native side receives its address as the
        /// start of the buffer and cb as the requested byte count. pcbRead reports how many bytes
        /// were actually read.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoteRead(out byte pv, [In] uint cb, out uint pcbRead);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoteWrite([In] ref byte pv, [In] uint cb, out uint pcbWritten);
        /// <summary>
        /// dlibMove is the signed 64-bit struct, so a seek can move backwards from the origin
        /// chosen by dwOrigin. The resulting absolute position comes back in the unsigned
        /// plibNewPosition.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoteSeek([In] _LARGE_INTEGER dlibMove, [In] uint dwOrigin, out _ULARGE_INTEGER plibNewPosition);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetSize([In] _ULARGE_INTEGER libNewSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoteCopyTo([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] _ULARGE_INTEGER cb, out _ULARGE_INTEGER pcbRead, out _ULARGE_INTEGER pcbWritten);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Commit([In] uint grfCommitFlags);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Revert();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void LockRegion([In] _ULARGE_INTEGER libOffset, [In] _ULARGE_INTEGER cb, [In] uint dwLockType);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnlockRegion([In] _ULARGE_INTEGER libOffset, [In] _ULARGE_INTEGER cb, [In] uint dwLockType);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Stat(out tagSTATSTG pstatstg, [In] uint grfStatFlag);
        /// <summary>
        /// The copy is returned as an IStream out parameter rather than as a return value, matching
        /// the COM signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Clone([MarshalAs(UnmanagedType.Interface)] out IStream ppstm);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SaveToFile([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void LoadFromFile([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// permission is passed as the integer value of the esriFilePermission enum.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Open([In, MarshalAs(UnmanagedType.BStr)] string FileName, [In] esriFilePermission permission);
    }
}
