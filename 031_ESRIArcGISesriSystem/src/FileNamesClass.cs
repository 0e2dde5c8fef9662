/*
 * Wraps a creatable COM collection of file names, reached through IFileNames and IFileNames2, with
 * every member forwarded to the native object. Remove, Reset, Next and IsDirectory take no
 * argument naming an entry. They therefore act on a position held inside the COM object, and their
 * results depend on the order in which callers make these calls.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("A3DCEA3A-EBD5-11D4-A656-0008C711C8C1"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class FileNamesClass : FileNames, IFileNames, IFileNames2
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Remove();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Reset();
        /// <summary>
        /// The name crosses as a BSTR, and the marshaler turns it into a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Next();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsDirectory();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void LoadFromPath([In, MarshalAs(UnmanagedType.BStr)] string Path);
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IFileNames GetSubset([In, MarshalAs(UnmanagedType.BStr)] string extSet);
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetContainedExtensions();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Find([In, MarshalAs(UnmanagedType.BStr)] string FileName);
    }
}
