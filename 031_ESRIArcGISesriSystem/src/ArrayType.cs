/*
 * Declares two COM interfaces over a native list of IUnknown objects. IArray adds, inserts,
 * removes, counts and reads elements, and IArray2 replaces one in place. Neither interface has a
 * managed body, so each call goes to the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem {

    [ComImport, TypeLibType(TypeLibTypeFlags.FOleAutomation), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("AAFB54D9-AAF8-11D2-87F3-0000F8751720")]
    public interface IArray
    {
        /// <summary>
        /// Declaration order fixes the vtable slot each call uses, so reordering or inserting
        /// members here sends calls to the wrong native method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Add([In, MarshalAs(UnmanagedType.IUnknown)] object unk);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Insert([In] int Index, [In, MarshalAs(UnmanagedType.IUnknown)] object unk);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RemoveAll();
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object get_Element([In] int Index);
    }


    /// <summary>
    /// IArray2 does not derive from IArray, so casting an IArray reference to IArray2 makes the
    /// runtime call QueryInterface on the same object.
    /// </summary>
    [ComImport, Guid("C4B2BFC5-EB46-4909-801C-C32A6EDE120D"), TypeLibType(TypeLibTypeFlags.FOleAutomation), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IArray2
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Replace([In] int Index, [In, MarshalAs(UnmanagedType.IUnknown)] object unk);
    }
}
