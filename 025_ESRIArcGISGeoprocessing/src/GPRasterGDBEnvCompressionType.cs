/*
 * Makes a creatable COM data-type class usable from managed code through its data-type and cloning
 * interfaces. Every member is an extern stub that the runtime forwards to the COM object named by
 * the class Guid, so no managed state or logic sits here. Strings cross as BSTRs and objects cross
 * as COM interface pointers. CreateValue and the two Validate methods make up the data-type side,
 * while Clone, Assign, IsEqual and IsIdentical handle copying and comparing.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using ESRI.ArcGIS.esriSystem;
  using ESRI.ArcGIS.Geodatabase;

  /// <summary>
  /// ComImport plus the Guid means `new` activates the COM class instead of building a managed
  /// object. ClassInterfaceType.None means callers reach members only by casting to one of the
  /// listed interfaces. A different Guid would activate a different COM class.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("3A6E3231-E3E8-4827-B8BD-49E17B43D1A9"), ClassInterface(ClassInterfaceType.None)]
  public class GPRasterGDBEnvCompressionTypeClass : GPRasterGDBEnvCompressionType, IGPRasterGDBEnvCompressionType, IGPDataType, IClone
  {
    /// <summary>
    /// These are read-only metadata properties. Each getter is a call into the COM object, and
    /// nothing is cached on the managed side.
    /// </summary>
    public extern virtual string Name { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    public extern virtual string DisplayName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    public extern virtual UID ControlCLSID { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    public extern virtual IName FullName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    public extern virtual string HelpFile { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    public extern virtual int HelpContext { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    public extern virtual string MetadataFile { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

    /// <summary>
    /// Builds a value of this data type from text. The string is passed in as a BSTR, and the new
    /// value comes back as an IGPValue interface pointer.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public extern virtual IGPValue CreateValue([MarshalAs(UnmanagedType.BStr), In] string text);

    /// <summary>
    /// ValidateDataType checks another data type against this one, and ValidateValue checks a value
    /// against a domain. Both hand their outcome back as an IGPMessage object rather than a bool.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public extern virtual IGPMessage ValidateDataType([MarshalAs(UnmanagedType.Interface), In] IGPDataType Type);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public extern virtual IGPMessage ValidateValue([MarshalAs(UnmanagedType.Interface), In] IGPValue Value, [MarshalAs(UnmanagedType.Interface), In] IGPDomain Domain);

    /// <summary>
    /// Clone returns a new IClone, Assign copies state from src into this object, and IsEqual and
    /// IsIdentical compare with another IClone. All of this work happens in the COM object.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public extern virtual IClone Clone();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void Assign([MarshalAs(UnmanagedType.Interface), In] IClone src);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual bool IsEqual([MarshalAs(UnmanagedType.Interface), In] IClone other);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual bool IsIdentical([MarshalAs(UnmanagedType.Interface), In] IClone other);
  }
}
