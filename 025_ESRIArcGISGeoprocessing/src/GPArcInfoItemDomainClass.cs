/*
 * Wraps a creatable COM object whose members are all extern declarations that run in the native
 * implementation. Besides IClone, IXMLSerialize and IPersistStream, it implements IGPDomain and
 * IGPArcInfoItemDomain. That lets it be passed wherever an IGPDomain is expected, such as the
 * Domain argument of GPArcInfoItemChoiceListClass.MakeChoiceList or
 * GPArealUnitTypeClass.ValidateValue. AddType and DeleteType each pass one esriArcInfoItemType by
 * value, and SetIndexFilter passes two flags. MemberOf takes an IGPValue and returns an
 * IGPMessage, and MakeList takes an IGPValue and returns an IArray.
 */
using System;
using ESRI.ArcGIS.Geodatabase;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// Represents a domain based on ArcInfo item properties.
    /// </summary>
    [ComImport]
    [Guid("01C5FF8C-E01B-4A6D-A965-E7E30249E641")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPArcInfoItemDomainClass : GPArcInfoItemDomain, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.Geodatabase.IGPDomain, IGPArcInfoItemDomain
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);

        /// <summary>
        /// MemberOf returns an IGPMessage interface rather than a bool, so the caller reads the
        /// outcome from that message object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage MemberOf([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value);

        /// <summary>
        /// The enum goes across by value as its underlying integer, so an integer cast to
        /// esriArcInfoItemType that names no member is still forwarded to the native method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddType([In] ESRI.ArcGIS.DataSourcesFile.esriArcInfoItemType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DeleteType([In] ESRI.ArcGIS.DataSourcesFile.esriArcInfoItemType Type);

        /// <summary>
        /// The returned IArray has the type that GPArcInfoItemChoiceListClass.MakeChoiceList takes
        /// as Value, so the result can be passed on directly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IArray MakeList([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

        /// <summary>
        /// Both flags use the default COM marshaling for bool, VARIANT_BOOL, so true travels as -1
        /// and false as 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetIndexFilter([In] bool Filter, [In] bool Type);
    }
}
