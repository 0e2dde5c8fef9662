/*
 * Wraps a native COM collection of geoprocessing parameter descriptions, created by class ID
 * through ComImport, with each member an extern stub forwarded to that object. Entries are
 * IGPParameterInfo pointers that can be added, inserted at or removed from an integer index, or
 * cleared. The whole list can then be cloned, written to a stream or serialized to XML.
 * GPParameterInfoClass holds an instance of this type through IGPParameterInfo3.ParameterInfo.
 */
#pragma warning disable 1591

namespace ESRI.ArcGIS.Geoprocessing
{

    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS;

    /// <summary>
    /// The coclass GPParameterInfosClass
    /// </summary>
    [Guid("B5032EDB-25DB-40C3-9BB8-DCA636F810C9")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class GPParameterInfosClass : IGPParameterInfos, GPParameterInfos, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersist, ESRI.ArcGIS.esriSystem.IXMLVersionSupport
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Add([MarshalAs(UnmanagedType.Interface)][In] IGPParameterInfo pParmInfo);

        /// <summary>
        /// Index goes straight to the native list; the managed side does no range check, so the
        /// native object decides what an out-of-range index does.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Insert([In] int Index, [MarshalAs(UnmanagedType.Interface)][In] IGPParameterInfo pParmInfo);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In] int Index);

        /// <summary>
        /// Empties the whole list in one native call instead of one Remove call per entry.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveAll();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IClone src);

        /// <summary>
        /// Like the other IClone members, this compares inside the native collection rather than
        /// through .NET equality on the wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IStream pstm);

        /// <summary>
        /// fClearDirty works as for a single parameter info: nonzero clears the collection's dirty
        /// state after writing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        /// <summary>
        /// IPersist is listed as its own interface, so its GetClassID gets a second, explicit slot
        /// beside the public one; calls made through an IPersist cast land here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IPersist.GetClassID(out Guid pClassID);

        /// <summary>
        /// Only a getter is declared, so this namespace string from IXMLVersionSupport can be read
        /// but not set from managed code.
        /// </summary>
        public virtual extern string MinNamespaceSupported
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
    }
}
#pragma warning restore 1591
