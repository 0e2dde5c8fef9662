/*
 * Declares two COM-imported dual interfaces, so .NET code can call these commands both through the
 * vtable and through late-bound IDispatch calls matched by each member's fixed DispId. Interop
 * marshals node lists, graphs, views and input data as COM interface pointers, and names as BSTRs.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
using System;
using System.Runtime.InteropServices;

    /// <summary>
    /// Interface ITSEFoldCmd
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("2EDD040C-2E3E-4B06-AAB1-74FB69913DF0")]
    public interface ITSEFoldCmd : ITSECommand
    {
        
        /// <summary>
        /// A caller that omits folderNodeName gets "Folder" from DefaultParameterValue, and one
        /// that omits updateMetaEdges gets true.
        /// </summary>
        [DispId(0x60020000)]
        void init([In, MarshalAs(UnmanagedType.Interface)] ITSDList nodeList, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSENode folderNode, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSEGraph foldGraph, [Optional, In, DefaultParameterValue("Folder"), MarshalAs(UnmanagedType.BStr)] string folderNodeName, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSENodeView folderNodeView, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSEEdgeView createdEdgeView, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData inputData, [In] bool updateMetaEdges=true);
        
        /// <summary>
        /// Takes a whole graph instead of a node list and adds a deep flag before updateMetaEdges;
        /// both flags default to true.
        /// </summary>
        [DispId(0x60020001)]
        void initFoldSelected([In, MarshalAs(UnmanagedType.Interface)] ITSEGraph graph, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSENode folderNode, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSEGraph foldGraph, [Optional, In, DefaultParameterValue("Folder"), MarshalAs(UnmanagedType.BStr)] string folderNodeName, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSENodeView folderNodeView, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSEEdgeView createdEdgeView, [Optional, In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData inputData, [In] bool deep=true, [In] bool updateMetaEdges=true);
        
        /// <summary>
        /// Read-only: the interface declares only a getter.
        /// </summary>
        [DispId(0x60020002)]
        ITSDList createdFolderNodeList { [return: MarshalAs(UnmanagedType.Interface)] [DispId(0x60020002)] get;  }
        
        /// <summary>
        /// Getter and setter share one DispId, so late-bound callers see them as a single dispatch
        /// property.
        /// </summary>
        [DispId(0x60020003)]
        bool fitInWindowAfterLayout {
            [DispId(0x60020003)] get;
            [DispId(0x60020003)] [param: In] set;
        }

    }

    /// <summary>
    /// Interface ITSEGlobalLayoutCmd
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("D92613F7-AE80-4BC5-AFC2-B1C371FDD589")]
    public interface ITSEGlobalLayoutCmd : ITSELayoutCmd
    {
        
        /// <summary>
        /// Omitting style passes ITSLayoutStyle.ITS_UNKNOWN_STYLE.
        /// </summary>
        [DispId(0x60020000)]
        void init([In, MarshalAs(UnmanagedType.Interface)] ITSEGraphManager graphManager, [In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData layoutInputData, [In] ITSLayoutStyle style=ITSLayoutStyle.ITS_UNKNOWN_STYLE);
        
        /// <summary>
        /// DispIds are scoped to each interface, so this property is 0x60020001 here but 0x60020003
        /// on ITSEFoldCmd.
        /// </summary>
        [DispId(0x60020001)]
        bool fitInWindowAfterLayout {
            [DispId(0x60020001)] get;
            [DispId(0x60020001)] [param: In] set;
        }
        
        /// <summary>
        /// Write-only: callers can assign the graph but cannot read it back through this interface.
        /// </summary>
        [DispId(0x60020003)]
        ITSEGraph mainDisplayGraph {
            [DispId(0x60020003)] [param: In, MarshalAs(UnmanagedType.Interface)] set;
        }

    }
}
