/*
 * Wraps a native COM time-zone-info object that holds dynamic rules looked up by year. It also
 * carries the same XML, clone, stream-persistence and document-version members as the other time
 * classes here. Every member is an extern InternalCall forwarded to the native object created from
 * the class Guid.
 */
namespace ESRI.ArcGIS.esriSystem
{
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


[Guid("78FAD5F1-60FA-458A-8D93-630DA920448D")]
[TypeLibType(TypeLibTypeFlags.FCanCreate)]
[ClassInterface(ClassInterfaceType.None)]
[ComImport()]
public class TimeZoneInfoClass : 
	ESRI.ArcGIS.esriSystem.TimeZoneInfo
	, ITimeZoneInfo
	, IXMLSerialize
	, IXMLVersionSupport
	, IClone
	, IPersistStream
	, IDocumentVersionSupportGEN
{
/// <summary>
/// SpecialName exposes the getter of the indexed DynamicRule property as a plain method, so callers
/// write get_DynamicRule(year). The int year is the index, and the rule comes back as an interface
/// pointer.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
	[SpecialName]
	[return: MarshalAs(UnmanagedType.Interface)]
	public virtual extern ITimeZoneRule get_DynamicRule([In]  int Year);

    /// <summary>
    /// Unlike the getter, no year is passed alongside the rule; only the rule's interface pointer
    /// goes to native code.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void AddDynamicRule([In, MarshalAs(UnmanagedType.Interface)]  ITimeZoneRule DynamicRule);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)]  IXMLSerializeData data);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)]  IXMLSerializeData data);

    /// <summary>
    /// Clone returns only IClone, so callers cast the result to ITimeZoneInfo to reach its rules.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern IClone Clone();

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)]  IClone src);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)]  IClone other);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)]  IClone other);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void GetClassID(out System.Guid pClassID);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void IsDirty();

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)]  IStream pstm);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)]  IStream pstm, [In]  int fClearDirty);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool IsSupportedAtVersion([In]  esriArcGISVersion docVersion);

    /// <summary>
    /// UnmanagedType.Struct on an object return means a VARIANT, so the managed type of the result
    /// is whatever the native side puts in it.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Struct)]
public virtual extern object ConvertToSupportedObject([In]  esriArcGISVersion docVersion);
}
}
