/*
 * Wraps a native COM time-reference object that projects a given ITime between itself and another
 * reference, or to and from UTC. It can also be XML-serialized, cloned, persisted to a stream and
 * checked against a document version. It holds no managed state, and each extern InternalCall is
 * routed to the native object created from the class Guid.
 */
namespace ESRI.ArcGIS.esriSystem
{
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


[Guid("EFB2E7DB-78F4-4E24-B01F-4F9C7AB800C5")]
[TypeLibType(TypeLibTypeFlags.FCanCreate)]
[ClassInterface(ClassInterfaceType.None)]
[ComImport()]
public class TimeReferenceClass : 
	ESRI.ArcGIS.esriSystem.TimeReference
	, ITimeReference
	, IXMLSerialize
	, IXMLVersionSupport
	, IClone
	, IPersistStream
	, IDocumentVersionSupportGEN
{
/// <summary>
/// Unlike TimeInstantClass, the time to project is an argument, so one reference object can act on
/// many ITime objects. Project also takes the other reference to project toward.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void Project([In, MarshalAs(UnmanagedType.Interface)]  ITime Time, [In, MarshalAs(UnmanagedType.Interface)]  ITimeReference otherTimeReference);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void ProjectToUTC([In, MarshalAs(UnmanagedType.Interface)]  ITime Time);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void ProjectFromUTC([In, MarshalAs(UnmanagedType.Interface)]  ITime Time);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)]  IXMLSerializeData data);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)]  IXMLSerializeData data);

    /// <summary>
    /// Clone returns only IClone, so callers must cast the result to ITimeReference before using it
    /// as a reference.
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

    /// <summary>
    /// Save takes its clear-dirty flag as an int, the COM BOOL shape, not a C# bool.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)]  IStream pstm, [In]  int fClearDirty);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool IsSupportedAtVersion([In]  esriArcGISVersion docVersion);

    /// <summary>
    /// The object result is marshaled as a VARIANT, so its managed type depends on what the native
    /// side returns.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Struct)]
public virtual extern object ConvertToSupportedObject([In]  esriArcGISVersion docVersion);
}
}
