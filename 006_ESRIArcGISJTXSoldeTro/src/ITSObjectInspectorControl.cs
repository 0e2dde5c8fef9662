namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Only the redraw toggle is declared; the DispId must stay as given so late-bound calls still
    /// resolve.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("F1B61296-B003-4B2B-9652-7946AE414FBD"), DefaultMember("hWnd")]
    public interface ITSObjectInspectorControl
    {
        /// <summary>
        /// Pass false before batch changes and true afterwards to repaint once.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020007)]
        void setRedraw([In] bool redraw);
    }
}
