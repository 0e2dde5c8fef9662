/*
 * Imports a COM interface for a progress display. A read-write message string is paired with Show,
 * Step and Hide calls that take no arguments.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("3141F2F1-38E2-11D1-8809-080009EC732A"), TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IProgressor
    {
        /// <summary>
        /// Message is this interface's only settable member. Its getter and its setter both marshal
        /// the value as a BSTR.
        /// </summary>
        [DispId(0x60020000)]
        string Message
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        void Show();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Step();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Hide();
    }
}
