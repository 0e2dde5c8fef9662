/*
 * Wraps a native geoprocessing field domain as a creatable COM wrapper whose extern InternalCall
 * methods all forward to the native object named by the Guid attribute. Besides the members it
 * shares with the other field domains, it also lists IGPFieldDomain2 among its interfaces. No
 * managed fields exist, so every setting made through AddType, SetIndexFilter or the field name
 * lists is kept and persisted by the native side.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// The Guid selects the native class that a managed `new` creates, and with
    /// ClassInterfaceType.None the listed interfaces are the only COM contract.
    /// </summary>
    [ComImport]
    [Guid("4B6CA858-5716-4AC3-A2EE-70EE2D29C1BD")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPRAFieldDomainClass : GPRAFieldDomain, IClone, IXMLSerialize, IPersistStream, IGPDomain, IGPFieldDomain, IGPFieldDomain2, IGPRAFieldDomain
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
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([MarshalAs(UnmanagedType.Interface)][In] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([MarshalAs(UnmanagedType.Interface)][In] IXMLSerializeData data);
        /// <summary>
        /// GetClassID writes the native class ID into the out Guid, which is how a stream reader
        /// knows which class to create before it calls Load.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([MarshalAs(UnmanagedType.Interface)][In] IStream pstm);
        /// <summary>
        /// fClearDirty is a COM BOOL carried as an int: a nonzero value clears the dirty state
        /// after the write, and zero keeps it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([MarshalAs(UnmanagedType.Interface)][In] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        /// <summary>
        /// The value is checked by the native domain, and the IGPMessage it returns is handed back
        /// to the caller without any managed processing.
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
        /// <summary>
        /// Both flags are plain bools passed with default marshaling, and how they combine is
        /// decided by the native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetIndexFilter([In] bool Filter, [In] bool Type);
        /// <summary>
        /// This get_ accessor, marked SpecialName, reads one entry of the indexed KeyField list,
        /// and the wrapper does no bounds check on Index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName]
        public virtual extern string get_KeyField([In] int Index);
        /// <summary>
        /// Entries go in by name but come out only by index, so removing a known name needs its
        /// position from get_KeyField first.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddKeyField([MarshalAs(UnmanagedType.BStr)][In] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveKeyField([In] int Index);
        /// <summary>
        /// The exclude list mirrors the key list, with the same indexed getter and the same
        /// add-by-name, remove-by-index pair.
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
