/*
 * Declares managed wrappers for three COM classes. Each is bound by its Guid to a coclass whose
 * code runs outside the runtime, and no member has a managed body, so every call is forwarded
 * through interop to that COM object. ClassInterfaceType.None means no class interface is
 * generated, so callers reach the objects through the interfaces each class lists. ComImport with
 * TypeLibTypeFlags.FCanCreate lets new create the object through COM, using the Guid as its class
 * ID. No member is marked PreserveSig, so a failing COM result from any call surfaces as a managed
 * exception rather than a return code.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.DataSourcesFile;
    using ESRI.ArcGIS.Geometry;
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the class ID passed to COM when an instance is created; changing it binds the
    /// wrapper to a different coclass or makes creation fail.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("1FF73FB6-1D74-4722-A785-DFA1F8327AB5"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class GPTinLayerClass : IGPTinLayer, GPTinLayer, IGPLayer, IDEGeoDataset, IGPValue, IGPDescribe, IXMLSerialize, IClone, IPersistStream
    {
        /// <summary>
        /// String properties use BStr marshaling in both directions, so values cross as COM BSTRs
        /// and a managed null is sent as a null BSTR.
        /// </summary>
        public virtual extern string NameString { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        public virtual extern IEnvelope AreaOfInterest { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }

        public virtual extern IDataElement DataElement { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }

        /// <summary>
        /// A plain int needs no MarshalAs attribute, because it has the same layout on both sides.
        /// </summary>
        public virtual extern int LayerID { get; [param: In] set; }

        public virtual extern IFIDSet FIDSet { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }

        public virtual extern string LayerDefinitionXML { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        public virtual extern string LayerDataConnectionXML { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        public virtual extern string MapName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        public virtual extern string DisplayName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Typed only as IUnknown, so callers get a bare object and must cast it to the interface
        /// they need; that cast is a COM QueryInterface and throws if the object lacks the
        /// interface.
        /// </summary>
        public virtual extern object LayerDefinition { [return: MarshalAs(UnmanagedType.IUnknown)] get; [param: In, MarshalAs(UnmanagedType.IUnknown)] set; }

        public virtual extern object LayerDataConnection { [return: MarshalAs(UnmanagedType.IUnknown)] get; [param: In, MarshalAs(UnmanagedType.IUnknown)] set; }

        public virtual extern IEnvelope Extent { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }

        public virtual extern ISpatialReference SpatialReference { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }

        /// <summary>
        /// Read-only, with no setter, unlike the other properties in this class.
        /// </summary>
        public virtual extern IGPDataType DataType { [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// The four doubles are passed by value in the order listed; swapping arguments silently
        /// hands the COM side different bounds.
        /// </summary>
        public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);
        public virtual extern bool IsEmpty();
        public virtual extern void Empty();
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAsText();
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);
        /// <summary>
        /// The result is marshaled as a VARIANT, so the managed type of the returned object depends
        /// on what the COM side stores, and callers should check it before casting.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Describe([In, MarshalAs(UnmanagedType.BStr)] string Name);
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        /// <summary>
        /// The class ID is written to the out parameter instead of being returned.
        /// </summary>
        public virtual extern void GetClassID(out Guid pClassID);
        public virtual extern void IsDirty();
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is a COM BOOL carried as an int. Under IPersistStream, nonzero tells the
        /// object to reset its dirty state after saving, and zero leaves it unchanged.
        /// </summary>
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// The size comes back through an out _ULARGE_INTEGER struct, not a managed long.
        /// </summary>
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }

    /// <summary>
    /// CreateValue returns IGPValue, which GPTinLayerClass also implements. Which coclass actually
    /// backs the returned object is decided on the COM side, not here.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("90EFF706-1A9D-448A-80A5-BAFA22319101"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class GPTinLayerTypeClass : IGPTinLayerType, GPTinLayerType, IDEGeoDatasetType, IGPLayerType, IGxFilterInfo, IGPDataType, IClone
    {
        /// <summary>
        /// Both filter properties return an IArray whose element type this declaration does not
        /// fix, so elements must be cast when they are read.
        /// </summary>
        public virtual extern IArray OpenGxObjectFilters { [return: MarshalAs(UnmanagedType.Interface)] get; }

        public virtual extern IArray SaveGxObjectFilters { [return: MarshalAs(UnmanagedType.Interface)] get; }

        public virtual extern string Name { [return: MarshalAs(UnmanagedType.BStr)] get; }

        public virtual extern string DisplayName { [return: MarshalAs(UnmanagedType.BStr)] get; }

        public virtual extern UID ControlCLSID { [return: MarshalAs(UnmanagedType.Interface)] get; }

        public virtual extern IName FullName { [return: MarshalAs(UnmanagedType.Interface)] get; }

        public virtual extern string HelpFile { [return: MarshalAs(UnmanagedType.BStr)] get; }

        public virtual extern int HelpContext { get; }

        public virtual extern string MetadataFile { [return: MarshalAs(UnmanagedType.BStr)] get; }

        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] IGPDataType Type);
        /// <summary>
        /// Both arguments travel as interface pointers; a managed null is passed on as a null
        /// pointer.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] IGPDomain Domain);
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    }

    /// <summary>
    /// The class body declares no members of IGPToolInfo itself, so anything on that interface is
    /// reached by casting an instance to it.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("A8B64980-52F0-417E-812D-3619E1FAFE28"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class GPToolInfoClass : IGPToolInfo, GPToolInfo, IClone, IPersistStream, IXMLSerialize
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        public virtual extern void GetClassID(out Guid pClassID);
        public virtual extern void IsDirty();
        /// <summary>
        /// Load and Save take an IStream interface pointer, not a System.IO.Stream, so a managed
        /// stream needs a wrapper that implements that interface.
        /// </summary>
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        /// <summary>
        /// Serialize and Deserialize work through the supplied IXMLSerializeData, which gives an
        /// XML route alongside the stream-based Save and Load.
        /// </summary>
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
    }
}
