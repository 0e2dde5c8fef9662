/*
 * Wraps a creatable COM value object so managed code can use it as a geoprocessing value. The
 * value can be emptied, read and written as text, cloned and compared, and persisted. Every member
 * is an extern stub routed to the COM object identified by the class Guid. As a result, the
 * object's state lives on the COM side and is shared by whichever listed interface the caller
 * casts to. There are two persistence routes: Serialize and Deserialize work through
 * IXMLSerializeData, and Save and Load work through a COM IStream.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using ESRI.ArcGIS.esriSystem;
  using ESRI.ArcGIS.Geodatabase;

  /// <summary>
  /// ComImport and FCanCreate let `new` activate the COM class named by the Guid. With
  /// ClassInterfaceType.None, members are reached by casting to a listed interface such as IGPValue
  /// or IPersistStream.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("23FB67CA-72AD-4A7B-B4AC-3705C1C5D6CF"), ClassInterface(ClassInterfaceType.None)]
  public class GPRasterGDBEnvPyramidClass : GPRasterGDBEnvPyramid, IGPRasterGDBEnvPyramid4, IGPValue, IClone, IXMLSerialize, IPersistStream
  {
    /// <summary>
    /// Returns the data-type object that describes this value, as an interface pointer from the COM
    /// side.
    /// </summary>
    public extern virtual IGPDataType DataType { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

    /// <summary>
    /// IsEmpty reports whether the value holds anything, and Empty clears it. Both act on the COM
    /// object's own state.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual bool IsEmpty();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void Empty();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public extern virtual string GetAsText();

    /// <summary>
    /// Parses text into the value. The outcome comes back as an IGPMessage object rather than a
    /// bool, so callers inspect the message.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public extern virtual IGPMessage SetAsText([MarshalAs(UnmanagedType.BStr), In] string text);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public extern virtual IClone Clone();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void Assign([MarshalAs(UnmanagedType.Interface), In] IClone src);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual bool IsEqual([MarshalAs(UnmanagedType.Interface), In] IClone other);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual bool IsIdentical([MarshalAs(UnmanagedType.Interface), In] IClone other);

    /// <summary>
    /// Serialize writes the value's state into the supplied IXMLSerializeData, and Deserialize
    /// reads it back from one.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void Serialize([MarshalAs(UnmanagedType.Interface), In] IXMLSerializeData data);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void Deserialize([MarshalAs(UnmanagedType.Interface), In] IXMLSerializeData data);

    /// <summary>
    /// GetClassID, IsDirty, Load, Save and GetSizeMax follow the COM IPersistStream contract, which
    /// lets the value be stored in and restored from any IStream.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void GetClassID(out Guid pClassID);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void IsDirty();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void Load([MarshalAs(UnmanagedType.Interface), In] IStream pstm);

    /// <summary>
    /// fClearDirty is an int carrying a COM BOOL, where nonzero asks the object to clear its dirty
    /// state after saving.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void Save([MarshalAs(UnmanagedType.Interface), In] IStream pstm, [In] int fClearDirty);

    /// <summary>
    /// Reports, through the out parameter, the upper bound on the number of bytes that Save would
    /// write.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void GetSizeMax(out _ULARGE_INTEGER pcbSize);
  }
}
