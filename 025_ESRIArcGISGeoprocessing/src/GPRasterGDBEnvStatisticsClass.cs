/*
 * Wraps a creatable COM value object for managed use as a geoprocessing value that can be emptied,
 * converted to and from text, cloned, compared, and persisted. All members are extern stubs routed
 * to the COM object identified by the class Guid. The value's state therefore lives on the COM
 * side and is the same whichever listed interface the caller uses. Persistence has two routes:
 * IXMLSerializeData through Serialize and Deserialize, and a COM IStream through Save and Load.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using ESRI.ArcGIS.esriSystem;
  using ESRI.ArcGIS.Geodatabase;

  /// <summary>
  /// ComImport with FCanCreate makes `new` activate the COM class named by the Guid.
  /// ClassInterfaceType.None means members are reached by casting to a listed interface such as
  /// IGPValue or IXMLSerialize.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("94F81626-002E-4C51-8829-A04C6CB5E8EA"), ClassInterface(ClassInterfaceType.None)]
  public class GPRasterGDBEnvStatisticsClass : GPRasterGDBEnvStatistics, IGPRasterGDBEnvStatistics, IGPValue, IClone, IXMLSerialize, IPersistStream
  {
    /// <summary>
    /// Gives back the data-type object describing this value, as an interface pointer from the COM
    /// object.
    /// </summary>
    public extern virtual IGPDataType DataType { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

    /// <summary>
    /// IsEmpty tells whether the value currently holds anything, and Empty clears it. Both operate
    /// on state held by the COM object.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual bool IsEmpty();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void Empty();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.BStr)]
    public extern virtual string GetAsText();

    /// <summary>
    /// Parses text into the value. The result is an IGPMessage object rather than a bool, so
    /// callers read the message to learn the outcome.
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
    /// Serialize writes state into the supplied IXMLSerializeData, and Deserialize restores state
    /// from one.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void Serialize([MarshalAs(UnmanagedType.Interface), In] IXMLSerializeData data);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void Deserialize([MarshalAs(UnmanagedType.Interface), In] IXMLSerializeData data);

    /// <summary>
    /// These five methods follow the COM IPersistStream contract, so the value can be saved to and
    /// loaded from any IStream.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void GetClassID(out Guid pClassID);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void IsDirty();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void Load([MarshalAs(UnmanagedType.Interface), In] IStream pstm);

    /// <summary>
    /// fClearDirty carries a COM BOOL as an int. A nonzero value asks the object to clear its dirty
    /// state once the save finishes.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void Save([MarshalAs(UnmanagedType.Interface), In] IStream pstm, [In] int fClearDirty);

    /// <summary>
    /// Fills the out parameter with the largest number of bytes Save could write.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public extern virtual void GetSizeMax(out _ULARGE_INTEGER pcbSize);
  }
}
