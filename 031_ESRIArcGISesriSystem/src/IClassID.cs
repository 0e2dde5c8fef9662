/*
 * Declares a COM interface that returns a class identifier as a System.Guid and a ProgID as a BSTR
 * string; a failing HRESULT from either call becomes an exception.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("9F9650F1-5F49-4041-BA0F-D10BAFF1D7BC")]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
public interface IClassID
{
[MethodImpl(MethodImplOptions.InternalCall)]
System.Guid GetCLSID() ;
[MethodImpl(MethodImplOptions.InternalCall)]
[return: MarshalAs(UnmanagedType.BStr)]
string GetProgID() ;
}
}
