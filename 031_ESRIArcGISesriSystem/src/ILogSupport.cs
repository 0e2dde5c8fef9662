/*
 * Lets an object receive an ILog through InitLogging, with the log passed as a COM interface
 * pointer.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("4F6EE3E2-25D7-4957-B008-3A5E9CE28180")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    public interface ILogSupport
    {
        void InitLogging([In, MarshalAs(UnmanagedType.Interface)] ILog Log);
    }
}
