/*
 * Declares a COM interface with one parameterless SetComplete method; a failing HRESULT from it
 * surfaces as an exception.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("12F412E9-2CBC-11D2-94C8-080009EEBECB")]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
public interface ICompletionNotify
{
[MethodImpl(MethodImplOptions.InternalCall)]
void SetComplete() ;
}
}
