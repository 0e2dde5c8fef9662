/*
 * Declares a managed wrapper for a COM class whose members are all extern and marked InternalCall,
 * so no logic runs in C#; the runtime forwards each call to the native object behind the class
 * identifier. The members cover cloning and comparison, XML and stream persistence, a membership
 * test for values, and lists of accepted geometry, feature and portal item types. They also cover
 * index, M and Z filters and arrays of open and save filters. The IGPFeatureClassDomain2 members
 * are implemented explicitly, so they are reachable only through a reference of that interface
 * type.
 */
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.esriSystem;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// The Guid is the class identifier the runtime uses to create the native object when this
    /// class is constructed, and ComImport is what lets every member below be declared without a
    /// body.
    /// </summary>
    [Guid("652EC5FF-1772-49AB-B7C7-439143D44D56")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class GPFeatureClassDomainClass : GPFeatureClassDomain, IClone, IXMLSerialize, IPersistStream, IGPDomain, IGPFeatureClassDomain, IGPFeatureClassDomain2, IGxFilterInfo
    {
        /// <summary>
        /// The copy comes back typed as IClone, so callers cast it to the interface they need.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();

        /// <summary>
        /// Assign receives its source only as IClone, and the native object decides which state it
        /// takes from it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] IClone src);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] IClone other);

        /// <summary>
        /// Serialize and Deserialize both work through IXMLSerializeData, so one data object
        /// carries the state in each direction.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        /// <summary>
        /// The class identifier is returned through the out parameter instead of as a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);

        /// <summary>
        /// Because IsDirty returns void, a caller learns its result only from the call's outcome,
        /// and a failing status reaches managed code as an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In][MarshalAs(UnmanagedType.Interface)] IStream pstm);

        /// <summary>
        /// fClearDirty is an int used as a COM boolean, where any nonzero value counts as true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

        /// <summary>
        /// MemberOf reports its result as an IGPMessage instead of a bool, so callers inspect the
        /// returned message.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage MemberOf([In][MarshalAs(UnmanagedType.Interface)] IGPValue Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddType([In] esriGeometryType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DeleteType([In] esriGeometryType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IArray MakeList([In][MarshalAs(UnmanagedType.Interface)] IGPValue pValue);

        /// <summary>
        /// The two flags are set together in one call, and their current values are read back
        /// through FilterIndex and FilterIndexType on IGPFeatureClassDomain2.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetIndexFilter([In] bool Filter, [In] bool Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetHasMsFilter([In] bool Filter, [In] bool IncludeHasMs);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetHasZsFilter([In] bool Filter, [In] bool IncludeHasZs);

        /// <summary>
        /// The position is an int, and its range is given by FeatureTypeCount.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern esriFeatureType get_FeatureType([In] int Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddFeatureType([In] esriFeatureType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DeleteFeatureType([In] esriFeatureType Type);

        /// <summary>
        /// Count together with the indexer below lets callers walk the geometry type list by
        /// position.
        /// </summary>
        extern int IGPFeatureClassDomain2.Count
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern esriGeometryType IGPFeatureClassDomain2.this[[In] int Index]
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IGPFeatureClassDomain2.AddType([In] esriGeometryType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IGPFeatureClassDomain2.DeleteType([In] esriGeometryType Type);

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern IArray IGPFeatureClassDomain2.MakeList([In][MarshalAs(UnmanagedType.Interface)] IGPValue pValue);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IGPFeatureClassDomain2.SetIndexFilter([In] bool Filter, [In] bool Type);

        /// <summary>
        /// This property and the other filter flags below expose only getters, so they change only
        /// through the matching Set...Filter calls.
        /// </summary>
        extern bool IGPFeatureClassDomain2.FilterIndex
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern bool IGPFeatureClassDomain2.FilterIndexType
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IGPFeatureClassDomain2.SetHasMsFilter([In] bool Filter, [In] bool IncludeHasMs);

        /// <summary>
        /// FilterHasMs and IncludeHasMs read back the two values passed to SetHasMsFilter.
        /// </summary>
        extern bool IGPFeatureClassDomain2.FilterHasMs
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern bool IGPFeatureClassDomain2.IncludeHasMs
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IGPFeatureClassDomain2.SetHasZsFilter([In] bool Filter, [In] bool IncludeHasZs);

        /// <summary>
        /// FilterHasZs and IncludeHasZs read back the two values passed to SetHasZsFilter.
        /// </summary>
        extern bool IGPFeatureClassDomain2.FilterHasZs
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern bool IGPFeatureClassDomain2.IncludeHasZs
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        extern int IGPFeatureClassDomain2.FeatureTypeCount
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IGPFeatureClassDomain2.AddFeatureType([In] esriFeatureType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IGPFeatureClassDomain2.DeleteFeatureType([In] esriFeatureType Type);

        /// <summary>
        /// Portal item types use the same index, add and delete pattern as the geometry and feature
        /// type lists.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern esriPortalItemType get_PortalItemType([In] int Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddPortalItemType([In] esriPortalItemType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DeletePortalItemType([In] esriPortalItemType Type);

        /// <summary>
        /// The open and save filter getters each return an IArray, and both are exposed through
        /// IGxFilterInfo.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IArray get_OpenGxObjectFilters();

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern IArray get_SaveGxObjectFilters();
    }
}
