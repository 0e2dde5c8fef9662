/*
 * Wraps a creatable COM object whose single forwarded member, ToJSONObject, returns its contents
 * as a COM JSON object interface.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ESRI.ArcGIS.esriSystem
{
    [
        Guid("FDA271D6-59E0-40EC-97F2-0CE6A392F12C"),
        ClassInterface(ClassInterfaceType.None),
        TypeLibType(TypeLibTypeFlags.FCanCreate),
        ComImport()
    ]
    public class CoRESTOperationClass : CoRESTOperation, IRESTOperation
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IJSONObject ToJSONObject();
    }
}
