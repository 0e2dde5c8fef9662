/*
 * Declares COM interfaces that the runtime binds to native objects by Guid and calls through
 * vtable slots in declaration order. They cover an angle converter, an AMF3 stream writer, an
 * animated progress indicator, licence initialization and locale setting. No type here has managed
 * code. The runtime marshals each argument as its attributes say: strings become BSTRs, and
 * objects become VARIANTs or IUnknown pointers. PreserveSig is not set, so out results arrive as
 * return values and a failing HRESULT is raised as an exception.
 */
using System;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{
    /// <summary>
    /// GetAngle and GetString take no angle argument, so they read back the value the object holds
    /// from an earlier SetAngle or SetString call. They return it in whatever direction type and
    /// units they are given.
    /// </summary>
    [ComImport()]
    [Guid("1B64B6B4-1434-4172-8666-BBF83E5C467B")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IAngularConverter
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool SetAngle([In] double angle, [In] esriDirectionType dt, [In] esriDirectionUnits du);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        double GetAngle([In] esriDirectionType dt, [In] esriDirectionUnits du);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool SetString([In, MarshalAs(UnmanagedType.BStr)] string angle, [In] esriDirectionType dt, [In] esriDirectionUnits du);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetString([In] esriDirectionType dt, [In] esriDirectionUnits du, [In] int precision);
    }

    /// <summary>
    /// Most Write and Start methods return an out reference number, which fits AMF3's reference
    /// tables. A caller can pass that number to the matching Ref method instead of writing the same
    /// value again. For example, string_ref from WriteAMF3String goes to WriteAMF3StringRef.
    /// WriteTo takes an IStream as its output target.
    /// </summary>
    [ComImport, Guid("3EB8C519-D125-48D4-AEB6-608074316AD4"), TypeLibType(TypeLibTypeFlags.FOleAutomation), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IAMFWriter
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteTo([In, MarshalAs(UnmanagedType.Interface)] IStream outputStream);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3Undefined();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3Null();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3Bool([In] bool Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3Int([In] int Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3Double([In] double Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3String([In, MarshalAs(UnmanagedType.BStr)] string Value, out int string_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3StringRef([In] int string_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3XmlDoc([In, MarshalAs(UnmanagedType.BStr)] string Value, out int obj_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3XmlDocRef([In] int obj_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3Xml([In, MarshalAs(UnmanagedType.BStr)] string Value, out int obj_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3XmlRef([In] int obj_ref);
        /// <summary>
        /// With no MarshalAs attribute, the DateTime travels under the default COM rule as an OLE
        /// DATE. The obj_ref it returns is the value to pass to WriteAMF3DateRef.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3Date([In] DateTime Value, [In] bool asJsonNumber, out int obj_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3DateRef([In] int obj_ref);
        /// <summary>
        /// With no MarshalAs attribute, the array is passed by reference under the default COM rule
        /// for arrays, as a SAFEARRAY.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3ByteArray([In] ref byte[] ppArray, out int obj_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3ByteArrayRef([In] int obj_ref);
        /// <summary>
        /// UnmanagedType.Struct on an object makes the runtime pass a VARIANT, so Value must be a
        /// type the runtime can convert to one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3Variant([In, MarshalAs(UnmanagedType.Struct)] object Value, out int value_ref);
        /// <summary>
        /// StartAMF3Array, WriteAMF3ArrayDenseMarker and EndAMF3Array carry no element data
        /// themselves. Any elements must be written with the other Write calls between them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartAMF3Array([In] int denseCount, out int obj_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3ArrayDenseMarker();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void EndAMF3Array();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3ArrayRef([In] int obj_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartAMF3CustomObject([In, MarshalAs(UnmanagedType.BStr)] string classname, out int obj_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartAMF3Object([In] int traits_ref, out int obj_ref);
        /// <summary>
        /// Returns both traits_ref and obj_ref. A later object of the same class can begin with
        /// StartAMF3Object and that traits_ref instead of repeating the class name, member count
        /// and dynamic flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartAMF3ObjectWithTraits([In, MarshalAs(UnmanagedType.BStr)] string classname, [In] int MemberCount, [In] bool dynamic, out int traits_ref, out int obj_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void EndAMF3ObjectTraits();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void EndAMF3Object();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3ObjectRef([In] int obj_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3_UTF8([In, MarshalAs(UnmanagedType.BStr)] string Value, out int string_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteAMF3_UTF8Ref([In] int string_ref);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteU8([In] byte b);
        /// <summary>
        /// The parameter is a signed short, so an unsigned value above 32767 is passed as its bit
        /// pattern. For example, 40000 becomes unchecked((short)40000) = -25536.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteU16([In] short b);
        /// <summary>
        /// The parameter is a signed int, so an unsigned value above int.MaxValue is passed as its
        /// bit pattern. For example, 3000000000 becomes unchecked((int)3000000000) = -1294967296.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteU32([In] int b);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WriteUTF8([In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// The second writer comes back through the out parameter, not as a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetCopy([MarshalAs(UnmanagedType.Interface)] out IAMFWriter ppOutWriter);
    }

    /// <summary>
    /// .NET gives a ComImport interface no vtable slots for members it inherits. Message, Show,
    /// Step and Hide are therefore declared here and fill the first slots after IUnknown, ahead of
    /// Animation and the playback calls. Moving them would shift every later slot.
    /// </summary>
    [ComImport, Guid("80CB7E35-85E4-11D1-872C-0000F8751720"), TypeLibType(TypeLibTypeFlags.FOleAutomation), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IAnimationProgressor : IProgressor
    {
        [DispId(1610678272)]
        string Message { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][param: In][param: MarshalAs(UnmanagedType.BStr)] set; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Show();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Step();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Hide();
        [DispId(1610743808)]
        esriAnimations Animation { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OpenPath([In, MarshalAs(UnmanagedType.BStr)] string animationPath);
        /// <summary>
        /// The defaults are compiled into each call site, so Play() with no arguments sends 0, -1
        /// and -1 to the native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Play([In] int frameFrom = 0, [In] int frameTo = -1, [In] int repeat = -1);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Seek([In] int frameTo);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Stop();
    }

    /// <summary>
    /// Five of these methods (the two availability checks, Initialize and the two extension
    /// check-in and check-out calls) return an esriLicenseStatus for the caller to inspect.
    /// Shutdown returns nothing, InitializedProduct returns a product code and
    /// IsExtensionCheckedOut returns a bool.
    /// </summary>
    [ComImport, Guid("9AB6A638-ACA8-4820-830C-463EA11C8722"), TypeLibType(TypeLibTypeFlags.FOleAutomation), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IAoInitialize
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        esriLicenseStatus IsProductCodeAvailable([In] esriLicenseProductCode ProductCode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        esriLicenseStatus IsExtensionCodeAvailable([In] esriLicenseProductCode ProductCode, [In] esriLicenseExtensionCode extensionCode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        esriLicenseStatus Initialize([In] esriLicenseProductCode ProductCode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        esriLicenseStatus CheckOutExtension([In] esriLicenseExtensionCode extensionCode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        esriLicenseStatus CheckInExtension([In] esriLicenseExtensionCode extensionCode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        esriLicenseProductCode InitializedProduct();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsExtensionCheckedOut([In] esriLicenseExtensionCode extensionCode);
    }

    /// <summary>
    /// All three calls take no arguments and return nothing, so a native failure reaches the caller
    /// only as an exception raised from the HRESULT.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("69467533-F25B-4EF3-B680-229B4DC6087B"), TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IArcGISLocale
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetLocale();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetThreadLocale();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetThreadUILocale();
    }
}
