/*
 * Wraps a creatable COM reader and writer of typed raw memory. Each call passes a caller-owned
 * buffer pv of cb bytes together with a data type, and the out count reports how many bytes the
 * COM side actually moved.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ESRI.ArcGIS.esriSystem
{
    [
        Guid("74D3B3A0-E54F-46D2-B9E8-4167A0B21F87"),
        ClassInterface(ClassInterfaceType.None),
        TypeLibType(TypeLibTypeFlags.FCanCreate),
        ComImport()
    ]
    public class ByteSwapStreamIOClass : ByteSwapStreamIO, IByteSwapStreamIO
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Read([In] esriByteSwapDataType dataType, [Out] IntPtr pv, [In] uint cb, out uint pcbRead);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Write([In] esriByteSwapDataType dataType, [In] IntPtr pv, [In] uint cb, out uint pcbWritten);
    }
}
