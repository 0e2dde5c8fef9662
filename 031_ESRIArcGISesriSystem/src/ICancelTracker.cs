/*
 * Declares a COM interface with a read-only IsCanceled flag beside parameterless Cancel and Reset
 * calls; IsCanceled has only a getter, so the flag cannot be assigned through it directly.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("82F8DC98-B53E-41E0-97D4-F9442A12AA0D")]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
public interface ICancelTracker
{
[DispId(1610678272)]
bool IsCanceled
{
[MethodImpl(MethodImplOptions.InternalCall)]
get;
}
[MethodImpl(MethodImplOptions.InternalCall)]
void Cancel() ;
[MethodImpl(MethodImplOptions.InternalCall)]
void Reset() ;
}
}
