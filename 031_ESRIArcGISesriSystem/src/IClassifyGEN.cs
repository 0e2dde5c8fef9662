/*
 * Declares a COM interface that classifies in a single call. Both data arrays go in as VARIANTs,
 * and numClasses is passed in and copied back out, so read its value again after the call.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("CBA26148-CD2C-44AC-BBF5-B228B55A198D")]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
public interface IClassifyGEN
{
[MethodImpl(MethodImplOptions.InternalCall)]
void Classify([In(), MarshalAs(UnmanagedType.Struct)] object doubleArrayValues, [In(), MarshalAs(UnmanagedType.Struct)] object longArrayFrequencies, [In(), Out()] ref System.Int32 numClasses) ;
}
}
