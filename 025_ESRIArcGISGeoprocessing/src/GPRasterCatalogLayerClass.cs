/*
 * Wraps a native COM geoprocessing object as a managed class: the runtime creates the native
 * instance from the class GUID, and every member is an extern stub whose call goes straight to
 * that instance, so the managed type has no fields and keeps no state of its own. Members come
 * from the interfaces the class lists: layer and table-view properties as get_/set_ method pairs,
 * text conversion and emptiness of the value, describe, XML and stream persistence, and cloning.
 * Any ordering rules or validation belong to the native implementation.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
    using ESRI.ArcGIS.DataSourcesFile;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.Geometry;
    using ESRI.ArcGIS.esriSystem;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this GUID makes the runtime create the object through COM rather than in
    /// managed code. ClassInterfaceType.None means no class interface is generated, so callers
    /// reach members only through the interfaces listed below. FCanCreate marks the type as
    /// creatable from its type library.
    /// </summary>
    [Guid("608F0FF1-DFEC-4881-A651-2BC5CE5ACD73")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPRasterCatalogLayerClass : GPRasterCatalogLayer, IGPRasterCatalogLayer, IGPLayer, IDEGeoDataset, IGPTableView, IGPValue, IGPDescribe, IXMLSerialize, IClone, IPersistStream
    {
        /// <summary>
        /// Strings marshaled as BStr are copied between managed strings and COM BSTRs on every
        /// call, so a returned value is a new managed string, not a view of native storage.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_NameString();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_NameString([In, MarshalAs(UnmanagedType.BStr)] string pNamestring);
        /// <summary>
        /// The area of interest crosses as an IEnvelope interface pointer, so changing the returned
        /// envelope may change the native object's envelope too, depending on whether the native
        /// side hands out its own instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IEnvelope get_AreaOfInterest();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_AreaOfInterest([In, MarshalAs(UnmanagedType.Interface)] IEnvelope ppExtent);
        /// <summary>
        /// Takes four plain doubles in place of an IEnvelope, so a caller can set the area of
        /// interest without building a geometry object first.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IDataElement get_DataElement();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_DataElement([In, MarshalAs(UnmanagedType.Interface)] IDataElement ppDataElement);
        /// <summary>
        /// LayerID is also declared explicitly for IGPTableView further down; a call made through
        /// that interface uses the explicit declaration, not this public method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int get_LayerID();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerID([In] int LayerID);
        /// <summary>
        /// The FID set is passed as an interface pointer. AddToFIDSet further down offers a per-OID
        /// way to grow the set without replacing it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IFIDSet get_FIDSet();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_FIDSet([In, MarshalAs(UnmanagedType.Interface)] IFIDSet ppFIDSet);
        /// <summary>
        /// The layer definition and its data connection each appear in two forms: an XML string
        /// here and an IUnknown object further down.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_LayerDefinitionXML();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerDefinitionXML([In, MarshalAs(UnmanagedType.BStr)] string pLayerDefinitionXML);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_LayerDataConnectionXML();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerDataConnectionXML([In, MarshalAs(UnmanagedType.BStr)] string pLayerDataConnectionXML);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_MapName();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_MapName([In, MarshalAs(UnmanagedType.BStr)] string pMapName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_DisplayName();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_DisplayName([In, MarshalAs(UnmanagedType.BStr)] string pDisplayName);
        /// <summary>
        /// Marshaled as IUnknown and typed as object, so callers must cast or query the result for
        /// the interface they need. A wrong cast fails at run time with an invalid cast error.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object get_LayerDefinition();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerDefinition([In, MarshalAs(UnmanagedType.IUnknown)] object ppLayerDefinition);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object get_LayerDataConnection();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerDataConnection([In, MarshalAs(UnmanagedType.IUnknown)] object ppLayerDataConnection);
        /// <summary>
        /// Extent and SpatialReference carry the dataset's geometry context, separate from
        /// AreaOfInterest, which is set on its own above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IEnvelope get_Extent();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_Extent([In, MarshalAs(UnmanagedType.Interface)] IEnvelope Extent);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ISpatialReference get_SpatialReference();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_SpatialReference([In, MarshalAs(UnmanagedType.Interface)] ISpatialReference SpatialReference);
        /// <summary>
        /// IGPTableView declares members with the same names as IGPLayer, so they are implemented
        /// explicitly. They can be reached only through an IGPTableView reference, while the public
        /// get_/set_ methods serve the other interface.
        /// </summary>
        extern string IGPTableView.NameString { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IDETable get_DETable();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_DETable([In, MarshalAs(UnmanagedType.Interface)] IDETable ppDETable);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPFieldInfo get_FieldInfo();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_FieldInfo([In, MarshalAs(UnmanagedType.Interface)] IGPFieldInfo FieldMap);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_WhereClause();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_WhereClause([In, MarshalAs(UnmanagedType.BStr)] string pWhereClause);
        /// <summary>
        /// FieldInfo and WhereClause also have public get_/set_ methods above. These explicit forms
        /// are what a caller reaches through an IGPTableView reference.
        /// </summary>
        extern IGPFieldInfo IGPTableView.FieldInfo { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        extern string IGPTableView.WhereClause { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        extern int IGPTableView.LayerID { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        extern IFIDSet IGPTableView.FIDSet { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        /// <summary>
        /// Takes a single object ID as a 32-bit int, so IDs beyond int range cannot be passed here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddToFIDSet([In] int oid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_TableDefinitionXML();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_TableDefinitionXML([In, MarshalAs(UnmanagedType.BStr)] string pTableDefinitionXML);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_TableDataConnectionXML();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_TableDataConnectionXML([In, MarshalAs(UnmanagedType.BStr)] string pTableDataConnectionXML);
        extern string IGPTableView.MapName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        extern string IGPTableView.DisplayName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object get_TableDefinition();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_TableDefinition([In, MarshalAs(UnmanagedType.IUnknown)] object ppTableDefinition);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object get_TableDataConnection();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_TableDataConnection([In, MarshalAs(UnmanagedType.IUnknown)] object ppTableDataConnection);
        /// <summary>
        /// Gets the geoprocessing data type object that describes this value. Only a getter exists,
        /// so a caller cannot replace the type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPDataType get_DataType();
        /// <summary>
        /// IsEmpty and Empty work together: Empty clears the value and IsEmpty reports its state,
        /// with the meaning of "empty" defined natively.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEmpty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Empty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAsText();
        /// <summary>
        /// Parses text into the value and returns an IGPMessage rather than throwing, so callers
        /// should inspect the message to learn whether the text was accepted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);
        /// <summary>
        /// The result is marshaled from a COM VARIANT, so its runtime type depends on which
        /// property Name asks for, and callers must check or cast it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Describe([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// Serialize and Deserialize use the IXMLSerializeData object supplied by the caller, which
        /// owns the XML being read or written.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        /// <summary>
        /// Clone returns an IClone, so callers cast it back to this class or to one of its
        /// interfaces. Assign copies from an existing object into this one, and IsEqual and
        /// IsIdentical compare against another IClone.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        /// <summary>
        /// Reports the CLSID through an out Guid, which stream persistence uses to recreate the
        /// right class when loading.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        /// <summary>
        /// Load and Save work with a COM IStream. Data written by Save is read back by Load on an
        /// object of the same class.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is a COM BOOL passed as int: nonzero asks the object to clear its dirty
        /// state after saving, and zero leaves it unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// Returns through an out _ULARGE_INTEGER the maximum number of bytes Save may write, which
        /// a caller can use to size the stream beforehand.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }
}
