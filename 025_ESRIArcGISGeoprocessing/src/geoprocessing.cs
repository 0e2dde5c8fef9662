using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;

namespace ESRI.ArcGIS.Geoprocessing
{
  //
  // Summary:
  //     Diagram Layer Properties for composite layer classes. 
  [ComImport]
  [Guid("F5CF3DCB-3514-4400-845E-A6AAA69EC406")]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  public class GPDiagramLayerTypeClass : GPDiagramLayerType, ESRI.ArcGIS.DataSourcesFile.IGPLayerType, IGPCompositeLayerType, IGPDiagramLayerType, IGPDataType, IDEGeoDatasetType, IGxFilterInfo, IClone
  {
    // Summary:
    //     The name of the data type.
    public virtual extern string Name { [return: MarshalAs(UnmanagedType.BStr)] get; }
    //
    // Summary:
    //     The display name of data type.
    public virtual extern string DisplayName { [return: MarshalAs(UnmanagedType.BStr)] get; }
    //
    // Summary:
    //     The control assigned to the values associated with this data type.
    public virtual extern UID ControlCLSID { [return: MarshalAs(UnmanagedType.Interface)] get; }
    //
    // Summary:
    //     The name object of this data type.
    public virtual extern IName FullName { [return: MarshalAs(UnmanagedType.Interface)] get; }
    //
    // Summary:
    //     The fully qualified location and name of the help file associated with this
    //     data type.
    public virtual extern string HelpFile { [return: MarshalAs(UnmanagedType.BStr)] get; }
    //
    // Summary:
    //     Specifies the help menu item (context id) within the Help file for this tool.
    public virtual extern int HelpContext { get; }
    //
    // Summary:
    //     Fully qualified name of the metadata file associated with this data type.
    public virtual extern string MetadataFile { [return: MarshalAs(UnmanagedType.BStr)] get; }

    // Summary:
    //     Coerces the value from a text representation to the data type represented by
    //     this object. Returns an IGPValue object of the data type determined from the
    //     text passed in.
    //
    // Parameters:
    //   text:
    //     The text string to coerce to the appropriate IGPValue.
    //
    // Returns:
    //     An IGPValue object of the appropriate data type.
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern IGPValue CreateValue([In][MarshalAs(UnmanagedType.BStr)] string text);
    //
    // Summary:
    //     Determines if the specified data type is compatible with this data type. Returns
    //     a IGPMessage indicating a GPMessageSeverityError if not.
    //
    // Parameters:
    //   type:
    //     The data type to validate.
    //
    // Returns:
    //     A reference to an IGPMessage interface.
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern IGPMessage ValidateDataType([In][MarshalAs(UnmanagedType.Interface)] IGPDataType Type);
    //
    // Summary:
    //     Determines if the specified value is valid against this type and its associated
    //     domain. Returns a IGPMessage indicating a GPMessageSeverityError if it does
    //     not match.
    //
    // Parameters:
    //   Value:
    //     The value to validate.
    //
    //   Domain:
    //     The domain to validate against.
    //
    // Returns:
    //     A reference to an IGPMessage interface.
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern IGPMessage ValidateValue([In][MarshalAs(UnmanagedType.Interface)] IGPValue Value, [In][MarshalAs(UnmanagedType.Interface)] IGPDomain Domain);
    //
    // Summary:
    //     The GxObject filter default to use when opening and saving files within the
    //     dialog boxes.
    public virtual extern IArray OpenGxObjectFilters { [return: MarshalAs(UnmanagedType.Interface)] get; }
    //
    // Summary:
    //     The GxObject filter default to use when saving files within the dialog boxes.
    public virtual extern IArray SaveGxObjectFilters { [return: MarshalAs(UnmanagedType.Interface)] get; }

    /// <summary>
    /// The IClone members below let a data type be copied and compared without knowing its concrete
    /// class. As with every extern member of a ComImport class, the call goes straight to the COM
    /// object. A failing HRESULT comes back to .NET as an exception, not a return value. Clone
    /// returns a separate object, so changing the copy leaves this instance as it was.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern IClone Clone();
    /// <summary>
    /// Overwrites this object's properties with those of src. Pass an object of the same class.
    /// Whether another class is accepted, or how it is rejected, is up to the COM implementation
    /// and shows up only as an exception.
    /// </summary>
    public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] IClone src);
    /// <summary>
    /// Compares property values only. Two distinct objects built from the same settings can report
    /// true here.
    /// </summary>
    public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] IClone other);
    /// <summary>
    /// A stricter test than IsEqual. Do not treat a true from IsEqual as implying true here, or the
    /// reverse for a false.
    /// </summary>
    public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] IClone other);
  }
}

