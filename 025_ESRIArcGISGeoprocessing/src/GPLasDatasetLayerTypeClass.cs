/*
 * Wraps a second creatable COM coclass, identified by its own CLSID, in the same way: new
 * activates the native object, and each extern InternalCall member forwards to it. Almost all
 * members are read-only property getters or methods that return interface pointers or BSTRs;
 * Assign only takes its source object. Casting an instance to any interface goes through
 * QueryInterface on the native object, which holds all state.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.Geoprocessing
{
  /// <summary>
  /// Because of ClassInterfaceType.None, no class interface is exposed; callers go through the
  /// interfaces listed on this class.
  /// </summary>
  [ComImport()]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [Guid("3049BD39-6BC1-41FD-BEF4-55015DF0E402")]
  [ClassInterface(ClassInterfaceType.None)]
  public class GPLasDatasetLayerTypeClass : GPLasDatasetLayerType, IGPLasDatasetLayerType, ESRI.ArcGIS.Geodatabase.IDEGeoDatasetType, ESRI.ArcGIS.DataSourcesFile.IGPLayerType, ESRI.ArcGIS.Geodatabase.IGxFilterInfo, ESRI.ArcGIS.Geodatabase.IGPDataType, ESRI.ArcGIS.esriSystem.IClone
  {
    /// <summary>
    /// The filters come back as an IArray interface pointer owned by COM reference counting, not as
    /// a managed collection.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.esriSystem.IArray get_OpenGxObjectFilters();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.esriSystem.IArray get_SaveGxObjectFilters();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string get_Name();
    /// <summary>
    /// This explicit implementation occupies the IGPDataType.Name slot separately from the public
    /// get_Name. A call through an IGPDataType reference reaches this member, not get_Name.
    /// </summary>
    extern string ESRI.ArcGIS.Geodatabase.IGPDataType.Name { get; }
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string get_DisplayName();
    /// <summary>
    /// The UID comes back as a COM object reference, not as a managed Guid.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.esriSystem.UID get_ControlCLSID();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.esriSystem.IName get_FullName();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string get_HelpFile();
    /// <summary>
    /// HelpContext crosses as a plain 32-bit int.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    public virtual extern int get_HelpContext();
    [MethodImpl(MethodImplOptions.InternalCall)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.BStr)]
    public virtual extern string get_MetadataFile();
    /// <summary>
    /// CreateValue takes a BSTR and returns an IGPValue interface pointer built by the native
    /// object; a failing HRESULT raises a COMException.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([MarshalAs(UnmanagedType.BStr), In()] string text);
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.Geodatabase.IGPDataType Type);
    /// <summary>
    /// Both arguments cross as interface pointers, and the outcome comes back as an IGPMessage
    /// pointer rather than as a bool.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.Geodatabase.IGPValue Value, [MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);
    /// <summary>
    /// These IClone members are separate declarations from the same-named ones on
    /// GPLasDatasetLayerClass, and each one forwards to its own class's native object.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Assign([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.esriSystem.IClone src);
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.esriSystem.IClone other);
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface), In()] ESRI.ArcGIS.esriSystem.IClone other);

  }
}
