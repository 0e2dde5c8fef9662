/*
 * Declares a COM model holding eight doubles: a page minimum and maximum and a range minimum and
 * maximum for each of the x and y axes. Each getter and setter is a separate call that the runtime
 * forwards to the COM object. Nothing in the declaration ties a Min value to its Max value, so any
 * ordering rule between them is up to the object behind the interface.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    /// <summary>
    /// Unlike most interfaces in this namespace, this one does not derive from ITSObject and has no
    /// ID member.
    /// </summary>
    [ComImport]
    [Guid("2C463C73-8659-4A21-A7FA-17E5FE86EE5A")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSE2DRangeModel
    {
        /// <summary>
        /// Properties are spaced two dispatch ids apart, with get and set sharing one id. The
        /// setter's value is marked In, so it only travels toward the COM object.
        /// </summary>
        [DispId(1610743808)]
        double xPageMax { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743808)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743808)][param: In()] set; }
        [DispId(1610743810)]
        double xPageMin { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743810)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743810)][param: In()] set; }
        /// <summary>
        /// The range pair sits after the page pair, with Max declared before Min. That slot order
        /// is what the vtable expects, so reordering the members for symmetry breaks calls.
        /// </summary>
        [DispId(1610743812)]
        double xRangeMax { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743812)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743812)][param: In()] set; }
        [DispId(1610743814)]
        double xRangeMin { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743814)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743814)][param: In()] set; }
        [DispId(1610743816)]
        double yPageMax { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743816)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743816)][param: In()] set; }
        [DispId(1610743818)]
        double yPageMin { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743818)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743818)][param: In()] set; }
        [DispId(1610743820)]
        double yRangeMax { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743820)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743820)][param: In()] set; }
        [DispId(1610743822)]
        double yRangeMin { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743822)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743822)][param: In()] set; }
    }
}
