#pragma warning disable 1591

namespace ESRI.ArcGIS.Geoprocessing
{

    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.Geometry;
    using ESRI.ArcGIS.GeoAnalyst;


    /// <summary>
    /// Class GPSAGeoDataWithSqLiteDomain Wrapper class
    /// 
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("91BF8D7D-195F-4E08-8D03-D204FA3C7A13")]
    [ClassInterface(ClassInterfaceType.None)]
    public class GPSAGeoDataWithSqLiteDomainClass : GPSAGeoDataWithSqLiteDomain, IGPSAGeoDataDomain, IGxFilterInfo, IGPDomain, IClone, IXMLSerialize, IPersistStream
    {
        /// <summary>
        /// Data types, field types and geometry types each have their own Add, Remove and Clear
        /// methods, and each group has a matching Validate method further down. The three groups
        /// take different argument kinds (an IGPDataType interface pointer or an enum value), and
        /// this class never checks for duplicates, empty sets or null; any such rule is enforced in
        /// native code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddDataType([In] [MarshalAs(UnmanagedType.Interface)] IGPDataType Type);

        /// <summary>
        /// The data type is passed as a COM interface pointer, so the native side compares against
        /// the object it is given, not against a managed copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveDataType([In] [MarshalAs(UnmanagedType.Interface)] IGPDataType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ClearDataType();

        /// <summary>
        /// SpecialName marks this as the getter of an indexed property exposed as a plain method
        /// taking an int index. This class has no member that returns a count, so the caller must
        /// know the valid range. An index the native side rejects comes back as an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern esriFieldType get_FieldType([In] int Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddFieldType([In] esriFieldType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveFieldType([In] esriFieldType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ClearFieldType();

        /// <summary>
        /// Same indexed-getter form as get_FieldType, returning an esriGeometryType for the given
        /// int position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern esriGeometryType get_GeometryType([In] int Index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddGeometryType([In] esriGeometryType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveGeometryType([In] esriGeometryType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ClearGeometryType();

        /// <summary>
        /// This Validate method and the two that follow return a plain bool. By contrast, the data
        /// type class below returns an IGPMessage from its ValidateDataType.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ValidateDataType([In] [MarshalAs(UnmanagedType.Interface)] IGPDataType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ValidateFieldType([In] esriFieldType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ValidateGeometryType([In] esriGeometryType Type);

        /// <summary>
        /// The Select methods take a table, a workspace path marshaled as a BSTR, or an existing
        /// IArray. Each returns a new IArray interface pointer, which the caller reads through the
        /// IArray methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IArray SelectFields([In] [MarshalAs(UnmanagedType.Interface)] IDETable pDETable);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IArray SelectFromWorkspace([In] [MarshalAs(UnmanagedType.BStr)] string workspacepath);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IArray SelectFromArray([In] [MarshalAs(UnmanagedType.Interface)] IArray DEGeoDatasets);

        /// <summary>
        /// This method and the four after it take no type arguments, or only flags. They set the
        /// domain's accepted content in one call instead of through repeated Add calls. The two
        /// bools are passed by value as given.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetRasterData([In] bool integerOnly, [In] bool allowFormulated);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFeatureData();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetPointFeatureData();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetLineFeatureData();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetAreaFeatureData();

        /// <summary>
        /// The integerOnly and allowOID flags are sent to native code unchanged, and this wrapper
        /// does not check whether their combination makes sense.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetNumericFieldTypes([In] bool integerOnly, [In] bool allowOID);

        /// <summary>
        /// This read-only extern property has the interop attributes on its get accessor, because
        /// the accessor, not the property, is the method that gets marshaled. It returns the filter
        /// list as an IArray.
        /// </summary>
        public virtual extern IArray OpenGxObjectFilters
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        public virtual extern IArray SaveGxObjectFilters
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// The domain membership check returns an IGPMessage rather than a bool, so the caller must
        /// inspect the message object to learn the outcome.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage MemberOf([In] [MarshalAs(UnmanagedType.Interface)] IGPValue Value);

        /// <summary>
        /// In the IClone group, Clone returns a new object and Assign copies state from src into
        /// this one. IsEqual and IsIdentical are separate checks for equality and identity, all
        /// carried out by the native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] IClone src);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

        /// <summary>
        /// XML serialization writes this domain's settings through IXMLSerializeData, and
        /// Deserialize reads them back through the same interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        /// <summary>
        /// These five methods follow the COM IPersistStream contract. By that convention,
        /// GetSizeMax reports an upper bound on the bytes Save will write, and Load reads the
        /// stream in the same layout.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);

        /// <summary>
        /// Declared void, so no result value comes back to managed code; only a failing HRESULT
        /// surfaces, as an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

        /// <summary>
        /// fClearDirty is a COM BOOL passed as int, so any nonzero value means true. Under
        /// IPersistStream, true asks the object to clear its dirty flag after saving.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

        /// <summary>
        /// The size comes back through an out _ULARGE_INTEGER struct rather than a managed long.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }

    /// <summary>
    /// Class GPSAGeoDataWithSqLiteType Wrapper class
    /// 
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("B7C29981-BCD6-467D-A07A-F7146F83C64C")]
    public class GPSAGeoDataWithSqLiteTypeClass : GPSAGeoDataWithSqLiteType, IGPSAGeoDataType, IDEGeoDatasetType, IGxFilterInfo, ESRI.ArcGIS.DataSourcesFile.IGPLayerType, IGPDataType, IClone
    {
        /// <summary>
        /// This type class exposes only read-only properties and a few methods. All its string
        /// properties are marshaled as BSTRs, and all its object properties as interface pointers.
        /// </summary>
        public virtual extern IArray OpenGxObjectFilters
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        public virtual extern IArray SaveGxObjectFilters
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        public virtual extern string Name
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        public virtual extern string DisplayName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// ControlCLSID returns a UID object, not a Guid struct, so callers read the identifier
        /// through the UID interface.
        /// </summary>
        public virtual extern UID ControlCLSID
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        public virtual extern IName FullName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        public virtual extern string HelpFile
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// HelpContext is the only property here returned as a plain int, with no marshaling
        /// attribute.
        /// </summary>
        public virtual extern int HelpContext
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        public virtual extern string MetadataFile
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// CreateValue builds a geoprocessing value from a text form passed as a BSTR. Whether the
        /// text parses, and what a null or empty string yields, is decided by native code; a
        /// rejected string comes back as an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPValue CreateValue([In] [MarshalAs(UnmanagedType.BStr)] string text);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage ValidateDataType([In] [MarshalAs(UnmanagedType.Interface)] IGPDataType Type);

        /// <summary>
        /// ValidateValue takes the value and an IGPDomain. GPSAGeoDataWithSqLiteDomainClass above
        /// implements IGPDomain, so it can be passed here to check a value against that domain.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage ValidateValue([In] [MarshalAs(UnmanagedType.Interface)] IGPValue Value, [In] [MarshalAs(UnmanagedType.Interface)] IGPDomain Domain);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] IClone src);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] IClone other);
    }

    /// <summary>
    /// Class GPSANeighborhoodDomain Wrapper class
    /// 
    /// </summary>
    [ComImport()]
    [Guid("254C70FC-F9F5-4BAF-A039-0C5CD3733805")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class GPSANeighborhoodDomainClass : GPSANeighborhoodDomain, IGPDomain, IGPSANeighborhoodDomain, IClone, IXMLSerialize, IPersistStream
    {
        /// <summary>
        /// The neighborhood domain has one group of Add, Remove and Validate methods, keyed by
        /// esriRasterNeighborhoodEnum. Unlike the geodata domain, it has no Clear method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage MemberOf([In] [MarshalAs(UnmanagedType.Interface)] IGPValue Value);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddType([In] esriRasterNeighborhoodEnum Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveType([In] esriRasterNeighborhoodEnum Type);

        /// <summary>
        /// ValidateType returns a bool for one enum value, while MemberOf above returns an
        /// IGPMessage for a whole IGPValue.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ValidateType([In] esriRasterNeighborhoodEnum Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] IClone src);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

        /// <summary>
        /// The XML serialization and IPersistStream members that follow have the same signatures,
        /// and the same contracts, as in the geodata domain class.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }

    /// <summary>
    /// Class GPSARemapDomain Wrapper class
    /// 
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("ACA8516D-30D9-4002-8744-6241350E6F73")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPSARemapDomainClass : GPSARemapDomain, IGPDomain, IGPSARemapDomain, IClone, IXMLSerialize, IPersistStream
    {
        /// <summary>
        /// The remap domain has the same shape as the neighborhood domain, keyed by
        /// esriGPSARemapTypeEnum. Code written against IGPDomain, such as ValidateValue in the type
        /// class above, can take either one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage MemberOf([In] [MarshalAs(UnmanagedType.Interface)] IGPValue Value);

        /// <summary>
        /// Enum arguments are passed by value as their underlying integers, so a value outside the
        /// declared enum members still reaches native code unchecked.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddType([In] esriGPSARemapTypeEnum Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveType([In] esriGPSARemapTypeEnum Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ValidateType([In] esriGPSARemapTypeEnum Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] IClone src);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

        /// <summary>
        /// As in the other domains, fClearDirty is an int standing for a COM BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }
}
