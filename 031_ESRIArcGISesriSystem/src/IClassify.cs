/*
 * Declares a COM classification interface. SetHistogramData takes the values and the frequencies
 * as two VARIANTs, and Classify takes a class count. ClassBreaks, MethodName and ClassID are
 * read-only properties, with ClassBreaks returned as a VARIANT.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("D5C7A525-DFB8-11D1-AAAD-00C04FA334B3")]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
public interface IClassify
{
[MethodImpl(MethodImplOptions.InternalCall)]
void SetHistogramData([In(), MarshalAs(UnmanagedType.Struct)] object doubleArrayValues, [In(), MarshalAs(UnmanagedType.Struct)] object longArrayFrequencies) ;
/// <summary>
/// numClasses is marshaled in and out. After the call the caller holds whatever value the native
/// side wrote back, which may differ from the count that was requested.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
void Classify([In(), Out()] ref System.Int32 numClasses) ;
[DispId(1610678274)]
object ClassBreaks
{
[MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Struct)]
get;
}
[DispId(1610678275)]
string MethodName
{
[MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.BStr)]
get;
}
[DispId(1610678276)]
UID ClassID
{
[MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Interface)]
get;
}
}
}
