/*
 * Wraps a native random number generator that also acts as a geoprocessing value, so it can be
 * typed, emptied, and round-tripped as text like other values. Every method is an extern
 * InternalCall stub forwarded to the native object named by the Guid attribute. The generator's
 * seed, type and sequence position live entirely on the native side. Initialize sets the seed and
 * generator type, and GetValue draws a double for a named distribution.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// ComImport with FCanCreate lets managed code create this class directly, and
    /// ClassInterfaceType.None exposes it only through the listed interfaces.
    /// </summary>
    [ComImport]
    [Guid("A5C6674B-BCA6-46C8-8205-B5B958EEAEB9")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPRandomNumberGeneratorClass : GPRandomNumberGenerator, IGPValue, IGPRandomNumberGenerator, IClone, IXMLSerialize, IPersistStream
    {
        /// <summary>
        /// SpecialName marks this as the getter of the read-only DataType property, and the
        /// IGPDataType comes back as a wrapped interface pointer.
        /// </summary>
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPDataType get_DataType();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEmpty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Empty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAsText();
        /// <summary>
        /// The text goes to the native object as a BSTR, and the result is an IGPMessage rather
        /// than an exception, so callers must inspect it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage SetAsText([MarshalAs(UnmanagedType.BStr)][In] string text);
        /// <summary>
        /// Seed is a 32-bit int and Type an esriRandomNumberGeneratorType enum, and both are passed
        /// by value to the native generator.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Initialize([In] int Seed, [In] esriRandomNumberGeneratorType Type);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Reset();
        /// <summary>
        /// The distribution is passed as BSTR text rather than an enum, so its accepted forms are
        /// decided by the native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double GetValue([MarshalAs(UnmanagedType.BStr)][In] string distribution);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([MarshalAs(UnmanagedType.Interface)][In] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface)][In] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface)][In] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([MarshalAs(UnmanagedType.Interface)][In] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([MarshalAs(UnmanagedType.Interface)][In] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([MarshalAs(UnmanagedType.Interface)][In] IStream pstm);
        /// <summary>
        /// A nonzero fClearDirty, a COM BOOL passed as an int, marks the object clean after its
        /// state is written to the stream.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([MarshalAs(UnmanagedType.Interface)][In] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// The out _ULARGE_INTEGER receives the 64-bit byte bound the native object gives for a
        /// Save.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }
}
