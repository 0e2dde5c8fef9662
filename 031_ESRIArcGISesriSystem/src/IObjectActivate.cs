/*
 * Gives a COM object an Activate and Deactivate pair that take no arguments and return nothing.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [Guid("E3B78022-143E-4E61-9099-ED319EC061E7")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IObjectActivate
    {
        void Activate();
        void Deactivate();
    }
}
