/*
 * Imports a COM interface for one action: a menu string, two read-only flags and the calls Do,
 * Undo and Redo. The properties carry dispatch IDs, but calls from .NET bind by the declared
 * vtable order.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("80A807AB-7BB9-11D0-87EC-080009EC732A"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IOperation
    {
        /// <summary>
        /// The getter's BSTR result is converted by the marshaler into a managed string.
        /// </summary>
        [DispId(0x60020000)]
        string MenuString
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        [DispId(0x60020001)]
        bool CanUndo
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [DispId(0x60020002)]
        bool CanRedo
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        void Do();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Undo();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Redo();
    }
}
