/*
 * Declares the COM contract for a layout constraint. The constraint carries a name and an integer
 * priority, reports its ITSConstraintType and is checked against a given graph by valid. ID, name
 * and priority are redeclared ahead of the interface's own members so that the vtable order of the
 * base interfaces is kept.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("904613AD-3F3C-4A00-8945-E3904434643A"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ITSLayoutConstraint : ITSConstraint
    {
        [DispId(0x60020000)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020000)] get; }
        /// <summary>
        /// name crosses as a BSTR, so strings are converted between COM and .NET form in both
        /// directions.
        /// </summary>
        [DispId(0x60030000)]
        string name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x60030002)]
        int priority { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)] [param: In] set; }
        [DispId(0x60040000)]
        ITSConstraintType type { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040000)] get; }
        /// <summary>
        /// The graph is passed in on each call rather than held by the constraint, and the COM
        /// object gives the answer as a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60040001)]
        bool valid([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);
    }
}
