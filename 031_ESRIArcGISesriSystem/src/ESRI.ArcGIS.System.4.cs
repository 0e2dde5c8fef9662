/*
 * Gives .NET code direct access to native COM classes: each class is marked ComImport with a fixed
 * Guid, so creating one with new asks the COM runtime for the registered class with that Guid.
 * Every extern InternalCall member has no managed body; the runtime interop layer forwards the
 * call to the matching interface slot of that single native object, so all state lives natively
 * and nothing is cached in managed fields. Members return void or a plain value instead of an
 * HRESULT, so a failing HRESULT from the native side surfaces as an exception. Where two
 * implemented interfaces declare the same member, it appears twice, once public and once as an
 * explicit interface implementation.
 */
namespace ESRI.ArcGIS.esriSystem {
    /// Represents a MemoryBlobStream instance. Use this class to create new MemoryBlobStream objects
    /// for an application.
    /// This object can be passed as a parameter to any member that accepts a MemoryBlobStream object.
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("BC929960-E736-11D0-9A93-080009EC734B")]
    [System.Runtime.InteropServices.ComConversionLoss()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class MemoryBlobStreamClass : MemoryBlobStream, IMemoryBlobStream, IMemoryBlobStream2, IMemoryBlobStreamVariant, IDocumentVersion, ISupportErrorInfo
    {
        /// <summary>
        /// Reads up to cb bytes from the current seek position into memory starting at pv and
        /// reports the count actually read in pcbRead. pv is marshaled as the address of a single
        /// byte, so a caller passing the first element of a byte array must size that array to at
        /// least cb bytes. Under IStream rules, a pcbRead below cb means the end was reached:
        /// asking for 100 bytes with 40 left yields 40.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RemoteRead(out byte pv, [System.Runtime.InteropServices.In()] uint cb, out uint pcbRead);
        
        /// <summary>
        /// Writes cb bytes taken from pv onward at the current seek position and reports the
        /// written count in pcbWritten. Under IStream rules the seek pointer advances by that
        /// count, so back-to-back writes land one after another in order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RemoteWrite([System.Runtime.InteropServices.In()] ref byte pv, [System.Runtime.InteropServices.In()] uint cb, out uint pcbWritten);
        
        /// <summary>
        /// Moves the seek pointer by the signed 64-bit dlibMove relative to dwOrigin, which follows
        /// the IStream convention of 0 for start, 1 for current position and 2 for end, and returns
        /// the new absolute position. For example, moving -10 from the end of a 100-byte stream
        /// yields 90.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RemoteSeek([System.Runtime.InteropServices.In()] _LARGE_INTEGER dlibMove, [System.Runtime.InteropServices.In()] uint dwOrigin, out _ULARGE_INTEGER plibNewPosition);
        
        /// <summary>
        /// Sets the length through a 64-bit _ULARGE_INTEGER, so unlike the uint Size property below
        /// it is not limited to 4294967295 bytes.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetSize([System.Runtime.InteropServices.In()] _ULARGE_INTEGER libNewSize);
        
        /// <summary>
        /// Copies up to cb bytes from this stream's seek position into pstm at that stream's own
        /// seek position. It returns separately how many bytes were read here and written there, so
        /// a caller can detect a short copy by comparing both counts with cb.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RemoteCopyTo([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm, [System.Runtime.InteropServices.In()] _ULARGE_INTEGER cb, out _ULARGE_INTEGER pcbRead, out _ULARGE_INTEGER pcbWritten);
        
        /// <summary>
        /// Takes the IStream commit flags as a raw uint; the values come from the COM STGC set, not
        /// from a managed enum.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Commit([System.Runtime.InteropServices.In()] uint grfCommitFlags);
        
        /// <summary>
        /// Takes no arguments; because the HRESULT is not returned, the only sign of failure is an
        /// exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Revert();
        
        /// <summary>
        /// Locks cb bytes starting at libOffset; dwLockType is a COM LOCKTYPE value. Under IStream
        /// rules, UnlockRegion must be given the same offset, length and type to release the same
        /// range.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void LockRegion([System.Runtime.InteropServices.In()] _ULARGE_INTEGER libOffset, [System.Runtime.InteropServices.In()] _ULARGE_INTEGER cb, [System.Runtime.InteropServices.In()] uint dwLockType);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnlockRegion([System.Runtime.InteropServices.In()] _ULARGE_INTEGER libOffset, [System.Runtime.InteropServices.In()] _ULARGE_INTEGER cb, [System.Runtime.InteropServices.In()] uint dwLockType);
        
        /// <summary>
        /// Fills a tagSTATSTG with the stream's statistics. grfStatFlag follows the COM STATFLAG
        /// convention, which decides whether a name string is allocated into the structure.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Stat(out tagSTATSTG pstatstg, [System.Runtime.InteropServices.In()] uint grfStatFlag);
        
        /// <summary>
        /// Under IStream rules, returns a second IStream over the same contents with its own seek
        /// pointer, starting at the current position. Seeking through the clone therefore does not
        /// move this object's pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Clone([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out IStream ppstm);
        
        /// <summary>
        /// Both accessors are separate native calls with no managed backing field, so the getter
        /// reports whatever length the native object holds at that moment. Being a uint, it cannot
        /// express lengths above 4294967295 bytes; SetSize and Stat use 64-bit values.
        /// </summary>
        public virtual extern uint Size {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// FileName is marshaled as a BSTR, so a null managed string arrives natively as a null
        /// BSTR. Any failure writing the file comes back as an exception, not as a return code.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SaveToFile([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Takes the path in the same BSTR form as SaveToFile, so a name accepted by one is passed
        /// in exactly the same way to the other.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void LoadFromFile([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// blobMemory is marshaled as the address of one byte, so the native side receives a
        /// pointer and reads Size bytes from there on; the caller's buffer must hold at least Size
        /// bytes. transferOwnership is a 32-bit integer flag, not a managed bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AttachToMemory([System.Runtime.InteropServices.In()] ref byte blobMemory, uint Size, int transferOwnership);
        
        /// <summary>
        /// Receives the same pointer-and-length pair as AttachToMemory but no ownership flag. Size
        /// counts bytes starting at blobMemory.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ImportFromMemory([System.Runtime.InteropServices.In()] ref byte blobMemory, uint Size);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Memory([System.Runtime.InteropServices.Out()] System.IntPtr blobMemory, out uint Size);
        
        /// <summary>
        /// Calls made through an IMemoryBlobStream2-typed reference bind to this explicit
        /// implementation, not to the public RemoteRead above, by C# interface mapping. The
        /// parameter shapes are identical, so code can switch between the two interface views
        /// without changing arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.RemoteRead(out byte pv, [System.Runtime.InteropServices.In()] uint cb, out uint pcbRead);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.RemoteWrite([System.Runtime.InteropServices.In()] ref byte pv, [System.Runtime.InteropServices.In()] uint cb, out uint pcbWritten);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.RemoteSeek([System.Runtime.InteropServices.In()] _LARGE_INTEGER dlibMove, [System.Runtime.InteropServices.In()] uint dwOrigin, out _ULARGE_INTEGER plibNewPosition);
        
        /// <summary>
        /// Bound only for IMemoryBlobStream2 references; like the public SetSize it takes a 64-bit
        /// length.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.SetSize([System.Runtime.InteropServices.In()] _ULARGE_INTEGER libNewSize);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.RemoteCopyTo([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm, [System.Runtime.InteropServices.In()] _ULARGE_INTEGER cb, out _ULARGE_INTEGER pcbRead, out _ULARGE_INTEGER pcbWritten);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.Commit([System.Runtime.InteropServices.In()] uint grfCommitFlags);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.Revert();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.LockRegion([System.Runtime.InteropServices.In()] _ULARGE_INTEGER libOffset, [System.Runtime.InteropServices.In()] _ULARGE_INTEGER cb, [System.Runtime.InteropServices.In()] uint dwLockType);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.UnlockRegion([System.Runtime.InteropServices.In()] _ULARGE_INTEGER libOffset, [System.Runtime.InteropServices.In()] _ULARGE_INTEGER cb, [System.Runtime.InteropServices.In()] uint dwLockType);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.Stat(out tagSTATSTG pstatstg, [System.Runtime.InteropServices.In()] uint grfStatFlag);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.Clone([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out IStream ppstm);
        
        /// <summary>
        /// Stream length in bytes as a 32-bit unsigned value.
        /// </summary>
        extern uint ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.Size {
            // The getter and setter are separate native calls, reached only through an
            // IMemoryBlobStream2-typed reference.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.SaveToFile([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.LoadFromFile([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Same pointer, length and integer-flag contract as the public AttachToMemory, reached
        /// through IMemoryBlobStream2.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.AttachToMemory([System.Runtime.InteropServices.In()] ref byte blobMemory, uint Size, int transferOwnership);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.ImportFromMemory([System.Runtime.InteropServices.In()] ref byte blobMemory, uint Size);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IMemoryBlobStream2.Memory([System.Runtime.InteropServices.Out()] System.IntPtr blobMemory, out uint Size);
        
        /// <summary>
        /// Returns its result through a COM VARIANT. UnmanagedType.Struct maps object to VARIANT,
        /// so the managed value's type is whatever the marshaler converts that VARIANT into.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ExportToVariant([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] out object Value);
        
        /// <summary>
        /// Accepts any managed object the marshaler can turn into a VARIANT. A value that cannot be
        /// converted fails during marshaling, before the native call runs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ImportFromVariant([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Value);
        
        /// <summary>
        /// riid is passed by reference because the COM signature takes a pointer to a GUID. The
        /// answer travels in the HRESULT, not in a managed return value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void InterfaceSupportsErrorInfo([System.Runtime.InteropServices.In()] ref System.Guid riid);
    }
    
    /// Represents a Message instance. Use this class to create new Message objects for an application.
    /// This object can be passed as a parameter to any member that accepts a Message object.
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("5FAC2741-5EF9-47D8-AFB5-5EE5E679143C")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImport()]
    public class MessageClass : Message, IMessage, ISupportErrorInfo
    {
        /// <summary>
        /// hresult is a signed int, so codes with the high bit set arrive as negative numbers: for
        /// example, 0x80004005 is 2147500037 unsigned, and subtracting 2^32 gives -2147467259. The
        /// IErrorInfo is passed as a COM interface pointer and may carry the details for that code.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetError([System.Runtime.InteropServices.In()] int hresult, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IErrorInfo pErrorInfo);
        
        /// <summary>
        /// Takes its source as an IStream interface pointer, so any object implementing IStream can
        /// be handed in. Under the IStream model the stream keeps its own seek position between
        /// calls.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ReadXML([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream Stream);
        
        /// <summary>
        /// Takes its target as an IStream interface pointer in the same way as ReadXML, so one
        /// stream object can be written here and later passed to ReadXML.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteXML([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream Stream);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void InterfaceSupportsErrorInfo([System.Runtime.InteropServices.In()] ref System.Guid riid);
    }
    
    /// Represents a NameFactory instance. Use this class to create new NameFactory objects for an
    /// application.
    /// This object can be passed as a parameter to any member that accepts a NameFactory object.
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("DB1ECCC0-C6C6-11D2-9F24-00C04F6BC69E")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImport()]
    public class NameFactoryClass : NameFactory, INameFactory
    {
        /// <summary>
        /// NameString travels as a BSTR; the returned IName comes back as a COM interface pointer
        /// wrapped for managed use.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IName Create([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string NameString);
        
        /// <summary>
        /// Takes an enumerator of names as an interface pointer and returns a VARIANT converted to
        /// a managed object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object PackageNames([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IEnumName names);
        
        /// <summary>
        /// bytesArray is an in/out VARIANT passed by reference, so the native side receives a
        /// pointer to it, and a value it writes there replaces the caller's variable on return.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IEnumName UnpackageNames([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object bytesArray);
    }
    
    /// Represents a NaturalBreaks instance. Use this class to create new NaturalBreaks objects for an
    /// application.
    /// This object can be passed as a parameter to any member that accepts a NaturalBreaks object.
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("62144BEA-E05E-11D1-AAAE-00C04FA334B3")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImport()]
    public class NaturalBreaksClass : NaturalBreaks, IClassifyGEN, IClassify
    {
        /// <summary>
        /// Takes a value array and a frequency array, each passed as a VARIANT. numClasses is
        /// in/out: the caller supplies the requested class count and afterwards reads back whatever
        /// count the native side left there.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Classify([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object doubleArrayValues, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object longArrayFrequencies, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref int numClasses);
        
        /// <summary>
        /// Takes the same pair of VARIANT arrays as the three-argument Classify. The one-argument
        /// overload below accepts no data arguments of its own.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetHistogramData([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object doubleArrayValues, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object longArrayFrequencies);
        
        /// <summary>
        /// Only the class count crosses this call, in and out by reference, so any data it works on
        /// must already be held by the native object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Classify([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref int numClasses);
        
        /// <summary>
        /// Explicit IClassify implementation, so the breaks can be read only through an
        /// IClassify-typed reference, not through a NaturalBreaksClass variable. The value arrives
        /// as a VARIANT converted to a managed object.
        /// </summary>
        extern object IClassify.ClassBreaks {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            get;
        }
        
        /// <summary>
        /// Read-only and, like ClassBreaks, reachable only through IClassify; the BSTR result
        /// becomes a managed string.
        /// </summary>
        extern string IClassify.MethodName {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// Returns a UID interface reference; as an explicit member, it also needs an
        /// IClassify-typed reference.
        /// </summary>
        extern UID IClassify.ClassID {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
    }
    
    /// Represents a NumericFormat instance. Use this class to create new NumericFormat objects for an
    /// application.
    /// This object can be passed as a parameter to any member that accepts a NumericFormat object.
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("7E4F4719-8E54-11D2-AAD8-000000000000")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImport()]
    public class NumericFormatClass : NumericFormat, INumberFormat, INumericFormat, INumericFormat2, INumberFormatOperations, IClone, IPersist, IPersistStream, IXMLSerialize
    {
        /// <summary>
        /// Converts a double to text using the settings held by the native format object; the BSTR
        /// result becomes a managed string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string ValueToString([System.Runtime.InteropServices.In()] double Value);
        
        /// <summary>
        /// Turns text back into a double; str travels as a BSTR, so a null managed string arrives
        /// as a null BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern double StringToValue([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string str);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern double Increment([System.Runtime.InteropServices.In()] double Value);
        
        /// <summary>
        /// Returns an IClone reference, not a NumericFormatClass, so callers cast the result to
        /// whichever interface they need next.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        
        /// <summary>
        /// The marshaler accepts any object exposing IClone; whether its concrete type fits is
        /// decided on the native side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Assign([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IClone src);
        
        /// <summary>
        /// Each comparison is a separate native call returning bool, so managed code learns nothing
        /// about IsIdentical from the result of IsEqual.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IClone other);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IClone other);
        
        /// <summary>
        /// Serves IPersist and calls made on the class itself. By C# interface mapping, calls
        /// through an IPersistStream reference bind to the explicit version below instead.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out System.Guid pClassID);
        
        /// <summary>
        /// Same signature as the public GetClassID; both write the class identifier into an out
        /// Guid.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IPersistStream.GetClassID(out System.Guid pClassID);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        
        /// <summary>
        /// Reads the object's persisted state from the given IStream, the counterpart of Save.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Load([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm);
        
        /// <summary>
        /// fClearDirty is a COM BOOL passed as an int. Following the IPersistStream convention,
        /// nonzero asks the object to clear its dirty state after saving, and zero leaves that
        /// state unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Save([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm, [System.Runtime.InteropServices.In()] int fClearDirty);
        
        /// <summary>
        /// Following IPersistStream, reports as a 64-bit _ULARGE_INTEGER an upper bound on the
        /// bytes Save would write, which a caller can use to presize a target stream.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        
        /// <summary>
        /// Takes an IXMLSerializeData object rather than an IStream, so this path is separate from
        /// Save and Load.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IXMLSerializeData data);
        
        /// <summary>
        /// Counterpart of Serialize, taking the same kind of IXMLSerializeData object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IXMLSerializeData data);
    }
    
    /// Represents an ObjectCopy instance. Use this class to create new ObjectCopy objects for an
    /// application.
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("9C3673EB-BC0A-11D5-A9DF-00104BB6FC1C")]
    [System.Runtime.InteropServices.ComImport()]
    public class ObjectCopyClass : ObjectCopy, IObjectCopy
    {
        /// <summary>
        /// Both the input and the result are marshaled as plain IUnknown pointers, so any COM
        /// object can be passed, and the result must be cast to a concrete interface before use.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
        public virtual extern object Copy([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pInObject);
        
        /// <summary>
        /// pOverwriteObject is in/out by reference: the caller passes the target, and the variable
        /// can hold a different reference on return. Code should keep using the variable, not an
        /// earlier copy of it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Overwrite([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pInObject, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] ref object pOverwriteObject);
    }
    
    /// Represents an ObjectStream instance. Use this class to create new ObjectStream objects for an
    /// application.
    /// This object can be passed as a parameter to any member that accepts an ObjectStream object.
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("043731D0-A7CF-11D1-8BD1-080009EE4E41")]
    [System.Runtime.InteropServices.ComImport()]
    public class ObjectStreamClass : ObjectStream, IObjectStream, IDocumentVersion
    {
        /// <summary>
        /// Same IStream read shape as in MemoryBlobStreamClass: at most cb bytes land starting at
        /// pv, and pcbRead reports how many did.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RemoteRead(out byte pv, [System.Runtime.InteropServices.In()] uint cb, out uint pcbRead);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RemoteWrite([System.Runtime.InteropServices.In()] ref byte pv, [System.Runtime.InteropServices.In()] uint cb, out uint pcbWritten);
        
        /// <summary>
        /// Uses the same signed offset and 0, 1, 2 origin convention as the memory stream's
        /// RemoteSeek, returning the new absolute position.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RemoteSeek([System.Runtime.InteropServices.In()] _LARGE_INTEGER dlibMove, [System.Runtime.InteropServices.In()] uint dwOrigin, out _ULARGE_INTEGER plibNewPosition);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetSize([System.Runtime.InteropServices.In()] _ULARGE_INTEGER libNewSize);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RemoteCopyTo([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm, [System.Runtime.InteropServices.In()] _ULARGE_INTEGER cb, out _ULARGE_INTEGER pcbRead, out _ULARGE_INTEGER pcbWritten);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Commit([System.Runtime.InteropServices.In()] uint grfCommitFlags);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Revert();
        
        /// <summary>
        /// Takes an offset, a length and a COM LOCKTYPE value. Under IStream rules, UnlockRegion
        /// must be given the same three values to release that range.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void LockRegion([System.Runtime.InteropServices.In()] _ULARGE_INTEGER libOffset, [System.Runtime.InteropServices.In()] _ULARGE_INTEGER cb, [System.Runtime.InteropServices.In()] uint dwLockType);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UnlockRegion([System.Runtime.InteropServices.In()] _ULARGE_INTEGER libOffset, [System.Runtime.InteropServices.In()] _ULARGE_INTEGER cb, [System.Runtime.InteropServices.In()] uint dwLockType);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Stat(out tagSTATSTG pstatstg, [System.Runtime.InteropServices.In()] uint grfStatFlag);
        
        /// <summary>
        /// Returns a separate IStream over the same contents with an independent seek pointer, as
        /// IStream defines.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Clone([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out IStream ppstm);
        
        /// <summary>
        /// Takes the object as a raw IUnknown, so any COM object can be passed; the choice of what
        /// gets written is made natively.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SaveObject([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pUnk);
        
        /// <summary>
        /// riid names the interface the caller wants back and is passed by reference as a pointer
        /// to a GUID. pUnkOuter follows the COM aggregation convention and is null when the loaded
        /// object is not aggregated. The IUnknown-marshaled result must be cast to the interface
        /// matching riid.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
        public virtual extern object LoadObject([System.Runtime.InteropServices.In()] ref System.Guid riid, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pUnkOuter);
        
        /// <summary>
        /// Takes its argument as a raw IUnknown in the same way as SaveObject, so any COM object is
        /// accepted by the marshaler.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ReplaceObject([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object unknown);
    }
}
