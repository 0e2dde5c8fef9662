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
/// Hook arrives as IDispatch and is handed in before any click.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
void OnCreate([In(), MarshalAs(UnmanagedType.IDispatch)] object Hook) ;
[MethodImpl(MethodImplOptions.InternalCall)]
void OnClick() ;
}
}
