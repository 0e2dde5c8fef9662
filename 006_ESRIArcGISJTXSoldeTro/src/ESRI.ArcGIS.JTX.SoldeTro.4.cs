#pragma warning disable 1591

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    /// <summary>
    /// Cut, Copy and Paste control  
    /// </summary>
    /// <remarks>
    /// Supports all ctrl c and ctrl x and ctrl v operations over the current selection.
    /// </remarks>
    [System.Runtime.InteropServices.Guid("3939679A-B99C-45C8-B958-28CDF94917D3")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.ComImport()]
    public interface ITSCutCopyPasteControl
    {

        /// <summary>
        /// Clears the clipboard (clipboardGraph).
        /// </summary>
        /// <remarks>
        /// Clears the clipboard (clipboardGraph).
        /// </remarks>
        [System.Runtime.InteropServices.DispId(1610743808)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void clearClipboard();

        /// <summary>
        /// Gets the clipboard graph containing the clipboard objects.
        /// </summary>
        /// <returns>
        /// The clipboard graph.
        /// </returns>
        [System.Runtime.InteropServices.DispId(1610743809)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph clipboardGraph { [System.Runtime.InteropServices.DispId(1610743809), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
    }

}
#pragma warning restore 1591
