/*
 * Builds the other objects of this layout API through one COM interface. Input tailors are made
 * from an ITSServiceInputData. The general, circular, hierarchical, orthogonal, symmetric and tree
 * kinds also take the ITSDGraph to lay out. Output tailors wrap an ITSServiceOutputData, which
 * newServiceOutputData can supply. Random labeling and random layout are built from an
 * ITSDGraphManager and a seed, and XML readers and writers are built from a file name. Each result
 * comes back as a COM interface pointer wrapped in the declared interface type.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// This interface derives from no other interface of this API, so its members start straight
    /// after the standard COM slots.
    /// </summary>
    [ComImport, Guid("4F8E71B9-5DD4-495F-9F78-D20BCA616ACF"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ITSLayoutFactory
    {
        /// <summary>
        /// fileName is an optional parameter, so callers that omit it pass the default that was in
        /// force when they were built. Changing the default here does not reach callers that have
        /// already been built.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSLayoutXMLReader newLayoutXMLReader([In, MarshalAs(UnmanagedType.BStr)] string fileName = "");
        /// <summary>
        /// isUnicode and isCompressed both default to false, so a call that gives only a file name
        /// sends false for both.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSLayoutXMLWriter newLayoutXMLWriter([In, MarshalAs(UnmanagedType.BStr)] string fileName = "", [In] bool isUnicode = false, [In] bool isCompressed = false);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSLayoutProxy newLayoutProxy();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSApplyLayoutResults newApplyLayoutResults();
        /// <summary>
        /// seed defaults to 1, so every call that omits it hands the COM object the same seed
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRandomLabeling newRandomLabeling([In, MarshalAs(UnmanagedType.Interface)] ITSDGraphManager graphManager, [In] int seed = 1);
        /// <summary>
        /// aspectRatio defaults to 1.0, so newRandomLayout(manager) sends seed 1 and ratio 1.0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020005)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRandomLayout newRandomLayout([In, MarshalAs(UnmanagedType.Interface)] ITSDGraphManager graphManager, [In] int seed = 1, [In] double aspectRatio = 1.0);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020006)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSServiceOutputData newServiceOutputData();
        /// <summary>
        /// newLayoutInputTailor and newLabelingInputTailor take only the service input data, while
        /// the kind-specific builders below also need the graph.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSLayoutInputTailor newLayoutInputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData serviceInputData);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020008)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGeneralLayoutInputTailor newGeneralLayoutInputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData serviceInputData, [In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020009)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSCircularLayoutInputTailor newCircularLayoutInputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData serviceInputData, [In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000a)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSHierarchicalLayoutInputTailor newHierarchicalLayoutInputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData serviceInputData, [In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000b)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSOrthogonalLayoutInputTailor newOrthogonalLayoutInputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData serviceInputData, [In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000c)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSSymmetricLayoutInputTailor newSymmetricLayoutInputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData serviceInputData, [In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSTreeLayoutInputTailor newTreeLayoutInputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData serviceInputData, [In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);
        /// <summary>
        /// The labeling tailor receives no graph here. ITSLabelingInputTailor has its own settable
        /// graph property instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000e)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSLabelingInputTailor newLabelingInputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData serviceInputData);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000f)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRoutingInputTailor newRoutingInputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceInputData serviceInputData);
        /// <summary>
        /// Output tailors are built from an ITSServiceOutputData, such as one from
        /// newServiceOutputData, and none of them take a graph.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020010)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSLayoutOutputTailor newLayoutOutputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceOutputData serviceOutputData);
        /// <summary>
        /// The returned ITSLabelingOutputTailor is the object on which getCenter is called for each
        /// label.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020011)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSLabelingOutputTailor newLabelingOutputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceOutputData serviceOutputData);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020012)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSCircularLayoutOutputTailor newCircularLayoutOutputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceOutputData serviceOutputData);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020013)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSHierarchicalLayoutOutputTailor newHierarchicalLayoutOutputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceOutputData serviceOutputData);
        /// <summary>
        /// Of the kind-specific tailors, circular, hierarchical and tree have output builders in
        /// this factory, while orthogonal and symmetric have input builders only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020014)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSTreeLayoutOutputTailor newTreeLayoutOutputTailor([In, MarshalAs(UnmanagedType.Interface)] ITSServiceOutputData serviceOutputData);
    }
}
