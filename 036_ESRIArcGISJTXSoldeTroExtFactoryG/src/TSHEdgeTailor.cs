/*
 * Declares a COM interface for an object that exposes an ID, a layout style, a non-leveling flag,
 * and port numbers and port styles for source, target, from and to ends. Each accessor is a
 * runtime stub, so no managed code runs behind it. The call is forwarded to the COM object either
 * through its dual vtable or by DispId through IDispatch. Setters pass their values in only, as
 * 32-bit integers or as a VARIANT_BOOL.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro.ExtFactoryGx
{
    /// <summary>
    /// Declaration order defines the vtable slots used for early-bound calls, so moving, inserting
    /// or removing a member shifts every later call onto the wrong native method.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual), Guid("4BE5BD84-51EE-46BD-A871-CB522B41DC00")]
    public interface TSHEdgeTailor : TSEdgeTailor
    {
        [DispId(0x60020000)]
        int ID { [DispId(0x60020000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }

        [DispId(0x60030000)]
        TSLayoutStyle layoutStyle { [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }

        /// <summary>
        /// The setter marshals the flag as VARIANT_BOOL, where true crosses as -1 and false as 0,
        /// rather than as a four-byte Win32 BOOL.
        /// </summary>
        [DispId(0x60040000)]
        bool nonLeveling { [DispId(0x60040000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In, MarshalAs(UnmanagedType.VariantBool)] [DispId(0x60040000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

        [DispId(0x60040002)]
        int sourcePortNumber { [DispId(0x60040002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In, MarshalAs(UnmanagedType.I4)] [DispId(0x60040002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

        /// <summary>
        /// TSPortStyle crosses the boundary as a 32-bit integer, so its underlying numeric values
        /// must match the ones the COM object expects.
        /// </summary>
        [DispId(0x60040004)]
        TSPortStyle sourcePortStyle { [DispId(0x60040004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In, MarshalAs(UnmanagedType.I4)] [DispId(0x60040004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

        [DispId(0x60040006)]
        int targetPortNumber { [DispId(0x60040006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In, MarshalAs(UnmanagedType.I4)] [DispId(0x60040006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

        [DispId(0x60040008)]
        TSPortStyle targetPortStyle { [DispId(0x60040008), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [param: In, MarshalAs(UnmanagedType.I4)] [DispId(0x60040008), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

        /// <summary>
        /// This property and the three after it carry the hidden flag, so type-library browsers
        /// leave them out. They stay callable by vtable slot and by DispIds 0x6004000a through
        /// 0x60040010.
        /// </summary>
        [DispId(0x6004000a)]
        int fromPortNumber
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6004000a), TypeLibFunc(TypeLibFuncFlags.FHidden)]
            get;
            // The setter keeps the getter's DispId, and its value parameter is marshalled in only
            // as a 32-bit integer.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6004000a), TypeLibFunc(TypeLibFuncFlags.FHidden)]
            [param: In, MarshalAs(UnmanagedType.I4)]
            set;
        }

        [DispId(0x6004000c)]
        TSPortStyle fromPortStyle
        {
            [DispId(0x6004000c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden)]
            get;
            [DispId(0x6004000c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden)]
            [param: In, MarshalAs(UnmanagedType.I4)]
            set;
        }

        [DispId(0x6004000e)]
        int toPortNumber
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6004000e), TypeLibFunc(TypeLibFuncFlags.FHidden)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6004000e), TypeLibFunc(TypeLibFuncFlags.FHidden)]
            [param: In, MarshalAs(UnmanagedType.I4)]
            set;
        }

        [DispId(0x60040010)]
        TSPortStyle toPortStyle
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x60040010)]
            get;
            // The attribute order differs from the getter's, but attribute order has no effect, so
            // both accessors bind to the same DispId.
            [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x60040010), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In, MarshalAs(UnmanagedType.I4)]
            set;
        }
    }
}
