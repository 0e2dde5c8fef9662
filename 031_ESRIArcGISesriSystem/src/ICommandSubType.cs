/*
 * Declares a COM interface with SetSubType, which takes an int, and GetCount, which returns an int
 * directly rather than through an out parameter.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
[Guid("5A141A5B-D096-11D1-B9A9-080009EE4E51")]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
public interface ICommandSubType
{
[MethodImpl(MethodImplOptions.InternalCall)]
void SetSubType([In()] int SubType) ;
[MethodImpl(MethodImplOptions.InternalCall)]
int GetCount() ;
}
}
