/*
 * Declares a COM-imported dual interface, extending TSCommand, whose two setup methods take either
 * an explicit node list or a graph, with the resulting folder nodes read back through
 * createdFolderNodeList.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro.ExtFactoryGx
{
    [Guid("F0DC765B-4956-4CFA-BC0C-8CFA47AF8031"), ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface TSFoldCmd : TSCommand
    {
        /// <summary>
        /// Callers may omit the trailing arguments, which then default to withLayout false and
        /// folder name "Folder".
        /// </summary>
        [DispId(1610809344)]
        void init([In, MarshalAs(UnmanagedType.Interface)] TSDList nodeList, [In, Optional, DefaultParameterValue(false)] bool withLayout, [In, Optional, DefaultParameterValue("Folder"), MarshalAs(UnmanagedType.BStr)] string folderNodeName, [In, MarshalAs(UnmanagedType.Interface), Optional] TSNodeView folderNodeView, [In, MarshalAs(UnmanagedType.Interface), Optional] TSEdgeView createdEdgeView);
        /// <summary>
        /// Unlike init, this takes a whole graph, with deep defaulting to true.
        /// </summary>
        [DispId(1610809345)]
        void initFoldSelected([In, MarshalAs(UnmanagedType.Interface)] TSGraph graph, [In, Optional, DefaultParameterValue(true)] bool deep, [In, Optional, DefaultParameterValue(false)] bool withLayout, [In, Optional, DefaultParameterValue("Folder"), MarshalAs(UnmanagedType.BStr)] string folderNodeName, [In, MarshalAs(UnmanagedType.Interface), Optional] TSNodeView folderNodeView, [In, MarshalAs(UnmanagedType.Interface), Optional] TSEdgeView createdEdgeView);
    
        [DispId(1610809346)]
        TSDList createdFolderNodeList { [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// For a ComImport interface, member order must match the COM vtable, so members must not
        /// be reordered.
        /// </summary>
        [DispId(1610809347)]
        bool fitInWindowAfterLayout { get; [param: In] set; }
    }
}
