/*
 * Declares the COM interface for objects that write themselves to, and read themselves back from,
 * XML serialization data. Both methods take the same data interface as an input pointer.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{
    [Guid("C8545045-6615-48E3-AF27-52A0E5FC35E2")]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IXMLSerialize
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
    }
}
