/*
 * Declares a hidden, dual, dispatchable COM interface for filling and driving a combo box. Add,
 * Remove, Clear and Select work on its items and selection, Value reads and writes a BSTR, and
 * Selected and Hook are read-only. It has no InterfaceType attribute, so it defaults to dual, and
 * every member carries an explicit DispId for late-bound callers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("457FA6E9-2B50-4335-9990-B321FF228DAF")]
[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
[ComImport()]
public interface IComboBoxHook
{
[DispId(1610743808)]
object Hook
{
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743808)]
[return: MarshalAs(UnmanagedType.IDispatch)]
get;
}
/// <summary>
/// Add returns an int, the same type that the cookie parameters of Remove and Select take.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743809)]
int Add([In(), MarshalAs(UnmanagedType.BStr)] string str) ;
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743810)]
void Remove([In()] int cookie) ;
[DispId(1610743811)]
string Value
{
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743811)]
[return: MarshalAs(UnmanagedType.BStr)]
get;
[MethodImpl(MethodImplOptions.InternalCall)]
[param: In()]
[param: MarshalAs(UnmanagedType.BStr)]
[DispId(1610743811)]
set;
}
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743813)]
void Clear() ;
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743814)]
void Select([In()] int cookie) ;
[DispId(1610743815)]
int Selected
{
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743815)]
get;
}
}
}
