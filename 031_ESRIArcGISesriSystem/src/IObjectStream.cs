/*
 * Imports a COM interface that extends IStream with three object-level calls. SaveObject and
 * ReplaceObject each take an object marshaled as IUnknown. LoadObject takes an interface GUID and
 * an outer object and returns an IUnknown. The inherited stream methods are written out again
 * ahead of these three, so the managed declaration lines up with the COM vtable.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Declaration order is vtable order. COM interop does not lay out base-interface members for
    /// an IUnknown interface, so moving, adding or removing any member here shifts every later
    /// slot.
    /// </summary>
    [ComImport, Guid("18A45BA7-1266-11D1-86AD-0000F8751720"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IObjectStream : IStream
    {
        /// <summary>
        /// pv is marshaled as one byte by reference, the start of a buffer of cb bytes, and pcbRead
        /// reports how many bytes were read into it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoteRead(out byte pv, [In] uint cb, out uint pcbRead);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoteWrite([In] ref byte pv, [In] uint cb, out uint pcbWritten);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoteSeek([In] _LARGE_INTEGER dlibMove, [In] uint dwOrigin, out _ULARGE_INTEGER plibNewPosition);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetSize([In] _ULARGE_INTEGER libNewSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoteCopyTo([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] _ULARGE_INTEGER cb, out _ULARGE_INTEGER pcbRead, out _ULARGE_INTEGER pcbWritten);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Commit([In] uint grfCommitFlags);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Revert();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void LockRegion([In] _ULARGE_INTEGER libOffset, [In] _ULARGE_INTEGER cb, [In] uint dwLockType);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void UnlockRegion([In] _ULARGE_INTEGER libOffset, [In] _ULARGE_INTEGER cb, [In] uint dwLockType);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Stat(out tagSTATSTG pstatstg, [In] uint grfStatFlag);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Clone([MarshalAs(UnmanagedType.Interface)] out IStream ppstm);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SaveObject([In, MarshalAs(UnmanagedType.IUnknown)] object pUnk);
        /// <summary>
        /// riid goes by reference because COM takes the GUID through a pointer. The result comes
        /// back as a plain IUnknown object, which the caller casts to the interface it asked for.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object LoadObject([In] ref Guid riid, [In, MarshalAs(UnmanagedType.IUnknown)] object pUnkOuter);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ReplaceObject([In, MarshalAs(UnmanagedType.IUnknown)] object unknown);
    }
}
