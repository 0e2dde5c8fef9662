/*
 * Declares an IUnknown-based COM interface whose single method takes a key code and a shift value
 * and returns a bool.
 */
namespace ESRI.ArcGIS.esriSystem {
    using System.Runtime.InteropServices;
    
    
    [Guid("10107F77-6A0F-413F-8E88-EDE3B6DEDF66")]
    [TypeLibType(((short)(TypeLibTypeFlags.FOleAutomation)))]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IToolKeys {

        bool OverrideKey([In()] int keyCode, [In()] int shift);
    }
}
