/*
 * Declares a COM interface that pairs string keys with ITSObject references, with lookups in both
 * directions, membership tests and a call that binds a key to an object.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("AA1B45D2-4C15-4FDF-88BB-968B9FC69BDF"), ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSObjectTable : ITSObject
    {
        /// <summary>
        /// Declared again from ITSObject with the same DispId, because a ComImport interface must
        /// repeat inherited members for its vtable to match.
        /// </summary>
        [DispId(0x60020000)]
        int ID { [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall)]
        bool containsID([In, MarshalAs(UnmanagedType.BStr)] string ID);
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall)]
        bool containsObject([In, MarshalAs(UnmanagedType.Interface)] ITSObject @object);
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getID([In, MarshalAs(UnmanagedType.Interface)] ITSObject @object);
        /// <summary>
        /// The @ escapes the keyword so the COM method keeps the name object; its string key is
        /// separate from the int ID property.
        /// </summary>
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSObject @object([In, MarshalAs(UnmanagedType.BStr)] string ID);
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        void setID([In, MarshalAs(UnmanagedType.BStr)] string ID, [In, MarshalAs(UnmanagedType.Interface)] ITSObject @object);
    }
}
