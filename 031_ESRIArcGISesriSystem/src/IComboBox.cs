/*
 * Declares a COM interface through which a combo box reports its settings and receives
 * notifications. The read-only properties describe editing, sizing, hint text and caption display.
 * Width and DropDownWidth are BSTR strings, while DropDownHeight is an int. The On methods pass in
 * a selection cookie, the edited text, the focus state, or the Enter key press.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("B3CF6F42-40B5-42C4-8714-0B6FD2DE8C85")]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
public interface IComboBox
{
[DispId(1610678272)]
bool Editable
{
[MethodImpl(MethodImplOptions.InternalCall)]
get;
}
[DispId(1610678273)]
string Width
{
[MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.BStr)]
get;
}
[DispId(1610678274)]
string DropDownWidth
{
[MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.BStr)]
get;
}
[DispId(1610678275)]
int DropDownHeight
{
[MethodImpl(MethodImplOptions.InternalCall)]
get;
}
[DispId(1610678276)]
string HintText
{
[MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.BStr)]
get;
}
/// <summary>
/// cookie is an int and not the item text. In IComboBoxHook, Add returns an int and the Remove and
/// Select methods take one as their cookie.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
void OnSelChange([In()] int cookie) ;
[MethodImpl(MethodImplOptions.InternalCall)]
void OnEditChange([In(), MarshalAs(UnmanagedType.BStr)] string editString) ;
[MethodImpl(MethodImplOptions.InternalCall)]
void OnFocus(bool Set) ;
[MethodImpl(MethodImplOptions.InternalCall)]
void OnEnter() ;
[DispId(1610678281)]
bool ShowCaption
{
[MethodImpl(MethodImplOptions.InternalCall)]
get;
}
}
}
