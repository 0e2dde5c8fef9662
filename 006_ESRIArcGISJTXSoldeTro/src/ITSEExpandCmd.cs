/*
 * Declares a COM command, extending ITSECommand, that takes either one ITSENode through init or an
 * ITSEGraph through initGraph, and has a read-write fitInWindowAfterLayout flag.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("C16E0427-D6D0-4BAD-B06D-2C9EB5EB8EB1")]
    [ComImport]
    public interface ITSEExpandCmd : ITSECommand
    {
        
        /// <summary>
        /// updateMetaEdges is true when omitted, so init(n) and init(n, true) send the same
        /// arguments.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void init([In] [MarshalAs(UnmanagedType.Interface)] ITSENode node, [In] bool updateMetaEdges = true);
        /// <summary>
        /// Defaults are filled in when the caller is compiled, so initGraph(g, deep: false) sends
        /// selectedOnly true, deep false and updateMetaEdges true.
        /// </summary>
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void initGraph([In] [MarshalAs(UnmanagedType.Interface)] ITSEGraph graph, [In] bool selectedOnly = true, [In] bool deep = true, [In] bool updateMetaEdges = true);
    
        [DispId(1610809346)]
        bool fitInWindowAfterLayout
        {
                        [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1610809346)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [DispId(1610809346)]
            set;
        }
    }
}
