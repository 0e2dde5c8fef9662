/*
 * Declares a COM factory interface in which CategoryID is a write-only UID property and CreateNext
 * returns an object marshaled as a raw IUnknown, which the caller must cast to the interface it
 * needs.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("A8253EB0-9381-11D2-8521-0000F875B9C6")]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
public interface ICategoryFactory
{
[MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.IUnknown)]
object CreateNext() ;
UID CategoryID { [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
}
}
