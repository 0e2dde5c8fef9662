/*
 * Declares an IUnknown-based COM interface that sets and reads boolean flags by name, and reads
 * them by index.
 */
namespace ESRI.ArcGIS.esriSystem {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [Guid("647F4C09-3699-4868-A74C-108122A968DC")]
    [TypeLibType(((short)(TypeLibTypeFlags.FOleAutomation)))]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IXMLFlags {

        void SetFlag([In()] [MarshalAs(UnmanagedType.BStr)] string Name, [In()] bool FlagValue);

        bool GetFlag([In()] [MarshalAs(UnmanagedType.BStr)] string Name);

        /// <summary>
        /// SpecialName marks this accessor-style name, but it stays a plain method in the vtable
        /// slot after GetFlag.
        /// </summary>
        [SpecialName()]
        bool get_FlagValue([In()] int Index);
    }
}
