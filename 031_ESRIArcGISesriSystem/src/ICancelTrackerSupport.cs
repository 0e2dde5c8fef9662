/*
 * Declares a COM interface with a readable and writable ICancelTracker property, so a caller can
 * attach a tracker object to the implementer and read it back; both accessors marshal it as a COM
 * interface pointer.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("2D5F0CB5-2334-43F5-876F-45D4FE820ECF")]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
public interface ICancelTrackerSupport
{
[DispId(1610678272)]
ICancelTracker CancelTracker
{
[MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Interface)]
get;
[MethodImpl(MethodImplOptions.InternalCall)]
[param: In()]
[param: MarshalAs(UnmanagedType.Interface)]
set;
}
}
}
