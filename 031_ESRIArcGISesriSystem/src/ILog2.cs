/*
 * Declares a COM logging interface that extends ILog. It repeats ILog's three members with new,
 * because an IUnknown-based import binds calls by its own vtable order.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("44F1FE1D-CCC4-4A5F-977A-233C25A45625")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface ILog2 : ILog
    {
        new void AddMessage([In] int msgType, [In] int msgCode, [In, MarshalAs(UnmanagedType.BStr)] string msg);
        new bool WillLog([In] int msgType);
        /// <summary>
        /// Works like AddMessage, but also passes a method name and an elapsed time as a double.
        /// </summary>
        new void AddMessageEx([In] int msgType, [In, MarshalAs(UnmanagedType.BStr)] string MethodName, [In] int msgCode, [In] double elapsed, [In, MarshalAs(UnmanagedType.BStr)] string msg);
    }
}
