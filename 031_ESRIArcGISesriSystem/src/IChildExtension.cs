/*
 * Declares a COM interface with a single read-only Parent property that returns an IExtension,
 * marshaled as an interface pointer.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("1D45017C-2A13-4CDF-AFC7-59F9D0C17C71")]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
public interface IChildExtension
{
[DispId(1610678272)]
IExtension Parent
{
[MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Interface)]
get;
}
}
}
