/*
 * Declares managed wrappers through which .NET code creates and calls COM classes; no logic runs
 * in managed code. Each region pairs an interface carrying CoClass with a ComImport class that has
 * the same Guid, so `new` on the interface creates the COM object whose CLSID is that Guid. Every
 * class member is extern with InternalCall, so each call is forwarded to the COM object, and the
 * MarshalAs attributes fix how strings, interfaces and variants cross the boundary. No fields are
 * declared, so any state lives in the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
 
#region CoClasses
  
  #region  GP3DObjectFeatureLayerTypeClass
  /// <summary>
  /// CoClass lets callers write `new GP3DObjectFeatureLayerType()`, which the compiler turns into
  /// creating GP3DObjectFeatureLayerTypeClass; the Guid here must match the class Guid below, or
  /// activation targets a different CLSID.
  /// </summary>
  [CoClass(typeof(GP3DObjectFeatureLayerTypeClass))]
  [Guid("E6E1800C-5942-4836-8367-EBE5A7472609")]
  public interface GP3DObjectFeatureLayerType : IGP3DObjectFeatureLayerType
  {
  }

  /// <summary>
  /// ComImport with no bodies means the runtime builds the object from the Guid as its CLSID;
  /// ClassInterfaceType.None suppresses a generated class interface, so callers reach members only
  /// through the interfaces listed here.
  /// </summary>
  [ComImport]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [ClassInterface(ClassInterfaceType.None)]
  [Guid("E6E1800C-5942-4836-8367-EBE5A7472609")]
  public class GP3DObjectFeatureLayerTypeClass : GP3DObjectFeatureLayerType, Geodatabase.IGPDataType, IGP3DObjectFeatureLayerType, esriSystem.IClone, DataSourcesFile.IGPLayerType, Geodatabase.IDEGeoDatasetType, Geodatabase.IGxFilterInfo
  {
    /// <summary>
    /// BStr marshalling converts the returned COM BSTR into a managed string, so the caller never
    /// frees native memory.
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
    /// Interface marshalling wraps the returned COM pointer in a runtime callable wrapper typed as
    /// esriSystem.UID.
    /// </summary>
    public virtual extern esriSystem.UID ControlCLSID
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      get;
    }

    public virtual extern esriSystem.IName FullName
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
    /// An int crosses the boundary unchanged, so no MarshalAs is needed here.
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
    /// The text goes in as an [In] BSTR, so the COM side works on its own copy; the created value
    /// comes back as an IGPValue interface.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern Geodatabase.IGPValue CreateValue([In] [MarshalAs(UnmanagedType.BStr)] string text);

    /// <summary>
    /// Returns an IGPMessage object instead of throwing, so the caller must inspect the result to
    /// learn the outcome.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern Geodatabase.IGPMessage ValidateDataType([In] [MarshalAs(UnmanagedType.Interface)] Geodatabase.IGPDataType Type);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern Geodatabase.IGPMessage ValidateValue([In] [MarshalAs(UnmanagedType.Interface)] Geodatabase.IGPValue Value, [In] [MarshalAs(UnmanagedType.Interface)] Geodatabase.IGPDomain Domain);

    /// <summary>
    /// Clone is typed as esriSystem.IClone, so callers cast the result to the interface they need.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern esriSystem.IClone Clone();

    /// <summary>
    /// Assign takes the source by [In] interface pointer; the marshaller does not pass the
    /// reference back out.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IClone src);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IClone other);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IClone other);

    /// <summary>
    /// Both filter properties hand back esriSystem.IArray wrappers, and callers read their elements
    /// through that interface.
    /// </summary>
    public virtual extern esriSystem.IArray OpenGxObjectFilters
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      get;
    }

    public virtual extern esriSystem.IArray SaveGxObjectFilters
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      get;
    }
  }
  #endregion
  
  #region  GPAnalysisCellSizeClass
  /// <summary>
  /// Same CoClass pairing as above; the Guid must stay equal to GPAnalysisCellSizeClass's Guid.
  /// </summary>
  [CoClass(typeof(GPAnalysisCellSizeClass))]
  [Guid("D042DFF8-EAA2-4706-B3DE-6E62CFEDA76A")]
  public interface GPAnalysisCellSize : IGPAnalysisCellSize
  {
  }

  /// <summary>
  /// Besides IGPValue and IClone, this class implements IXMLSerialize and IPersistStream, so its
  /// state can be written as XML or to a stream.
  /// </summary>
  [ComImport]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [Guid("D042DFF8-EAA2-4706-B3DE-6E62CFEDA76A")]
  public class GPAnalysisCellSizeClass : GPAnalysisCellSize, IGPAnalysisCellSize, Geodatabase.IGPValue, esriSystem.IClone, esriSystem.IXMLSerialize, esriSystem.IPersistStream
  {
    public virtual extern Geodatabase.IGPDataType DataType
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      get;
    }

    /// <summary>
    /// IsEmpty and Empty both forward to the COM object, which holds the value that Empty clears
    /// and IsEmpty tests.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsEmpty();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Empty();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string GetAsText();

    /// <summary>
    /// SetAsText reports a parse or validation outcome as an IGPMessage rather than an exception.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern Geodatabase.IGPMessage SetAsText([In] [MarshalAs(UnmanagedType.BStr)] string text);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern esriSystem.IClone Clone();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IClone src);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IClone other);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IClone other);

    /// <summary>
    /// Serialize and Deserialize exchange state through the IXMLSerializeData object the caller
    /// supplies.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Serialize([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IXMLSerializeData data);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Deserialize([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IXMLSerializeData data);

    /// <summary>
    /// The class id comes back through an out parameter instead of a return value.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GetClassID(out Guid pClassID);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void IsDirty();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IStream pstm);

    /// <summary>
    /// Per IPersistStream, a nonzero fClearDirty tells the object to clear its dirty flag after
    /// saving.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IStream pstm, [In] int fClearDirty);

    /// <summary>
    /// The maximum size comes back as an esriSystem._ULARGE_INTEGER struct through the out
    /// parameter.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GetSizeMax(out esriSystem._ULARGE_INTEGER pcbSize);
  }
  #endregion
  
  #region  GPAnalysisCellSizeTypeClass
  /// <summary>
  /// CoClass pairing for the type class below; both Guids must match.
  /// </summary>
  [CoClass(typeof(GPAnalysisCellSizeTypeClass))]
  [Guid("380B3870-C00B-45D1-98B5-7878E42F37B7")]
  public interface GPAnalysisCellSizeType : IGPAnalysisCellSizeType
  {
  }

  /// <summary>
  /// This class implements only IGPDataType and IClone besides its own interface, without the layer
  /// and filter interfaces of the first type class.
  /// </summary>
  [ComImport]
  [Guid("380B3870-C00B-45D1-98B5-7878E42F37B7")]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [ClassInterface(ClassInterfaceType.None)]
  public class GPAnalysisCellSizeTypeClass : GPAnalysisCellSizeType, IGPAnalysisCellSizeType, Geodatabase.IGPDataType, esriSystem.IClone
  {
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

    public virtual extern esriSystem.UID ControlCLSID
    {
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.Interface)]
      get;
    }

    public virtual extern esriSystem.IName FullName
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
    /// Builds an IGPValue from text; the data type object acts as the factory for its values.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern Geodatabase.IGPValue CreateValue([In] [MarshalAs(UnmanagedType.BStr)] string text);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern Geodatabase.IGPMessage ValidateDataType([In] [MarshalAs(UnmanagedType.Interface)] Geodatabase.IGPDataType Type);

    /// <summary>
    /// Checks a value against the given domain and returns the outcome as an IGPMessage.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern Geodatabase.IGPMessage ValidateValue([In] [MarshalAs(UnmanagedType.Interface)] Geodatabase.IGPValue Value, [In] [MarshalAs(UnmanagedType.Interface)] Geodatabase.IGPDomain Domain);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern esriSystem.IClone Clone();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IClone src);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IClone other);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IClone other);
  }
  #endregion
  
  #region  GPAnalyzeParcelsByLeastSquaresAdjustmentAsyncClass
  /// <summary>
  /// The CoClass interface adds no members of its own and inherits only IGPFunction.
  /// </summary>
  [CoClass(typeof(GPAnalyzeParcelsByLeastSquaresAdjustmentAsyncClass))]
  [Guid("701898D4-FF35-4EBC-B78A-B8DA8596865F")]
  public interface GPAnalyzeParcelsByLeastSquaresAdjustmentAsync : IGPFunction
  {
  }

  /// <summary>
  /// The class implements IGPFunction alone, so IsLicensed, GetRenderer, Validate and Execute are
  /// its entire surface.
  /// </summary>
  [ComImport]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [Guid("701898D4-FF35-4EBC-B78A-B8DA8596865F")]
  public class GPAnalyzeParcelsByLeastSquaresAdjustmentAsyncClass : GPAnalyzeParcelsByLeastSquaresAdjustmentAsync, IGPFunction
  {
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsLicensed();

    /// <summary>
    /// UnmanagedType.Struct marshals the return as a VARIANT, so the caller receives a boxed object
    /// and must type-test it.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Struct)]
    public virtual extern object GetRenderer([In] [MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);

    /// <summary>
    /// Validate takes the parameter values as an esriSystem.IArray together with the environment
    /// manager; the updateValues flag is passed through as a bool.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern Geodatabase.IGPMessages Validate([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IArray paramvalues, [In] bool updateValues, [In] [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);

    /// <summary>
    /// The messages object is passed by [In] interface pointer, so entries the COM side adds to it
    /// are visible to the caller; TrackCancel is handed over as an esriSystem.ITrackCancel.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Execute([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IArray paramvalues, [In] [MarshalAs(UnmanagedType.Interface)] esriSystem.ITrackCancel TrackCancel, [In] [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In] [MarshalAs(UnmanagedType.Interface)] Geodatabase.IGPMessages message);
  }
  #endregion
  
  #region  GPAnalyzeRasterAnalysisDataLocationClass
  /// <summary>
  /// CoClass pairing for the class below, again with matching Guids.
  /// </summary>
  [CoClass(typeof(GPAnalyzeRasterAnalysisDataLocationClass))]
  [Guid("64EAEF33-05A8-43C6-BC9C-1CB0F669AD85")]
  public interface GPAnalyzeRasterAnalysisDataLocation : IGPFunction
  {
  }

  /// <summary>
  /// This class has the same IGPFunction-only member layout as the class above but a different
  /// CLSID.
  /// </summary>
  [ComImport]
  [Guid("64EAEF33-05A8-43C6-BC9C-1CB0F669AD85")]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  public class GPAnalyzeRasterAnalysisDataLocationClass : GPAnalyzeRasterAnalysisDataLocation, IGPFunction
  {
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsLicensed();

    /// <summary>
    /// The renderer again comes back as a VARIANT boxed into object.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Struct)]
    public virtual extern object GetRenderer([In] [MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern Geodatabase.IGPMessages Validate([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IArray paramvalues, [In] bool updateValues, [In] [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);

    /// <summary>
    /// Execute returns nothing, so results reach the caller only through the objects passed in,
    /// such as the messages object.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Execute([In] [MarshalAs(UnmanagedType.Interface)] esriSystem.IArray paramvalues, [In] [MarshalAs(UnmanagedType.Interface)] esriSystem.ITrackCancel TrackCancel, [In] [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In] [MarshalAs(UnmanagedType.Interface)] Geodatabase.IGPMessages message);
  }
  #endregion
  
#endregion
}
