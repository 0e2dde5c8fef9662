/*
 * Declares managed wrappers for three COM coclasses in the geoprocessing library: a topology layer
 * value, its data type, and an asynchronous trace function. Each class is marked ComImport with a
 * fixed GUID. Creating an instance therefore creates the underlying COM object, and every extern
 * method is forwarded to that object through the interfaces the class lists. No method has a
 * managed body, so all state lives in the COM object. The MarshalAs attributes fix how strings,
 * interface pointers and variants cross the boundary.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated, so callers reach these
    /// members through the listed interfaces rather than through a COM dispatch interface.
    /// FCanCreate marks the coclass as creatable through its GUID.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("C17D7148-66E8-498D-855B-6C5D352EF69A")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class GPTopologyLayerClass : GPTopologyLayer, IGPTopologyLayer, ESRI.ArcGIS.DataSourcesFile.IGPLayer, ESRI.ArcGIS.Geodatabase.IDEGeoDataset, ESRI.ArcGIS.Geodatabase.IGPValue, ESRI.ArcGIS.Geodatabase.IGPDescribe, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IPersistStream
    {
        /// <summary>
        /// Getters and setters come in get_/set_ pairs that map onto COM property accessors. BStr
        /// marshalling converts between .NET strings and COM BSTRs on each call.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_NameString();
        public virtual extern void set_NameString([In, MarshalAs(UnmanagedType.BStr)] string pNamestring);
        /// <summary>
        /// The area of interest can be set either as an envelope object here or as four raw
        /// coordinates through SetAOICoords.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geometry.IEnvelope get_AreaOfInterest();
        public virtual extern void set_AreaOfInterest([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope ppExtent);
        /// <summary>
        /// Arguments go in minimum-then-maximum order, x before y in each pair, matching the
        /// parameter list.
        /// </summary>
        public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement get_DataElement();
        public virtual extern void set_DataElement([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement ppDataElement);
        public virtual extern int get_LayerID();
        public virtual extern void set_LayerID([In] int LayerID);
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IFIDSet get_FIDSet();
        public virtual extern void set_FIDSet([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IFIDSet ppFIDSet);
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_LayerDefinitionXML();
        public virtual extern void set_LayerDefinitionXML([In, MarshalAs(UnmanagedType.BStr)] string pLayerDefinitionXML);
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_LayerDataConnectionXML();
        public virtual extern void set_LayerDataConnectionXML([In, MarshalAs(UnmanagedType.BStr)] string pLayerDataConnectionXML);
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_MapName();
        public virtual extern void set_MapName([In, MarshalAs(UnmanagedType.BStr)] string pMapName);
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_DisplayName();
        public virtual extern void set_DisplayName([In, MarshalAs(UnmanagedType.BStr)] string pDisplayName);
        /// <summary>
        /// These two properties are marshalled as bare IUnknown pointers and not as typed
        /// interfaces. Callers must query the returned object for a concrete interface themselves.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object get_LayerDefinition();
        public virtual extern void set_LayerDefinition([In, MarshalAs(UnmanagedType.IUnknown)] object ppLayerDefinition);
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object get_LayerDataConnection();
        public virtual extern void set_LayerDataConnection([In, MarshalAs(UnmanagedType.IUnknown)] object ppLayerDataConnection);
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geometry.IEnvelope get_Extent();
        public virtual extern void set_Extent([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope Extent);
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geometry.ISpatialReference get_SpatialReference();
        public virtual extern void set_SpatialReference([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference SpatialReference);
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPDataType get_DataType();
        /// <summary>
        /// IsEmpty and Empty come from the value interface, alongside GetAsText and SetAsText.
        /// SetAsText returns a message object rather than throwing for its result.
        /// </summary>
        public virtual extern bool IsEmpty();
        public virtual extern void Empty();
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAsText();
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);
        /// <summary>
        /// The result is marshalled as a VARIANT, so the runtime type of the returned object
        /// depends on what the COM side places in it for the given name.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Describe([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// Serialize and Deserialize work through an XML serialization data object supplied by the
        /// caller. IPersistStream's Load and Save below work on a binary stream instead.
        /// </summary>
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
        /// <summary>
        /// GetClassID fills its out parameter with the coclass identifier, as IPersistStream
        /// requires, so a saved stream can be matched to this class.
        /// </summary>
        public virtual extern void GetClassID(out Guid pClassID);
        public virtual extern void IsDirty();
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);
        /// <summary>
        /// Under IPersistStream rules, a nonzero fClearDirty asks the object to reset its dirty
        /// state after a successful save. A value of zero leaves that state unchanged.
        /// </summary>
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);
        public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
    }
    /// <summary>
    /// This is the data-type counterpart of the layer value above, and it carries its own GUID. It
    /// exposes file-browser filter arrays, descriptive and help properties, and value creation and
    /// validation.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("327A7B2F-2F90-443D-98BD-56670F3F6492")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class GPTopologyLayerTypeClass : GPTopologyLayerType, IGPTopologyLayerType, ESRI.ArcGIS.DataSourcesFile.IGPLayerType, ESRI.ArcGIS.Geodatabase.IDEGeoDatasetType, ESRI.ArcGIS.Geodatabase.IGxFilterInfo, ESRI.ArcGIS.Geodatabase.IGPDataType, ESRI.ArcGIS.esriSystem.IClone
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IArray get_OpenGxObjectFilters();
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IArray get_SaveGxObjectFilters();
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_Name();
        /// <summary>
        /// This is an explicit implementation of the data type's Name property. It is reachable
        /// only through an IGPDataType reference and sits alongside the public get_Name accessor.
        /// </summary>
        extern string ESRI.ArcGIS.Geodatabase.IGPDataType.Name { get; }
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_DisplayName();
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.UID get_ControlCLSID();
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IName get_FullName();
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_HelpFile();
        public virtual extern int get_HelpContext();
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_MetadataFile();
        /// <summary>
        /// CreateValue builds a value object from text. ValidateDataType and ValidateValue report
        /// their outcome as a message object, and ValidateValue checks against a domain passed by
        /// the caller.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType Type);
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);
        /// <summary>
        /// The Clone members match those on the layer class, so both classes can be copied and
        /// compared through the same IClone interface.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
    }
    /// <summary>
    /// This function wrapper exposes only IGPFunction members. Parameters travel as an IArray of
    /// values, not as typed arguments.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("24AFFB7D-2082-4B88-B27E-9BCAB9AF505A")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class GPTraceAsyncClass : GPTraceAsync, IGPFunction
    {
        /// <summary>
        /// IsLicensed returns a plain bool, marshalled from the COM method's boolean return.
        /// </summary>
        public virtual extern bool IsLicensed();
        /// <summary>
        /// The renderer comes back as a VARIANT-marshalled object for the given parameter.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
        /// <summary>
        /// With updateValues, validation may alter the passed parameter values as well as return
        /// messages. The environment manager supplies the settings the check runs under.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
        /// <summary>
        /// Execute returns nothing. Its outcome is written into the messages collection the caller
        /// supplies, and the ITrackCancel argument lets the caller request cancellation while it
        /// runs.
        /// </summary>
        public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
    }
}
