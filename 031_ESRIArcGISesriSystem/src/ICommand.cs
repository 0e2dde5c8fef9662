/*
 * Declares a COM command interface. OnCreate receives a hook object, OnClick runs the command, and
 * the read-only properties supply its state, labels, help references, bitmap and category. Each
 * property is written on one line but still maps to an ordered vtable slot, so adding or moving
 * one shifts every member after it.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("36B06538-4437-11D1-B970-080009EE4E51")]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
public interface ICommand
{
/// <summary>
/// Hook arrives marshaled as IDispatch, so the implementer must query it for whatever concrete
/// interface it needs.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
void OnCreate([In(), MarshalAs(UnmanagedType.IDispatch)] object Hook) ;
[MethodImpl(MethodImplOptions.InternalCall)]
void OnClick() ;
bool Enabled { [MethodImpl(MethodImplOptions.InternalCall)] get; }
bool Checked { [MethodImpl(MethodImplOptions.InternalCall)] get; }
string Name { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
string Caption { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
string Tooltip { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
string Message { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
string HelpFile { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
int HelpContextID { [MethodImpl(MethodImplOptions.InternalCall)] get; }
int Bitmap { [MethodImpl(MethodImplOptions.InternalCall)] get; }
string Category { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
}
}
