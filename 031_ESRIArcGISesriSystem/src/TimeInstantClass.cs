/*
 * Wraps a native COM time-instant object so managed code can read and set its time reference,
 * project it between references or to and from UTC, compare it with other time values, shift it by
 * durations or calendar units, and save, load, clone or version it. The class keeps no managed
 * state. Every member is an extern InternalCall, so the runtime forwards each call through the COM
 * interface that declares it to the one native object created from the class Guid. Callers using
 * the public members and callers holding an ITimeValue reference reach that same object.
 */
namespace ESRI.ArcGIS.esriSystem
{
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


/// <summary>
/// ComImport with FCanCreate lets new TimeInstantClass() ask COM to create the object registered
/// under this Guid. ClassInterface None means no class interface is generated from the class's own
/// members.
/// </summary>
[Guid("06BD7287-0785-4294-BD72-F2933B7FD00D")]
[TypeLibType(TypeLibTypeFlags.FCanCreate)]
[ClassInterface(ClassInterfaceType.None)]
[ComImport()]
public class TimeInstantClass : 
	ESRI.ArcGIS.esriSystem.TimeInstant
	, ITimeInstant
	, ITimeValue
	, ITimeRelationalOperator
	, ITimeOffsetOperator
	, IXMLSerialize
	, IXMLVersionSupport
	, IClone
	, IPersistStream
	, IDocumentVersionSupportGEN
{
/// <summary>
/// Both accessors go straight to the native object. No field backs the property, so a value read
/// back reflects whatever the native side holds at that moment.
/// </summary>
public virtual extern ITimeReference TimeReference
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    get;
    [MethodImpl(MethodImplOptions.InternalCall)]
    [param: In, MarshalAs(UnmanagedType.Interface)]
    set;
}

[MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void Project([In, MarshalAs(UnmanagedType.Interface)]  ITimeReference TimeReference);

    /// <summary>
    /// ProjectToUTC and ProjectFromUTC take no argument. Any reference they use must come from the
    /// native object's own state, such as the TimeReference property above.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void ProjectToUTC();

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void ProjectFromUTC();

/// <summary>
/// Explicit ITimeValue members are reached only through an ITimeValue reference; the public
/// TimeReference, Project, ProjectToUTC and ProjectFromUTC above are separate slots that forward
/// to the same native object.
/// </summary>
extern ITimeReference ITimeValue.TimeReference
{
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    get;
    [MethodImpl(MethodImplOptions.InternalCall)]
    [param: In, MarshalAs(UnmanagedType.Interface)]
    set;
}

    [MethodImpl(MethodImplOptions.InternalCall)]
    extern void ITimeValue.Project(
        [In, MarshalAs(UnmanagedType.Interface)]
            ITimeReference TimeReference);

    [MethodImpl(MethodImplOptions.InternalCall)]
    extern void ITimeValue.ProjectToUTC();

    [MethodImpl(MethodImplOptions.InternalCall)]
    extern void ITimeValue.ProjectFromUTC();

    /// <summary>
    /// This overloads Object.Equals. A call with an ITimeValue argument binds here and is compared
    /// natively, while a call whose argument is typed as object goes to Object.Equals instead.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool Equals([In, MarshalAs(UnmanagedType.Interface)]  ITimeValue otherTimeValue);

    /// <summary>
    /// Disjoint, Touches, Within and Contains each hand the other value to the native object as an
    /// interface pointer and return its bool answer.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool Disjoint([In, MarshalAs(UnmanagedType.Interface)]  ITimeValue otherTimeValue);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool Touches([In, MarshalAs(UnmanagedType.Interface)]  ITimeValue otherTimeValue);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool Within([In, MarshalAs(UnmanagedType.Interface)]  ITimeValue otherTimeValue);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool Contains([In, MarshalAs(UnmanagedType.Interface)]  ITimeValue otherTimeValue);

    /// <summary>
    /// AddDuration and SubtractDuration return nothing, so any shift they make lands on this object
    /// itself rather than on a new instant.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void AddDuration([In, MarshalAs(UnmanagedType.Interface)]  ITimeDuration TimeDuration);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void SubtractDuration([In, MarshalAs(UnmanagedType.Interface)]  ITimeDuration TimeDuration);

    /// <summary>
    /// AddYears and AddMonths, unlike the other Add methods, return a bool. Their two flags,
    /// preserveEndOfMonth and goForwardOnInvalidDate, are passed to native code unchanged.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool AddYears([In]  double Value, [In]  bool preserveEndOfMonth, [In]  bool goForwardOnInvalidDate);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool AddMonths([In]  double Value, [In]  bool preserveEndOfMonth, [In]  bool goForwardOnInvalidDate);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void AddWeeks([In]  double Value);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void AddDays([In]  double Value);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void AddHours([In]  double Value);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void AddMinutes([In]  double Value);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void AddSeconds([In]  double Value);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void AddMilliseconds([In]  double Value);

    /// <summary>
    /// Nanoseconds come in as a long rather than the double every other Add method takes, so only
    /// whole counts can be given.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void AddNanoseconds([In]  long Value);

    /// <summary>
    /// Serialize and Deserialize work through IXMLSerializeData, while Load and Save below work
    /// through a COM IStream.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)]  IXMLSerializeData data);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)]  IXMLSerializeData data);

    [MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern IClone Clone();

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)]  IClone src);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)]  IClone other);

    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)]  IClone other);

    /// <summary>
    /// GetClassID, IsDirty, Load, Save and GetSizeMax form the IPersistStream slots. Save's
    /// fClearDirty is an int, the COM BOOL shape, and GetSizeMax reports through an _ULARGE_INTEGER
    /// out struct.
    /// </summary>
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

    /// <summary>
    /// ConvertToSupportedObject's result is marshaled as a VARIANT (UnmanagedType.Struct on an
    /// object return), so the managed value can be of any type the native side places in it.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
public virtual extern bool IsSupportedAtVersion([In]  esriArcGISVersion docVersion);

    [MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Struct)]
public virtual extern object ConvertToSupportedObject([In]  esriArcGISVersion docVersion);
}
}
