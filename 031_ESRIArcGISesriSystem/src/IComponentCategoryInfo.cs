/*
 * Declares a COM interface that takes a category UID and returns an IEnumUID of the components in
 * that category, with both crossing as COM interface pointers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("C5185FD4-557C-4E07-9A75-ABF060F2EF41")]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
public interface IComponentCategoryInfo
{
[MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.Interface)]
IEnumUID GetComponentsInCategory([In(), MarshalAs(UnmanagedType.Interface)] UID pCategoryID) ;
}
}
