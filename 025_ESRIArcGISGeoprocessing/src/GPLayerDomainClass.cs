/*
 * Declares the runtime-callable wrapper for another COM coclass, named by its Guid. Its members
 * are extern InternalCall stubs that the runtime routes to the COM object. Geometry types are sent
 * to the object one at a time through AddType and DeleteType, while MemberOf hands it a value and
 * returns an IGPMessage. The remaining members cover filter lists, document-version conversion,
 * stream and XML persistence, and cloning.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.Geometry;
    using ESRI.ArcGIS.esriSystem;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("BDD613E8-E39E-4CE3-B9A3-BC5DBE1A9131")]
    public class GPLayerDomainClass : GPLayerDomain, IGPDomain, IGPLayerDomain, IGxFilterInfo, IDocumentVersionSupportGEN, IPersist, IPersistStream, IXMLSerialize, IClone
    {
        /// <summary>
        /// The value is passed as an IGPValue interface pointer, so any object implementing that
        /// interface, such as GPLayerClass, can be checked here.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IGPMessage MemberOf([In, MarshalAs(UnmanagedType.Interface)] IGPValue Value);
        /// <summary>
        /// The esriGeometryType enum is passed by value as its underlying integer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddType([In] esriGeometryType Type);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DeleteType([In] esriGeometryType Type);
        [return: MarshalAs(UnmanagedType.Interface)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IArray get_OpenGxObjectFilters();
        [return: MarshalAs(UnmanagedType.Interface)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IArray get_SaveGxObjectFilters();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSupportedAtVersion([In] esriArcGISVersion docVersion);
        /// <summary>
        /// The converted object comes back as a boxed VARIANT, so its runtime type is only known
        /// after inspecting or casting the result.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern object ConvertToSupportedObject([In] esriArcGISVersion docVersion);
        /// <summary>
        /// IPersist and IPersistStream both declare GetClassID. This public method serves the
        /// IPersist slot, and the explicit implementation below binds the IPersistStream slot
        /// separately, so each interface map has its own entry.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is an int, so callers pass 0 or a nonzero value rather than a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    }
}
