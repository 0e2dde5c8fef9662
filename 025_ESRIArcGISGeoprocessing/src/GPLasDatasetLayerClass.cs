/*
 * Wraps a creatable COM coclass, identified by the CLSID in its Guid attribute, so .NET code can
 * use it. Calling new on this class activates the native object through COM. Each extern member
 * marked InternalCall is then routed by the runtime to the matching slot on that object.
 * ClassInterfaceType.None means no class interface is generated, so callers reach members through
 * the listed interfaces, such as IGPLayer, IGPValue, IClone and IPersistStream. The get_/set_
 * pairs marked SpecialName are the two halves of COM properties, and all state they touch lives in
 * the native object, not in managed fields.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.Geoprocessing
{
  /// <summary>
  /// ComImport plus this Guid makes the runtime create the object by COM activation of that CLSID.
  /// Casting an instance to an interface is answered by QueryInterface on the native object, so a
  /// cast can fail at run time even when the interface is listed here.
  /// </summary>
  [ComImport()]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [Guid("F83945EE-CB37-4AC7-98EC-F25446A90A5D")]
  [ClassInterface(ClassInterfaceType.None)]
  public class GPLasDatasetLayerClass : GPLasDatasetLayer, IGPLasDatasetLayer, ESRI.ArcGIS.DataSourcesFile.IGPLayer, ESRI.ArcGIS.Geodatabase.IDEGeoDataset, ESRI.ArcGIS.Geodatabase.IGPValue, ESRI.ArcGIS.Geodatabase.IGPDescribe, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.esriSystem.IXMLVersionSupport, ESRI.ArcGIS.esriSystem.IDocumentVersionSupportGEN
  {
    /// <summary>
    /// None of these methods uses PreserveSig, so a failing HRESULT from the native call surfaces
    /// as a COMException. The BStr return is converted into a managed string by the marshaller.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string get_NameString();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_NameString([MarshalAs(UnmanagedType.BStr), In()] string pNamestring);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.Geometry.IEnvelope get_AreaOfInterest();
    /// <summary>
    /// The envelope crosses as a COM interface pointer, not as managed data, so a later change to
    /// the caller's envelope object may or may not be seen by the layer, depending on the native
    /// code.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_AreaOfInterest([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.Geometry.IEnvelope ppExtent);
    /// <summary>
    /// The four bounds are passed by value as given. Nothing on the managed side checks that xMin
    /// is at most xMax or that yMin is at most yMax.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void SetAOICoords([In()] double xMin, [In()] double yMin, [In()] double xMax, [In()] double yMax);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement get_DataElement();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_DataElement([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.Geodatabase.IDataElement ppDataElement);
    /// <summary>
    /// LayerID crosses as a plain 32-bit int with no marshalling conversion.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern int get_LayerID();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_LayerID([In()] int LayerID);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.Geodatabase.IFIDSet get_FIDSet();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_FIDSet([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.Geodatabase.IFIDSet ppFIDSet);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string get_LayerDefinitionXML();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_LayerDefinitionXML([MarshalAs(UnmanagedType.BStr), In()] string pLayerDefinitionXML);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string get_LayerDataConnectionXML();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_LayerDataConnectionXML([MarshalAs(UnmanagedType.BStr), In()] string pLayerDataConnectionXML);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string get_MapName();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_MapName([MarshalAs(UnmanagedType.BStr), In()] string pMapName);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string get_DisplayName();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_DisplayName([MarshalAs(UnmanagedType.BStr), In()] string pDisplayName);
    /// <summary>
    /// The return is typed as object because it is marshalled as a bare IUnknown pointer. Callers
    /// must cast it to the interface they need, which issues a QueryInterface on the returned
    /// object.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.IUnknown)]
    public virtual extern object get_LayerDefinition();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_LayerDefinition([MarshalAs(UnmanagedType.IUnknown), In()] object ppLayerDefinition);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.IUnknown)]
    public virtual extern object get_LayerDataConnection();
    /// <summary>
    /// The argument goes out as IUnknown, so any COM-visible object can be passed, and the type is
    /// checked only by the native code.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_LayerDataConnection([MarshalAs(UnmanagedType.IUnknown), In()] object ppLayerDataConnection);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.Geometry.IEnvelope get_Extent();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_Extent([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.Geometry.IEnvelope Extent);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.Geometry.ISpatialReference get_SpatialReference();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern void set_SpatialReference([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.Geometry.ISpatialReference SpatialReference);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.Geodatabase.IGPDataType get_DataType();
    /// <summary>
    /// By default COM interop marshalling, this bool crosses as a VARIANT_BOOL.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsEmpty();
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Empty();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string GetAsText();
    /// <summary>
    /// The text crosses as a BSTR, and the result is an IGPMessage interface pointer produced by
    /// the native object.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage SetAsText([MarshalAs(UnmanagedType.BStr), In()] string text);
    /// <summary>
    /// UnmanagedType.Struct marks the return as a VARIANT. Its managed type therefore depends on
    /// what the native object stores for the requested name, so callers should check the type
    /// before casting.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Struct)]
    public virtual extern object Describe([MarshalAs(UnmanagedType.BStr), In()] string Name);
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Serialize([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Deserialize([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Assign([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.esriSystem.IClone src);
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.esriSystem.IClone other);
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.esriSystem.IClone other);
    /// <summary>
    /// The CLSID is written to the out parameter; no HRESULT success code is returned to the
    /// caller.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GetClassID(out Guid pClassID);
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void IsDirty();
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Load([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.esriSystem.IStream pstm);
    /// <summary>
    /// fClearDirty is a COM BOOL passed as an int, so any nonzero value means true.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Save([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.esriSystem.IStream pstm, [In()] int fClearDirty);
    /// <summary>
    /// _ULARGE_INTEGER is the COM unsigned 64-bit size structure, filled in through the out
    /// parameter.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string get_MinNamespaceSupported();
    /// <summary>
    /// The version enum crosses by value as a 32-bit integer.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsSupportedAtVersion([In()] ESRI.ArcGIS.esriSystem.esriArcGISVersion docVersion);
    /// <summary>
    /// The result comes back as a VARIANT, like the Describe result, so the managed type of the
    /// returned object depends on the native code.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Struct)]
    public virtual extern object ConvertToSupportedObject([In()] ESRI.ArcGIS.esriSystem.esriArcGISVersion docVersion);

  }
}
