/*
 * Declares managed wrappers for six creatable COM classes used by geoprocessing: a
 * coordinate-system data type, three domain classes and two tool classes. Each class carries a
 * Guid and ComImport, so constructing one with new makes the runtime create the matching unmanaged
 * COM object. No member has a managed body and no fields are declared: every method and property
 * getter is extern with InternalCall, so each call goes through the interop layer to the unmanaged
 * object. The MarshalAs attributes decide how strings, interface pointers and variants cross that
 * boundary.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{


#region Class GPCoordinateSystemTypeClass
    /// <summary>
    /// The Guid is the COM class identity used when the object is created, so editing it would bind
    /// the wrapper to a different class or to none. ClassInterfaceType.None means no class
    /// interface is generated, so COM clients reach these members only through the listed
    /// interfaces: IGPDataType, IGPCoordinateSystemType and IClone.
    /// </summary>
    [Guid("7C9BDD1E-EAEB-4468-BC61-5572F460DCBC")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPCoordinateSystemTypeClass : ESRI.ArcGIS.Geoprocessing.GPCoordinateSystemType, ESRI.ArcGIS.Geodatabase.IGPDataType, ESRI.ArcGIS.Geoprocessing.IGPCoordinateSystemType, ESRI.ArcGIS.esriSystem.IClone
    {
        /// <summary>
        /// The name comes back as a COM BSTR, which the marshaler turns into a managed string.
        /// DisplayName, HelpFile and MetadataFile below work the same way.
        /// </summary>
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
        /// The result is an interface pointer wrapped for managed use and typed as UID, and its
        /// content comes from the unmanaged object. FullName below returns an IName in the same
        /// manner.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.UID ControlCLSID
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        public virtual extern ESRI.ArcGIS.esriSystem.IName FullName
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
        /// A 32-bit integer has the same layout on both sides, so this getter needs no MarshalAs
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
        /// The text is passed in as a BSTR marked [In]. The returned IGPValue is built entirely by
        /// the unmanaged object, so parsing rules and failures on empty or bad text are set there.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([In][MarshalAs(UnmanagedType.BStr)] string text);

        /// <summary>
        /// The data type to check is passed in as an interface pointer, and the outcome is reported
        /// through the returned IGPMessage rather than as a bool.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType Type);

        /// <summary>
        /// Both the value and the domain it is checked against go in as interface pointers, and the
        /// result is an IGPMessage object.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);

        /// <summary>
        /// The copy is returned typed as IClone, so callers cast it to the interface they need.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();

        /// <summary>
        /// Only the reference to src crosses the boundary. Any copying of its content into this
        /// object happens on the unmanaged side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

        /// <summary>
        /// No MarshalAs is given for the bool result, so it uses the runtime's default COM
        /// marshaling. IsIdentical below is declared the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
    }
#endregion
    #region Class GPCopyLinesToParcelTypeAsyncClass
    /// <summary>
    /// ArcToolbox Copy Lines To Parcel Type Async Class.
    /// </summary>
    [Guid("73B13E57-5A52-45F8-B014-C82EF14CC329")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPCopyLinesToParcelTypeAsyncClass : ESRI.ArcGIS.Geoprocessing.GPCopyLinesToParcelTypeAsync, ESRI.ArcGIS.Geoprocessing.IGPFunction
    {
        /// <summary>
        /// Declared outside the IGPFunction region and without a summary, this forwards to the COM
        /// object like every other member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();

        #region IGPFunction members

        /// <summary>
        /// Gets the Parameter Renderer of the GPCopyLinesToParcelTypeAsync.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern object GetRenderer([In][MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);

        /// <summary>
        /// Validates the GPCopyLinesToParcelTypeAsync parameters.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In]bool updateValues, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);

        /// <summary>
        ///  Executes the GPCopyLinesToParcelTypeAsync.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
        #endregion
    }
    #endregion
    #region Class GPCovAnnoDomainClass
    /// <summary>
    /// Implements the common domain set (IClone, IXMLSerialize, IPersistStream and IGPDomain) plus
    /// IGPAnnoDomain and IGxFilterInfo. The attribute order differs from the first class, but
    /// attribute order has no effect on the binding.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("B5C0DBCB-9953-4E01-A753-88C7EC07AF4F")]
    [ComImport]
    public class GPCovAnnoDomainClass : ESRI.ArcGIS.Geoprocessing.GPCovAnnoDomain, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.Geodatabase.IGPDomain, ESRI.ArcGIS.Geoprocessing.IGPAnnoDomain, ESRI.ArcGIS.Geodatabase.IGxFilterInfo
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        /// <summary>
        /// XML persistence goes through the IXMLSerializeData object passed in. Deserialize below
        /// reads through the same kind of object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        /// <summary>
        /// The class id is written into the out Guid by the unmanaged object. The caller supplies
        /// no initial value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out System.Guid pClassID);

        /// <summary>
        /// The managed caller gets no value back from this call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        /// <summary>
        /// The stream is handed over as an interface pointer, so reading advances the position of
        /// the caller's own stream object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);

        /// <summary>
        /// fClearDirty is an int rather than a bool here, so the caller passes a numeric flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In]int fClearDirty);

        /// <summary>
        /// The size is written into the out _ULARGE_INTEGER struct supplied by the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);

        /// <summary>
        /// The value is tested against this domain, and the answer comes back as an IGPMessage
        /// object rather than a bool.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage MemberOf([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value);

        /// <summary>
        /// Returns an IArray of filters for opening items. SaveGxObjectFilters below returns the
        /// set for saving.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.IArray OpenGxObjectFilters
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        public virtual extern ESRI.ArcGIS.esriSystem.IArray SaveGxObjectFilters
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    #endregion
    #region Class GPCoverageDomainClass
    /// <summary>
    /// Has the same member list as the annotation domain class. It differs only in its Guid and in
    /// implementing IGPCoverageDomain instead of IGPAnnoDomain, so the same calls reach a different
    /// unmanaged class.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("56781190-D49B-11D5-9341-0080C71A3226")]
    [ComImport]
    public class GPCoverageDomainClass : ESRI.ArcGIS.Geoprocessing.GPCoverageDomain, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.Geodatabase.IGPDomain, ESRI.ArcGIS.Geoprocessing.IGPCoverageDomain, ESRI.ArcGIS.Geodatabase.IGxFilterInfo
    {
        /// <summary>
        /// Cloning, comparison and persistence below follow the same pattern as the annotation
        /// domain, forwarding each call to the object created for this Guid.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out System.Guid pClassID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In]int fClearDirty);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);

        /// <summary>
        /// Membership is decided by the unmanaged coverage domain and reported as an IGPMessage.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage MemberOf([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value);

        public virtual extern ESRI.ArcGIS.esriSystem.IArray OpenGxObjectFilters
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        public virtual extern ESRI.ArcGIS.esriSystem.IArray SaveGxObjectFilters
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
    #endregion
    #region Class GPCoverageFeatureClassDomainClass
    /// <summary>
    /// Differs from the other two domain classes: it lacks IGxFilterInfo and its filter getters,
    /// and instead adds members through IGPCoverageFeatureClassDomain that edit the set of accepted
    /// coverage feature class types.
    /// </summary>
    [Guid("3FE7B260-CE52-11D5-933A-0080C71A3226")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPCoverageFeatureClassDomainClass : ESRI.ArcGIS.Geoprocessing.GPCoverageFeatureClassDomain, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.Geodatabase.IGPDomain, ESRI.ArcGIS.Geoprocessing.IGPCoverageFeatureClassDomain
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out System.Guid pClassID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In]int fClearDirty);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage MemberOf([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value);

        /// <summary>
        /// The enum goes across by value and is marked [In]. DeleteType below takes the same
        /// parameter to remove a type from the domain's set.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddType([In]ESRI.ArcGIS.DataSourcesFile.esriCoverageFeatureClassType Type);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DeleteType([In]ESRI.ArcGIS.DataSourcesFile.esriCoverageFeatureClassType Type);

        /// <summary>
        /// Builds an IArray from the given value on the unmanaged side.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ESRI.ArcGIS.esriSystem.IArray MakeList([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

        /// <summary>
        /// Takes a bool flag and a topology enum together, so a single call sets both the filter
        /// switch and the topology type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetTopologyFilter([In]bool Filter, [In]ESRI.ArcGIS.DataSourcesFile.esriFeatureClassTopology Type);
    }
    #endregion
    #region Class GPCreateMapServerCacheClass
    /// <summary>
    /// ArcToolbox Create Map Server Cache Class.
    /// </summary>
    [Guid("B28D53D5-612A-4C93-9F11-5D4B7B7CF2F5")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPCreateMapServerCacheClass : ESRI.ArcGIS.Geoprocessing.GPCreateMapServerCache, ESRI.ArcGIS.Geoprocessing.IGPFunction
    {
        /// <summary>
        /// Like the parcel class, this tool exposes IsLicensed next to its IGPFunction members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();

        #region IGPFunction members

        /// <summary>
        /// UnmanagedType.Struct marks the result as a COM VARIANT, so the managed object may be a
        /// boxed value, a string or a COM wrapper depending on what the unmanaged code returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In][MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);

        /// <summary>
        /// The parameter values arrive as one IArray, and the updateValues flag is passed through
        /// unchanged. The outcome comes back as an IGPMessages collection.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In]bool updateValues, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);

        /// <summary>
        /// All four arguments are [In] interface pointers. [In] controls copying of the references,
        /// not the objects behind them, so the unmanaged side can report through the caller's
        /// message collection and read cancellation state from the caller's TrackCancel object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
        #endregion
    }
    #endregion

}
