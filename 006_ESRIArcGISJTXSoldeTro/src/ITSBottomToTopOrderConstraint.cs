/*
 * Declares a COM dual interface for a layout constraint built around a single node list, which
 * callers fill with addNode, empty with clear and shrink with removeNode. Members inherited from
 * the base interfaces are redeclared here because COM interop assigns vtable slots in declaration
 * order, so this sequence must match the native interface.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("04D286EC-86EA-4FE5-B471-50CD78B4A83A"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ITSBottomToTopOrderConstraint : ITSSingleNodeListLayoutConstraint
    {
        /// <summary>
        /// DispId values must match the native type library so that late-bound calls reach these
        /// members.
        /// </summary>
        [DispId(0x60020000)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)] get; }
        [DispId(0x60030000)]
        string name { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)] [param: MarshalAs(UnmanagedType.BStr), In] set; }
        [DispId(0x60030002)]
        int priority { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)] [param: In] set; }
        [DispId(0x60040000)]
        ITSConstraintType type { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040000)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60040001)]
        bool valid([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode addNode([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050001)]
        void clear();
        /// <summary>
        /// Getter only, so this interface changes the list through addNode, removeNode and clear,
        /// not through a setter.
        /// </summary>
        [DispId(0x60050002)]
        ITSDList nodeList { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050002)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60050003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode removeNode([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);
    }
}
