/*
 * Declares a COM progressor interface that extends IStepProgressor with indexed check entries. The
 * inherited Message, Show, Step, Hide, range, step and position members are redeclared before the
 * check methods. An IUnknown-based interop interface lays out its vtable in declaration order, so
 * it has to repeat the base members to keep their slots. AddCheck takes an index and a BSTR
 * message, and ShowCheck and HideCheck take the same kind of int index.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("BDE22C32-1113-11D2-A272-080009B6F22B")]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
public interface ICheckProgressor:IStepProgressor
{
[DispId(1610678272)]
string Message
{
[MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.BStr)]
get;
[MethodImpl(MethodImplOptions.InternalCall)]
[param: In()]
[param: MarshalAs(UnmanagedType.BStr)]
set;
}
[MethodImpl(MethodImplOptions.InternalCall)]
new void Show();
[MethodImpl(MethodImplOptions.InternalCall)]
new void Step();
[MethodImpl(MethodImplOptions.InternalCall)]
new void Hide();
[DispId(1610743808)]
int MinRange
{
[MethodImpl(MethodImplOptions.InternalCall)]
get;
[MethodImpl(MethodImplOptions.InternalCall)]
[param: In()]
set;
}
[DispId(1610743810)]
int MaxRange
{
[MethodImpl(MethodImplOptions.InternalCall)]
get;
[MethodImpl(MethodImplOptions.InternalCall)]
[param: In()]
set;
}
[DispId(1610743812)]
int StepValue
{
[MethodImpl(MethodImplOptions.InternalCall)]
get;
[MethodImpl(MethodImplOptions.InternalCall)]
[param: In()]
set;
}
[DispId(1610743814)]
int Position
{
[MethodImpl(MethodImplOptions.InternalCall)]
get;
[MethodImpl(MethodImplOptions.InternalCall)]
[param: In()]
set;
}
/// <summary>
/// OffsetPosition takes a relative amount and returns an int. This differs from the Position
/// setter, which returns nothing.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
int OffsetPosition([In()] int offsetValue) ;
[MethodImpl(MethodImplOptions.InternalCall)]
void AddCheck([In()] int Index, [In(), MarshalAs(UnmanagedType.BStr)] string msg) ;
[MethodImpl(MethodImplOptions.InternalCall)]
void ShowCheck([In()] int Index) ;
[MethodImpl(MethodImplOptions.InternalCall)]
void HideCheck([In()] int Index) ;
}
}
