/*
 * Puts a native COM object, created from the class ID in the Guid attribute, behind the IGPValue,
 * IGPAnnotationLayer and related interfaces the class lists. Every member is an extern
 * InternalCall with no managed body, so each call goes straight to the COM object. The MarshalAs
 * attributes fix how data crosses the boundary: strings as BSTRs, objects as interface pointers,
 * and one result as a VARIANT. No state is held on the managed side, because the class declares no
 * fields. The value, clone, persistence, layer and dataset members all read or change the one
 * underlying COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// Because of ComImport with this Guid, `new GPAnnotationLayerClass()` creates the registered
    /// COM coclass rather than a managed object. ClassInterfaceType.None means no class interface
    /// is generated, so callers work through the listed interfaces, and a cast to one of them
    /// performs a QueryInterface.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("2A088D68-925C-4E31-86C3-4D9868811FEE"), ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class GPAnnotationLayerClass : GPAnnotationLayer, ESRI.ArcGIS.Geodatabase.IGPValue, IGPAnnotationLayer, ESRI.ArcGIS.Geodatabase.IGPDescribe, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.DataSourcesFile.IGPLayer, ESRI.ArcGIS.Geodatabase.IDEGeoDataset
    {
        #region IGPValue
        /// <summary>
        /// Read-only; the data type object comes back as a COM interface pointer wrapped in a
        /// runtime callable wrapper.
        /// </summary>
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPDataType DataType { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; }
        #endregion

        #region IGPValue Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEmpty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Empty();
        /// <summary>
        /// The BSTR the COM object returns is copied into a managed string and freed by the
        /// marshaler, so the caller owns nothing native.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAsText();
        /// <summary>
        /// The text goes in as a BSTR and the outcome comes back as an IGPMessage interface rather
        /// than a bool, so the caller reads the returned object to learn what happened.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);
        #endregion

        #region IGPDescribe Methods
        /// <summary>
        /// The result crosses as a VARIANT, so its managed type depends on the variant type filled
        /// in, such as a string, a number or a COM object; check the type before casting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Describe([In, MarshalAs(UnmanagedType.BStr)] string Name);
        #endregion

        #region IClone Methods
        /// <summary>
        /// Returns the copy typed only as IClone; cast it to IGPValue or another listed interface
        /// to use it, which performs a QueryInterface on the new object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
        #endregion

        #region IXMLSerialize Methods
        /// <summary>
        /// Serialize and Deserialize take the same IXMLSerializeData interface type, so only the
        /// method chosen sets the direction of the data.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
        #endregion

        #region IPersistStream Methods
        /// <summary>
        /// The class ID is written into the out parameter rather than returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);
        /// <summary>
        /// fClearDirty crosses as a plain 32-bit int rather than a bool, so no boolean conversion
        /// is applied and callers pass 0 or a nonzero value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// The size comes back through an out _ULARGE_INTEGER struct rather than as a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
        #endregion

        #region IGPLayer
        /// <summary>
        /// Both accessors marshal the name as a BSTR, and a null managed string crosses as a null
        /// BSTR.
        /// </summary>
        public virtual extern string NameString
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }
        public virtual extern ESRI.ArcGIS.Geometry.IEnvelope AreaOfInterest
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }
        /// <summary>
        /// Takes the four bounds as plain doubles passed by value, so a caller can set the area
        /// without building an IEnvelope object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);
        public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement DataElement
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }
        /// <summary>
        /// A plain int crosses unchanged, so this property needs no MarshalAs attribute.
        /// </summary>
        public virtual extern int LayerID
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)][param: In]
            set;
        }
        public virtual extern ESRI.ArcGIS.Geodatabase.IFIDSet FIDSet
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }
        #endregion

        #region IGPDataLayer
        public virtual extern string LayerDefinitionXML
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }
        public virtual extern string LayerDataConnectionXML
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }
        public virtual extern string MapName
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }
        public virtual extern string DisplayName
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }
        /// <summary>
        /// The object crosses as a bare IUnknown. The getter returns an untyped object that the
        /// caller must cast to the interface it needs, and the setter accepts any COM-visible
        /// object.
        /// </summary>
        public virtual extern object LayerDefinition
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IUnknown)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.IUnknown)]
            set;
        }
        /// <summary>
        /// Like LayerDefinition, this crosses as a bare IUnknown, so the type has to be checked by
        /// casting after the get.
        /// </summary>
        public virtual extern object LayerDataConnection
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IUnknown)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.IUnknown)]
            set;
        }
        #endregion

        #region IDEGeoDataset
        /// <summary>
        /// The envelope is passed by interface pointer in both directions, so the getter returns a
        /// wrapper around the COM object's envelope rather than a managed copy.
        /// </summary>
        public virtual extern ESRI.ArcGIS.Geometry.IEnvelope Extent
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }
        public virtual extern ESRI.ArcGIS.Geometry.ISpatialReference SpatialReference
        {
            [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)][param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }
        #endregion
    }
}
