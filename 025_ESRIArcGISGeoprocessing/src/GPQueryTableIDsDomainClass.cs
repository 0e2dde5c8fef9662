/*
 * Wraps a native domain for query-table ID fields in a creatable COM wrapper, with every method
 * forwarded to the native object whose class ID is in the Guid attribute. It keeps no managed
 * state, so copies, comparisons and saved streams all reflect the native object. Its members match
 * the other field domain wrappers: cloning, XML and IPersistStream persistence, value membership,
 * field type filtering, and indexed lists of key and excluded field names.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// FCanCreate marks the coclass as creatable, and ClassInterfaceType.None leaves the listed
    /// interfaces as the only COM-visible contract.
    /// </summary>
    [ComImport]
    [Guid("74F6B060-5EB6-4851-8FFD-8B188A845F37")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPQueryTableIDsDomainClass : GPQueryTableIDsDomain, IClone, IXMLSerialize, IPersistStream, IGPDomain, IGPFieldDomain, IGPQueryTableIDsDomain
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([MarshalAs(UnmanagedType.Interface)][In] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface)][In] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface)][In] IClone other);
        /// <summary>
        /// Serialize and Deserialize exchange state through an IXMLSerializeData supplied by the
        /// caller, while Load and Save below use a raw IStream.
        /// </summary>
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
        /// A nonzero fClearDirty, a COM BOOL passed as an int, asks the object to mark itself clean
        /// once the write is done.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([MarshalAs(UnmanagedType.Interface)][In] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// _ULARGE_INTEGER is the 64-bit unsigned size structure, and it receives the byte bound
        /// the native object reports for a later Save.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage MemberOf([MarshalAs(UnmanagedType.Interface)][In] IGPValue Value);
        /// <summary>
        /// AddType and DeleteType pass an esriFieldType enum value by value, so the set of field
        /// types the domain keeps is held natively.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddType([In] esriFieldType Type);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DeleteType([In] esriFieldType Type);
        /// <summary>
        /// The IArray result is a COM interface pointer built by the native object from pValue, and
        /// the wrapper does not copy or inspect it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IArray MakeList([MarshalAs(UnmanagedType.Interface)][In] IGPValue pValue);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetIndexFilter([In] bool Filter, [In] bool Type);
        /// <summary>
        /// This is the accessor of an indexed KeyField property, and the int index is passed
        /// through without any managed range check.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName]
        public virtual extern string get_KeyField([In] int Index);
        /// <summary>
        /// Adding uses the field name, but removal takes an index, so the position must be looked
        /// up through get_KeyField first.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddKeyField([MarshalAs(UnmanagedType.BStr)][In] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveKeyField([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName]
        public virtual extern string get_ExcludeField([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddExcludeField([MarshalAs(UnmanagedType.BStr)][In] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveExcludeField([In] int Index);
    }
}
