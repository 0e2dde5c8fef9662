/*
 * Declares the dual COM interface of an inspector control, exposing its window handle, current and
 * shown pages, first column width and a redraw switch.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The DispIds must stay as given so late-bound calls still resolve.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("F1B61296-B003-4B2B-9652-7946AE414FBD"), DefaultMember("hWnd")]
    public interface ITSObjectInspectorControl
    {
        /// <summary>
        /// DefaultMember makes hWnd the member that a late-bound call without a member name reads.
        /// </summary>
        int hWnd { get; }
        [DispId(1610743809)] ITSEInspectorCurrentPage currentPage { get; [param: In] set; }
        [DispId(1610743811)] ITSEInspectorShowPages showPages { get; [param: In] set; }
        [DispId(1610743813)] int firstColumnWidth { get; [param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020007)]
        void setRedraw([In] bool redraw);
    }
}
