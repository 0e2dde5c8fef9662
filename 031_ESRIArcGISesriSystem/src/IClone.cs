/*
 * Declares a COM interface for copying and comparing objects. Clone returns an IClone, and Assign
 * takes a source object. IsEqual and IsIdentical each compare the object against another IClone
 * and return a bool. All arguments and results cross as COM interface pointers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("9BFF8AEB-E415-11D0-943C-080009EEBECB")]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
public interface IClone
{
[MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Interface)]
IClone Clone() ;
[MethodImpl(MethodImplOptions.InternalCall)]
void Assign([In(), MarshalAs(UnmanagedType.Interface)] IClone src) ;
[MethodImpl(MethodImplOptions.InternalCall)]
bool IsEqual([In(), MarshalAs(UnmanagedType.Interface)] IClone other) ;
[MethodImpl(MethodImplOptions.InternalCall)]
bool IsIdentical([In(), MarshalAs(UnmanagedType.Interface)] IClone other) ;
}
}
