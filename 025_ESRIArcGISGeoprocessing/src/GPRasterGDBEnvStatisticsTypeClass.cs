/*
 * Exposes a creatable COM data-type class to managed code through its data-type and cloning
 * interfaces. Each member is an extern stub forwarded by the runtime to the COM object named by
 * the class Guid, so no managed state is kept here. Strings travel as BSTRs and objects travel as
 * COM interface pointers. CreateValue and the Validate methods handle values of this type, and
 * Clone, Assign, IsEqual and IsIdentical copy and compare the type object.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using ESRI.ArcGIS.esriSystem;
  using ESRI.ArcGIS.Geodatabase;

  /// <summary>
  /// ComImport and the Guid make `new` activate the COM class, not a managed object. With
  /// ClassInterfaceType.None, callers must cast to one of the listed interfaces to reach members.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("35907611-034A-4CA4-A707-4F98ED961EFA"), ClassInterface(ClassInterfaceType.None)]
  public class GPRasterGDBEnvStatisticsTypeClass : GPRasterGDBEnvStatisticsType, IGPRasterGDBEnvStatisticsType, IGPDataType, IClone
  {
    /// <summary>
    /// These are read-only metadata properties. Every getter calls into the COM object, and nothing
    /// is stored on the managed side.
    /// </summary>
    public extern virtual string Name { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    public extern virtual string DisplayName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    public extern virtual UID ControlCLSID { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    public extern virtual IName FullName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    public extern virtual string HelpFile { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    public extern virtual int HelpContext { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    public extern virtual string MetadataFile { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

    /// <summary>
    /// Turns text into a value of this data type. The text is passed as a BSTR, and the new value
    /// is returned as an IGPValue interface pointer.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public extern virtual IGPValue CreateValue([MarshalAs(UnmanagedType.BStr), In] string text);

    /// <summary>
    /// ValidateDataType checks a data type, and ValidateValue checks a value against a domain. Each
    /// reports its outcome as an IGPMessage object rather than a bool.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public extern virtual IGPMessage ValidateDataType([MarshalAs(UnmanagedType.Interface), In] IGPDataType Type);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public extern virtual IGPMessage ValidateValue([MarshalAs(UnmanagedType.Interface), In] IGPValue Value, [MarshalAs(UnmanagedType.Interface), In] IGPDomain Domain);

    /// <summary>
    /// Clone produces a new IClone, Assign copies state in from src, and IsEqual and IsIdentical
    /// compare with another IClone. The work is done by the COM object.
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
