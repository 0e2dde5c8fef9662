/*
 * Extends the XML reader interface with properties for local name, namespace URI and prefix,
 * namespace declarations, attributes, text and child state, plus a 64-bit integer read. .NET COM
 * interop does not carry base-interface slots into a derived interface, so every inherited member
 * is declared again here. The order below fixes the vtable layout that the native object is called
 * through.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{
    /// <summary>
    /// This is a distinct interface ID. A cast to this type succeeds only if the native object
    /// answers a query for this GUID, even when it already supports IXMLReader.
    /// </summary>
    [Guid("93C1AC3B-4520-450D-B005-95FD01B50C4A")]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IXMLReader2 : IXMLReader
    {
        /// <summary>
        /// This slot comes before the eight properties, which fill the slots between ReadFrom and
        /// NextElement. Moving any property shifts every later call onto a different native method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ReadFrom([In, MarshalAs(UnmanagedType.Interface)] IStream inputStream);
        /// <summary>
        /// DispId values matter only for late-bound dispatch. Because this interface is
        /// IUnknown-only, the calls made through it bind by slot.
        /// </summary>
        [DispId(1610678273)]
        string LocalName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(1610678274)]
        string NamespaceURI { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(1610678275)]
        string NamespacePrefix { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        /// <summary>
        /// This property and Attributes return interface pointers, which are wrapped as managed
        /// objects of the declared interface types.
        /// </summary>
        [DispId(1610678276)]
        IXMLNamespaces NamespaceDeclarations { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610678277)]
        IXMLAttributes Attributes { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610678278)]
        string Text { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(1610678279)]
        bool HasElementChildren { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(1610678280)]
        bool IsLastChild { [MethodImpl(MethodImplOptions.InternalCall)] get; }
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
        [MethodImpl(MethodImplOptions.InternalCall)]
        DateTime ReadDate();
        [MethodImpl(MethodImplOptions.InternalCall)]
        byte[] ReadBinary();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ReadVariant();
        /// <summary>
        /// Declared last, so it takes the slot after every member above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        long ReadInt64();
    }
}
