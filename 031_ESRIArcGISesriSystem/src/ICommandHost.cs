/*
 * Declares a COM interface that takes a command instance as a VARIANT passed by reference. The In
 * attribute means any changes made on the native side are not copied back.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("14CB3146-6FDD-4B45-8759-0A297A4DAD10")]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
public interface ICommandHost
{
[MethodImpl(MethodImplOptions.InternalCall)]
void SetCommand([In(), MarshalAs(UnmanagedType.Struct)] ref object commandInstance) ;
}
}