namespace ESRI.ArcGIS.Geoprocessing
{
  //
  // Summary:
  //     Class for Differences (Advanced) geoprocessing function.
  [ComImport]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [Guid("B7077278-E63E-4A77-84D2-18A5608765C8")]
  [ClassInterface(ClassInterfaceType.None)]
  public class GPDifferencesAsyncClass : GPDifferencesAsync, IGPFunction
  {
    //
    // Summary:
    //     True if this function is licensed.
    public virtual extern bool IsLicensed();

    // Summary:
    //     Returns the suggested renderer for the given parameter.
    //
    // Parameters:
    //   pParam:
    //     The parameter needing a renderer.
    //
    // Returns:
    //     The suggested renderer.
    [return: MarshalAs(UnmanagedType.Struct)]
    public virtual extern object GetRenderer([In][MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
    //
    // Summary:
    //     Validates this function given the parameter values passed in.
    //
    // Parameters:
    //   paramvalues:
    //     The parameter array for validation.
    //
    //   updateValues:
    //     A value to determine if you should update the values as you validate.
    //
    //   envMgr:
    //     A reference to an IGPEnvironmentManager interface.
    //
    // Returns:
    //     A reference to an IGPMessages collection.
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern IGPMessages Validate([In][MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
    //
    // Summary:
    //     Executes this tool.
    //
    // Parameters:
    //   paramvalues:
    //     Array of parameter values to be used during execution.
    //
    //   TrackCancel:
    //     Reference to the application's Trackcancel object.
    //
    //   envMgr:
    //     A reference to an IGPEnvironmentManager interface.
    //
    //   message:
    //     A reference to an IGPMessages collection object for validation and messaging.
    public virtual extern void Execute([In][MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In][MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In][MarshalAs(UnmanagedType.Interface)] IGPMessages message);
  }
}

namespace ESRI.ArcGIS.Geoprocessing
{
  //
  // Summary:
  //     Dimension Layer data type
  [ComImport]
  [Guid("1A761B28-F0F8-44F6-9354-32FCD691B21D")]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  public class GPDimensionLayerClass : GPDimensionLayer, IGPValue, IGPDimensionLayer, IClone, IGPDescribe, IXMLSerialize, IPersistStream, ESRI.ArcGIS.DataSourcesFile.IGPLayer, IDEGeoDataset
  {
    //
    // Summary:
    //     The data type of the value.
    public virtual extern IGPDataType DataType { [return: MarshalAs(UnmanagedType.Interface)] get; }

    // Summary:
    //     True if the value is empty.
    public virtual extern bool IsEmpty();
    //
    // Summary:
    //     Used to clear the current value.
    public virtual extern void Empty();
    //
    // Summary:
    //     This function will return the set text representation (see SetAsText) of this
    //     value.
    //
    // Returns:
    //     The text representation of this GPValue.
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string GetAsText();
    //
    // Summary:
    //     Coerces the text representation and hops it into this value.
    //
    // Parameters:
    //   text:
    //     The text representation of the value to set.
    //
    // Returns:
    //     A reference to an IGPMessage interface.
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern IGPMessage SetAsText([In][MarshalAs(UnmanagedType.BStr)] string text);
    //
    // Summary:
    //     Returns the property of this value that is named by the given name.
    //
    // Parameters:
    //   Name:
    //     The Name to describe things in relation to.
    //
    // Returns:
    //     The property value.
    [return: MarshalAs(UnmanagedType.Struct)]
    public virtual extern object Describe([In][MarshalAs(UnmanagedType.BStr)] string Name);

    // Summary:
    //     Makes a duplicate of this object and returns it via the out parameter.
    //
    // Returns:
    //     A reference to an IClone interface.
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern IClone Clone();
    //
    // Summary:
    //     Initializes this object's properties with those of an existing object.
    //
    // Parameters:
    //   src:
    //     A reference to an IClone interface.
    public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] IClone src);
    //
    // Summary:
    //     Checks whether the properties on this object equal another.
    //
    // Parameters:
    //   other:
    //     An object implementing IClone with which to compare.
    //
    // Returns:
    //     True if both objects have identical properties.
    public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] IClone other);
    //
    // Summary:
    //     Checks whether the properties on this object equal another.
    //
    // Parameters:
    //   other:
    //     An object implementing IClone with which to compare.
    //
    // Returns:
    //     (Pointer) True if both objects have identical properties.
    public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] IClone other);

    // Summary:
    //     Serializes this object - stores internal properties into a stream.
    //
    // Parameters:
    //   data:
    //     (in) An IXMLSerializeData wrapper around a pointer to an XML data packet
    //     that we want to store data to.
    public virtual extern void Serialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
    //
    // Summary:
    //     De-serializes this object - loads internal properties from a stream.
    //
    // Parameters:
    //   data:
    //     (in) An IXMLSerializeData wrapper around a pointer to an XML data packet
    //     that we want to get data from.
    public virtual extern void Deserialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

    // Summary:
    //     Gets the class identifier (CLSID) of this object.
    //
    // Parameters:
    //   pClassID:
    //     (out) Pointer to the storage for the CLSID, when this method returns.
    public virtual extern void GetClassID(out Guid pClassID);
    /// <summary>
    /// Part of IPersistStream. The declaration has no return value, so the dirty state is carried
    /// only in the COM result code. A success code that is not zero does not raise an exception.
    /// Only failure codes surface, as exceptions, so nothing from this call tells the caller
    /// whether the object has changed since the last Save.
    /// </summary>
    public virtual extern void IsDirty();
    //
    // Summary:
    //     Initializes an object that was previously created but doesn't yet have any data.
    //     This object uses the data at pstm to determine what properties this object
    //     should have.
    //
    // Parameters:
    //   pstm:
    //     Stream object to be used when loading data.
    public virtual extern void Load([In][MarshalAs(UnmanagedType.Interface)] IStream pstm);
    //
    // Summary:
    //     Saves this objects data to a the given stream.
    //
    // Parameters:
    //   pstm:
    //     Stream object to be used when saving data.
    //
    //   fClearDirty:
    //     Clear the objects dirty data flag after the save.
    public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
    /// <summary>
    /// Gives the upper bound, in bytes, of what Save would write to a stream. Use it to size a
    /// buffer or stream before Save. The value is an estimate, so treat it as a ceiling rather than
    /// the exact length written.
    /// </summary>
    public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

    // Summary:
    //     The name of the layer.
    public virtual extern string NameString { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    //
    // Summary:
    //     The area of interest to be used when this layer is symbolized by a data symbol.
    public virtual extern IEnvelope AreaOfInterest { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
    //
    // Summary:
    //     The data element.
    public virtual extern IDataElement DataElement { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
    //
    // Summary:
    //     The layer id.
    public virtual extern int LayerID { get; [param: In] set; }
    //
    // Summary:
    //     Returns a FIDSet for this dataset.
    public virtual extern IFIDSet FIDSet { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
    //
    // Summary:
    //     The XML schema for the layer definition (i.e. table's query definition).
    public virtual extern string LayerDefinitionXML { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    //
    // Summary:
    //     The XML for the layer data connection.
    public virtual extern string LayerDataConnectionXML { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    //
    // Summary:
    //     The map name.
    public virtual extern string MapName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    //
    // Summary:
    //     The display name.
    public virtual extern string DisplayName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    //
    // Summary:
    //     The layer properties.
    public virtual extern object LayerDefinition { [return: MarshalAs(UnmanagedType.IUnknown)] get; [param: In, MarshalAs(UnmanagedType.IUnknown)] set; }
    //
    // Summary:
    //     The layer data connection information.
    public virtual extern object LayerDataConnection { [return: MarshalAs(UnmanagedType.IUnknown)] get; [param: In, MarshalAs(UnmanagedType.IUnknown)] set; }
    //
    // Summary:
    //     Returns the extent of the data with the current projection.
    public virtual extern IEnvelope Extent { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
    //
    // Summary:
    //     Returns the spatial reference of this dataset, or null if this dataset is non-spatial.
    public virtual extern ISpatialReference SpatialReference { [return: MarshalAs(UnmanagedType.Interface)] get; [param: In, MarshalAs(UnmanagedType.Interface)] set; }
    // 
    // Summary:
    //     Sets the area of interest with extent described by 4 coordinates.
    //
    // Parameters:
    //   xMin:
    //     (in) The X minimum of the area of interest.
    //
    //   yMin:
    //     (in) The Y minimum of the area of interest.
    //
    //   xMax:
    //     (in) The X maximum of the area of interest.
    //
    //   yMax:
    //     (in) The Y maximum of the area of interest.
    public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);
  }
}
