/*
 * Wraps a creatable COM stack of undoable operations. Do hands an operation to the COM side, and
 * Undo, Redo, Remove and Reset all act on the list it keeps, since the runtime forwards every call
 * to one instance. InterfaceSupportsErrorInfo lets COM callers ask whether error details exist for
 * an interface.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ESRI.ArcGIS.esriSystem
{
    [
        Guid("05E57ADB-7785-4D48-B982-8255730A41E3"),
        ClassInterface(ClassInterfaceType.None),
        TypeLibType(TypeLibTypeFlags.FCanCreate),
        ComImport()
    ]
    public class ControlsOperationStackClass : ControlsOperationStack, IOperationStack, ISupportErrorInfo
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Reset();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Do([In][MarshalAs(UnmanagedType.Interface)] IOperation operation);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Undo();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Redo();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Remove([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void InterfaceSupportsErrorInfo([In] ref System.Guid riid);
    }
}
