/*
 * Gives managed code a creatable COM data-type class that works through its data-type and cloning
 * interfaces. Each member is an extern stub that the runtime sends to the COM object named by the
 * class Guid, with no managed fields or logic in between. Text crosses as BSTRs and objects cross
 * as COM interface pointers. CreateValue, ValidateDataType and ValidateValue describe and check
 * values, while Clone, Assign, IsEqual and IsIdentical copy and compare the type object itself.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using ESRI.ArcGIS.esriSystem;
  using ESRI.ArcGIS.Geodatabase;

  /// <summary>
  /// Because of ComImport and the Guid, `new` activates the COM class rather than a managed object.
  /// ClassInterfaceType.None leaves no class interface, so members are used through one of the
  /// interfaces listed below.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("59BA607A-071B-44F3-806E-CD4751C49EB9"), ClassInterface(ClassInterfaceType.None)]
  public class GPRasterGDBEnvPyramidTypeClass : GPRasterGDBEnvPyramidType, IGPRasterGDBEnvPyramidType, IGPDataType, IClone
  {
    /// <summary>
    /// These are read-only metadata getters. Every read is a call into the COM object, with no
    /// managed caching.
    /// </summary>
    public extern virtual string Name { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    public extern virtual string DisplayName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    public extern virtual UID ControlCLSID { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    public extern virtual IName FullName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    public extern virtual string HelpFile { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    public extern virtual int HelpContext { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    public extern virtual string MetadataFile { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

    /// <summary>
    /// Creates a value of this data type from the given text. The text goes in as a BSTR, and the
    /// result comes out as an IGPValue interface pointer.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public extern virtual IGPValue CreateValue([MarshalAs(UnmanagedType.BStr), In] string text);

    /// <summary>
    /// Both validators return an IGPMessage object instead of a bool. ValidateDataType compares a
    /// data type, and ValidateValue checks a value against the given domain.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public extern virtual IGPMessage ValidateDataType([MarshalAs(UnmanagedType.Interface), In] IGPDataType Type);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public extern virtual IGPMessage ValidateValue([MarshalAs(UnmanagedType.Interface), In] IGPValue Value, [MarshalAs(UnmanagedType.Interface), In] IGPDomain Domain);

    /// <summary>
    /// Clone yields a new IClone, Assign takes its state from src, and IsEqual and IsIdentical
    /// compare with another IClone. The COM object does all of this work.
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
