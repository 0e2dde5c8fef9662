/*
 * Declares a COM interface through which .NET code calls a natively implemented XML reader. No
 * member has a managed body, so every call goes through the runtime to the COM object. Strings
 * cross as BSTR, and because no member sets PreserveSig, a failing HRESULT surfaces as an
 * exception.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{
    /// <summary>
    /// Casting a COM object to this type queries for this GUID. An IUnknown-based layout binds each
    /// call by vtable slot in declaration order, so reordering or inserting members sends calls to
    /// the wrong native method.
    /// </summary>
    [Guid("D405F844-8057-4DF4-B2DA-DF25DEDEBF4C")]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IXMLReader
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ReadFrom([In, MarshalAs(UnmanagedType.Interface)] IStream inputStream);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void NextElement();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OpenElement();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CloseElement();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string LookupPrefix([In, MarshalAs(UnmanagedType.BStr)] string Prefix);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ReadBoolean();
        [MethodImpl(MethodImplOptions.InternalCall)]
        byte ReadByte();
        [MethodImpl(MethodImplOptions.InternalCall)]
        short ReadShort();
        [MethodImpl(MethodImplOptions.InternalCall)]
        int ReadInteger();
        [MethodImpl(MethodImplOptions.InternalCall)]
        float ReadFloat();
        [MethodImpl(MethodImplOptions.InternalCall)]
        double ReadDouble();
        /// <summary>
        /// The return value crosses as an OLE Automation DATE.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        DateTime ReadDate();
        [MethodImpl(MethodImplOptions.InternalCall)]
        byte[] ReadBinary();
        /// <summary>
        /// Struct marshalling returns a VARIANT, so the object can hold whichever automation type
        /// the native side supplies.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ReadVariant();
    }
}
