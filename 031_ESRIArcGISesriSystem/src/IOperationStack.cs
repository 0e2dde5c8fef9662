/*
 * Imports a COM interface that accepts IOperation objects through Do and offers Reset, Undo, Redo
 * and Remove by index. It holds no managed state, so every call goes straight to the COM object.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation), Guid("303EE675-3087-11D2-94C9-080009EEBECB")]
    public interface IOperationStack
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Do([In, MarshalAs(UnmanagedType.Interface)] IOperation operation);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Undo();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Redo();
        /// <summary>
        /// Index is a 32-bit int passed by value, with no check on the managed side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In] int Index);
    }
}
