/*
 * Declares an IUnknown-based COM interface that writes and reads values one at a time, each
 * marshaled as a VARIANT.
 */
namespace ESRI.ArcGIS.esriSystem {
    using System.Runtime.InteropServices;
    
    
    [Guid("67A4D650-69E0-11D2-8500-0000F875B9C6")]
    [TypeLibType(((short)(TypeLibTypeFlags.FOleAutomation)))]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IVariantStream {

        [return: MarshalAs(UnmanagedType.Struct)]
        object Read();

        void Write([In()] [MarshalAs(UnmanagedType.Struct)] object Value);
    }
}
