/*
 * Wraps a native geoprocessing field domain in a creatable COM wrapper. Each member is an extern
 * InternalCall stub with no managed body, so every call goes to the native object whose class ID
 * is in the Guid attribute. The wrapper declares no fields, so all state, such as the allowed
 * field types and the key and exclude name lists, lives in the native object. The members cover
 * copying and comparison, XML and stream persistence, checking a value against the domain,
 * filtering by field type, and two lists of field names read by position.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// ComImport together with this Guid makes a managed `new` create the native object by class
    /// ID. ClassInterfaceType.None means no class interface is generated, so callers reach the
    /// members through the listed interfaces or these public methods.
    /// </summary>
    [ComImport]
    [Guid("9CC43668-43D8-4182-9820-B2D620305BED")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPQueryTableFieldsDomainClass : GPQueryTableFieldsDomain, IClone, IXMLSerialize, IPersistStream, IGPDomain, IGPFieldDomain, IGPQueryTableFieldsDomain
    {
        /// <summary>
        /// The returned IClone is marshaled back as an interface pointer and wrapped as a separate
        /// runtime-callable wrapper, and Assign, IsEqual and IsIdentical below take another IClone
        /// in the same way.
        /// </summary>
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
        /// fClearDirty carries a COM BOOL as an int, so any nonzero value asks the object to clear
        /// its dirty state after writing and zero leaves it as it was.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([MarshalAs(UnmanagedType.Interface)][In] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        /// <summary>
        /// The IGPValue passes straight to the native domain and its IGPMessage comes back
        /// unchanged, because the wrapper adds no checks of its own.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage MemberOf([MarshalAs(UnmanagedType.Interface)][In] IGPValue Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddType([In] esriFieldType Type);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DeleteType([In] esriFieldType Type);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IArray MakeList([MarshalAs(UnmanagedType.Interface)][In] IGPValue pValue);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetIndexFilter([In] bool Filter, [In] bool Type);
        /// <summary>
        /// SpecialName with the get_ prefix marks this as the getter of an indexed KeyField
        /// property, and with no managed body the int index reaches the native object unchecked.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName]
        public virtual extern string get_KeyField([In] int Index);
        /// <summary>
        /// Names are added as BSTR text but removed only by int position, so to remove a name a
        /// caller must first find its index through get_KeyField.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddKeyField([MarshalAs(UnmanagedType.BStr)][In] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveKeyField([In] int Index);
        /// <summary>
        /// The exclude list has the same shape as the key list: indexed getter, add by name, remove
        /// by position.
        /// </summary>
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
