/*
 * Extends the second reader interface with a property named XML and with unsigned 16-bit and
 * 32-bit reads. As in its base, each inherited member is declared again because interop does not
 * inherit vtable slots. The new members sit among the final slots: XML after ReadVariant, then
 * ReadInt64, ReadUShort and ReadUInteger. Keep this exact sequence, because calls are routed by
 * position.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{
    /// <summary>
    /// A cast to this type queries for this GUID, so the native object must expose this interface
    /// itself.
    /// </summary>
    [Guid("1B8A0010-70D1-4461-8F53-230FE5DC42ED")]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IXMLReader3 : IXMLReader2
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ReadFrom([In, MarshalAs(UnmanagedType.Interface)] IStream inputStream);
        /// <summary>
        /// These DispIds repeat those in IXMLReader2, so late-bound callers see the same ids for
        /// the same properties.
        /// </summary>
        [DispId(1610678273)]
        string LocalName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(1610678274)]
        string NamespaceURI { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(1610678275)]
        string NamespacePrefix { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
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
        /// It sits between ReadVariant and ReadInt64, so ReadInt64 occupies a later slot here than
        /// in IXMLReader2. Each interface must therefore be called through its own declaration.
        /// </summary>
        [DispId(1610743808)]
        string XML { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [MethodImpl(MethodImplOptions.InternalCall)]
        long ReadInt64();
        /// <summary>
        /// This method and ReadUInteger return unsigned integers of the same width on both sides.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        ushort ReadUShort();
        [MethodImpl(MethodImplOptions.InternalCall)]
        uint ReadUInteger();
    }
}
