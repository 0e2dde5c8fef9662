/*
 * Imports a COM interface that extends IPropertySet with a Count property and a case-insensitive
 * comparison. Single properties go by BSTR name with a VARIANT value. The multi-property calls
 * pass both their names and their values as single VARIANT objects.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The base IPropertySet members are written out again in order before Count and IsEqualNoCase,
    /// because interop does not lay out base members. Reordering them would move the new members
    /// out of their slots.
    /// </summary>
    [ComImport, Guid("613C41D5-3325-11D4-8141-00C04F686238"), TypeLibType(TypeLibTypeFlags.FOleAutomation), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IPropertySet2 : IPropertySet
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetProperty([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// names goes in as one VARIANT and values comes back as one VARIANT, so the caller has to
        /// unpack the returned object itself.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetProperties([In, MarshalAs(UnmanagedType.Struct)] object names, [MarshalAs(UnmanagedType.Struct)] out object values);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetAllProperties([MarshalAs(UnmanagedType.Struct)] out object names, [MarshalAs(UnmanagedType.Struct)] out object values);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetProperty([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetProperties([In, MarshalAs(UnmanagedType.Struct)] object names, [In, MarshalAs(UnmanagedType.Struct)] object values);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IPropertySet PropertySet);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveProperty([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [DispId(0x60020000)]
        int Count
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        /// <summary>
        /// IsEqualNoCase comes after Count in the vtable, so it must stay the last member declared.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsEqualNoCase([In, MarshalAs(UnmanagedType.Interface)] IPropertySet PropertySet);
    }
}
