/*
 * Wraps the COM coclass for a geoprocessing domain whose contents are edited through AddType and
 * DeleteType, which take esriWorkspaceType values. MemberOf checks an IGPValue against the domain
 * and returns an IGPMessage, and MakeList builds an IArray from a value. State can be written and
 * read through IPersistStream or IXMLSerialize, and copied with Clone or Assign. Every member is
 * an extern InternalCall forwarded to the COM object.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid makes construction activate the registered COM class;
    /// ClassInterfaceType.None means callers go through the listed interfaces, such as IGPDomain or
    /// IGPWorkspaceDomain.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("0238381E-083F-4D29-933D-09B46ECCCF73")]
    public class GPWorkspaceDomainClass : IGPWorkspaceDomain, GPWorkspaceDomain, IClone, IXMLSerialize, IPersistStream, IGPDomain, IGxFilterInfo
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        /// <summary>
        /// The returned IArray holds COM objects whose elements must be cast by the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IArray MakeList([In, MarshalAs(UnmanagedType.Interface)] IGPValue pValue);
        public virtual extern IArray OpenGxObjectFilters
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        /// <summary>
        /// Membership is reported through an IGPMessage object, not a bool, so callers read the
        /// message to learn the outcome.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage MemberOf([In, MarshalAs(UnmanagedType.Interface)] IGPValue Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        /// <summary>
        /// AddType and DeleteType pass the enum by value as a plain integer-backed
        /// esriWorkspaceType, so any value of that enum can be given.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddType([In] esriWorkspaceType Type);
        public virtual extern IArray SaveGxObjectFilters
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        /// <summary>
        /// The size bound is an out _ULARGE_INTEGER, the 64-bit unsigned struct used by
        /// IPersistStream.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DeleteType([In] esriWorkspaceType Type);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        /// <summary>
        /// fClearDirty is an int standing in for a COM BOOL, where nonzero means true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    }
}
