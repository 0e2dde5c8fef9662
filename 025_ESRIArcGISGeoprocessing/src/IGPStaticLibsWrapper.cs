using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.DataSourcesRaster;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.GISClient;
using ESRI.ArcGIS.Server;

namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// This feature provides the ability to wrap calls to some in-process Geoprocessing static libraries
    /// in a robust manner.
    /// </summary>
    [ComImport]
    [Guid("84625a90-8182-4dcc-bdb0-5651f973ac49")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [ComConversionLoss]
    public interface IGPStaticLibsWrapper
    {
        /// <summary>
        /// Find the specified service
        /// </summary>
        /// <param name="iid"></param>
        /// <param name="ppService"></param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DADFCore_FindService(ref Guid iid, ref IntPtr ppService);

        /// <summary>	
        /// Reads a JSON file and returns a JSONObject.	
        /// </summary>	
        /// <param name="bsJSONFileName">A bstr JSON File Name.</param>	
        /// <param name="iJSONObject">An IJSONObject (input/output).</param>	
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ServiceUtilities_ReadJSONFile([MarshalAs(UnmanagedType.BStr)] string bsJSONFileName, [MarshalAs(UnmanagedType.Interface)] ref IJSONObject iJSONObject);

        /// <summary>
        /// Wraps ServiceUtilities::GetTileCountCapFromRegistry.
        /// </summary>
        /// <param name="pnTileCountCap">A Tile Count Cap Value.</param>        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ServiceUtilities_GetTileCountCapFromRegistry(ref long pnTileCountCap);

        /// <summary>
        /// Wraps the GeoProcessing Server's ServiceUtilities::CapTileCount method. 
        /// </summary>
        /// <param name="pSVCManifest"></param>
        /// <param name="pServerObjectConfiguration"></param>
        /// <param name="nTileCountCap"></param>
        /// <param name="bDecreaseScaleLevelsIfNecessary"></param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ServiceUtilities_CapTileCount([MarshalAs(UnmanagedType.IUnknown)] Object pSVCManifest, [MarshalAs(UnmanagedType.Interface)] IServerObjectConfiguration pServerObjectConfiguration, long nTileCountCap, bool bDecreaseScaleLevelsIfNecessary);

        /// <summary>
        /// Wraps the ServiceUtilities::AnalyzeResults method. 
        /// </summary>
        /// <param name="pMapDoc">A IMapDocument Interface Parameter.</param>
        /// <param name="pSVCManifest">An ArcGISService Manifest Parameter.</param>
        /// <param name="pConnection"></param>
        /// <param name="ppArrayOfIPrepareResult"></param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AnalyzeResults([MarshalAs(UnmanagedType.Interface)] IMapDocument pMapDoc, [MarshalAs(UnmanagedType.IUnknown)] Object pSVCManifest, [MarshalAs(UnmanagedType.Interface)] IAGSServerConnectionName pConnection, [MarshalAs(UnmanagedType.IUnknown)] ref Object ppArrayOfIPrepareResult);

        /// <summary>
        /// Wraps the ServiceUtilities::ConvertAndAnalyzeResults method. 
        /// </summary>
        /// <param name="pMapDoc">A IMapDocument Interface Parameter</param>
        /// <param name="pSVCManifest">An ArcGISService Manifest Parameter.</param>
        /// <param name="pConnection"></param>
        /// <param name="ppArrayOfIPrepareResult"></param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ConvertAndAnalyzeResults([MarshalAs(UnmanagedType.Interface)] IMapDocument pMapDoc,
                                                     [MarshalAs(UnmanagedType.IUnknown)] Object pSVCManifest,
                                                     [MarshalAs(UnmanagedType.Interface)] IAGSServerConnectionName pConnection,
                                                     [MarshalAs(UnmanagedType.IUnknown)] ref Object ppArrayOfIPrepareResult);

        /// <summary>
        /// Wraps the ServiceUtilities::UpdateCache method. 
        /// </summary>
        /// <param name="pSVCManifest"></param>
        /// <param name="pMap"></param>
        /// <param name="pTCI"></param>
        /// <param name="pEnv"></param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void UpdateCache([MarshalAs(UnmanagedType.IUnknown)] Object pSVCManifest, [MarshalAs(UnmanagedType.Interface)] IMap pMap, [MarshalAs(UnmanagedType.Interface)] ITileCacheInfo pTCI, [MarshalAs(UnmanagedType.Interface)] IEnvelope pEnv);

        /// <summary>
        /// Wraps ServiceUtilities::GetDataConnectionFromDataset
        /// </summary>
        /// <param name="pDataset">A IDataSet Interface Parameter.</param>
        /// <param name="pArray">A IArray Interface</param>
        /// <param name="ppCIMDataConnection">A CIMDataConnection Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetDataConnectionFromDataset([MarshalAs(UnmanagedType.Interface)] IDataset pDataset,
                                               [MarshalAs(UnmanagedType.Interface)] IArray pArray,
                                               [MarshalAs(UnmanagedType.IUnknown)] ref Object ppCIMDataConnection);

        /// <summary>
        /// Wraps ServiceUtilities::PutDataConnectionInDataElement
        /// </summary>
        /// <param name="pCIMDefinition">A CIMDefinition Parameter.</param>
        /// <param name="pCIMDataConnection">A CIMDataConnection Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_PutDataConnectionInDataElement([MarshalAs(UnmanagedType.IUnknown)] Object pCIMDefinition, [MarshalAs(UnmanagedType.IUnknown)] Object pCIMDataConnection);

        /// <summary>
        /// Wraps ServiceUtilities::IsLayerValid
        /// </summary>
        /// <param name="pCIMDefinition">A CIMDefinition Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_IsLayerValid([MarshalAs(UnmanagedType.IUnknown)] Object pCIMDefinition);

        /// <summary>
        /// Wraps ServiceUtilities::IsDataConnectionValid
        /// </summary>
        /// <param name="pCIMDataConnection">A CIMDataConnection Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_IsDataConnectionValid([MarshalAs(UnmanagedType.IUnknown)] Object pCIMDataConnection);

        /// <summary>
        /// Wraps ServiceUtilities::GetDataConnectionFromDataElement.
        /// </summary>
        /// <param name="pCIMDefinition">A CIMDefinition Parameter.</param>
        /// <param name="ppCIMDataConnection">A CIMDataConnection Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetDataConnectionFromDataElement([MarshalAs(UnmanagedType.IUnknown)] Object pCIMDefinition, [MarshalAs(UnmanagedType.IUnknown)] ref Object ppCIMDataConnection);

        /// <summary>
        /// Wraps ServiceUtilities::PopulateDataConnectionFromIName.
        /// </summary>
        /// <param name="pName">A IName Parameter.</param>
        /// <param name="pCIMStandardDataConnection">A CIM Standard Data Connection Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_PopulateDataConnectionFromIName([MarshalAs(UnmanagedType.Interface)] IName pName,
                                       [MarshalAs(UnmanagedType.IUnknown)] Object pCIMStandardDataConnection);

        /// <summary>
        /// Wraps ServiceUtilities::GetDatasetFromDataConnection
        /// </summary>
        /// <param name="pCIMDataConnection">A CIM Data Connection Parameter.</param>
        /// <param name="ppDataset">A DataSet Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetDatasetFromDataConnection([MarshalAs(UnmanagedType.IUnknown)] Object pCIMDataConnection,
                                                         [MarshalAs(UnmanagedType.Interface)] ref IDataset ppDataset);

        /// <summary>
        /// Wraps ServiceUtilities::GetWorkspaceFromDataConn 
        /// </summary>
        /// <param name="pCIMDataConnection">A CIM Data Connection Parameter.</param>
        /// <param name="ppWorkspace">A Workspace Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetWorkspaceFromDataConn([MarshalAs(UnmanagedType.IUnknown)] Object pCIMDataConnection,
                                                        [MarshalAs(UnmanagedType.Interface)] ref IWorkspace ppWorkspace);

        /// <summary>
        /// Wraps ServiceUtilites::GetDatasetNameFromDataConnection
        /// </summary>
        /// <param name="pCIMDataConnection">A CIM Data Connection Parameter.</param>
        /// <param name="pBstr">A BStr Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetDatasetNameFromDataConnection([MarshalAs(UnmanagedType.IUnknown)] Object pCIMDataConnection,
                                                          [MarshalAs(UnmanagedType.BStr)] ref string pBstr);

        /// <summary>
        /// Wraps ServiceUtilities::GetDisplayTableFromLayer
        /// </summary>
        /// <param name="pCIMDefinition">A CIM Definition Parameter.</param>
        /// <param name="ppCIMDisplayTableDefinition">A CIMDisplayTable Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetDisplayTableFromLayer([MarshalAs(UnmanagedType.IUnknown)] Object pCIMDefinition,
                                                      [MarshalAs(UnmanagedType.IUnknown)] ref Object ppCIMDisplayTableDefinition);

        /// <summary>
        /// Wraps __ServiceUtilities::CreateLayersJSONFile__.
        /// </summary>
        /// <param name="nRepositoryID"></param>
        /// <param name="pArray">An Array Parameter.</param>
        /// <param name="bstrFilename">A BStr File Name.</param>
        /// <param name="pPropertySet">A Property Set.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_CreateLayersJSONFile(int nRepositoryID,
                                                 [MarshalAs(UnmanagedType.Interface)] IArray pArray,
                                                 [MarshalAs(UnmanagedType.BStr)] string bstrFilename,
                                                 [MarshalAs(UnmanagedType.Interface)] IPropertySet pPropertySet);

        /// <summary>
        /// Wraps ServiceUtilities::Is12OrNewerJSONDocument
        /// </summary>
        /// <param name="filePath">A File Path Parameter.</param>
        /// <param name="pvbNewer">A New Document Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_Is12OrNewerJSONDocument([MarshalAs(UnmanagedType.BStr)] string filePath,
                                          ref bool pvbNewer);

        /// <summary>
        /// Wraps ServiceUtilities::IsSDOrPackageFile
        /// </summary>
        /// <param name="filePath">A File Path Parameter.</param>
        /// <param name="pvbSDOrPackage">A ins SD or Package Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_IsSDOrPackageFile([MarshalAs(UnmanagedType.BStr)] string filePath,
                                    ref bool pvbSDOrPackage);

        /// <summary>	
        /// Gets the portal item url.	
        /// </summary>	
        /// <param name="vbUriIsGuid">Is UriIsGui Parameter.</param>	
        /// <param name="inputUri">An Uri Parameter.</param>	
        /// <param name="pPortalItemUrl">A Portal Item Url.</param>	
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetPortalItemUrl(bool vbUriIsGuid,
                                               [MarshalAs(UnmanagedType.BStr)] string inputUri,
                                               [MarshalAs(UnmanagedType.BStr)] ref string pPortalItemUrl);

        /// <summary>
        /// Wraps ServiceUtilities::GetPortalItemMetadata
        /// </summary>
        /// <param name="pSOAdmin">A ServerObjectAdmin Parameter.</param>
        /// <param name="pItemInfo">An ItemInfo Parameter.</param>
        /// <param name="pUntransformedMDXML">The Umntransforemd Metadata Xml.</param>
        /// <param name="pTransformedMDXML">The Transformed Metadat Xml.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetPortalItemMetadata([MarshalAs(UnmanagedType.Interface)] IServerObjectAdmin pSOAdmin,
                                               [MarshalAs(UnmanagedType.Interface)] IItemInfo pItemInfo,
                                               bool vbTransform,
                                               [MarshalAs(UnmanagedType.BStr)] ref string pUntransformedMDXML,
                                               [MarshalAs(UnmanagedType.BStr)] ref string pTransformedMDXML);

        /// <summary>
        /// Wraps ServiceUtilities::GetJSONDocMetada
        /// </summary>
        /// <param name="filePath">A File Path Parameter.</param>
        /// <param name="ppMD">A Metadata Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetJSONDocMetadata([MarshalAs(UnmanagedType.BStr)] string filePath,
                                               [MarshalAs(UnmanagedType.Interface)] ref IPropertySet ppMD);

        /// <summary>
        /// Wraps ServiceUtilities::SetJSONDocMetadata
        /// </summary>
        /// <param name="filePath">A File Path Parameter.</param>
        /// <param name="pMD">A Metadata Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_SetJSONDocMetadata([MarshalAs(UnmanagedType.BStr)] string filePath,
                                     [MarshalAs(UnmanagedType.Interface)] IPropertySet pMD);

        /// <summary>
        /// Wraps ServiceUtilities::ReadMetadataFromFile
        /// </summary>
        /// <param name="filePath">A File Path Parameter.</param>
        /// <param name="ppMD">A Metadata Paramenter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_ReadMetadataFromFile([MarshalAs(UnmanagedType.BStr)] string filePath,
                                    [MarshalAs(UnmanagedType.Interface)] ref IPropertySet ppMD);

        /// <summary>
        /// Wraps ServiceUtilities::SaveMetadataToFile
        /// </summary>
        /// <param name="filePath">A File Path Parameter.</param>
        /// <param name="pMD">A Metadata Paramenter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_SaveMetadataToFile([MarshalAs(UnmanagedType.BStr)] string filePath, [MarshalAs(UnmanagedType.Interface)] IPropertySet pMD);

        /// <summary>
        /// Wraps ServiceUtilities::CreateDataConnectionFromURL
        /// </summary>
        /// <param name="inputUri">An URI Parameter.</param>
        /// <param name="ppDataConn">A Data Connection.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_CreateDataConnectionFromURL([MarshalAs(UnmanagedType.BStr)] string inputUri, [MarshalAs(UnmanagedType.IUnknown)] ref Object ppDataConn);

        /// <summary>
        /// Wraps ServiceUtilities::JSON2ItemInfoValue
        /// </summary>
        /// <param name="pJO">A Json Object Parameter.</param>
        /// <param name="sourceUri">A Source Uri.</param>
        /// <param name="ppItemInfo">An Item Information Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_JSON2ItemInfoValue([MarshalAs(UnmanagedType.Interface)] IJSONObject pJO, 
                                     [MarshalAs(UnmanagedType.BStr)] string sourceUri,
                                     [MarshalAs(UnmanagedType.Interface)] ref IItemInfo ppItemInfo);

        /// <summary>	
        /// Wraps ServiceUtilities::GetPropertyValue	
        /// </summary>	
        /// <param name="pItemInfo">An Item Information Parameter.</param>	
        /// <param name="propName">A Property Name</param>	
        /// <param name="pPropVal">A Property Value.</param>	
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetPropertyValue([MarshalAs(UnmanagedType.Interface)] IItemInfo pItemInfo,
                                                  [MarshalAs(UnmanagedType.BStr)] string propName,
                                                  [MarshalAs(UnmanagedType.BStr)] ref string pPropVal);

        /// <summary>
        /// Wraps ServiceUtilities::CIMConnectionToServerConnection
        /// </summary>
        /// <param name="pInternetConn">An Internet Connection.</param>
        /// <param name="pCIMProjConn">A CIM Project Connection.</param>
        /// <param name="cimPath">A Cim Path Parameter.</param>
        /// <param name="ppSCN">A SCN Parameter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_CIMConnectionToServerConnection(
                                    [MarshalAs(UnmanagedType.IUnknown)] Object pInternetConn,
                                    [MarshalAs(UnmanagedType.IUnknown)] Object pCIMProjConn,
                                    [MarshalAs(UnmanagedType.BStr)] string cimPath,
                                    [MarshalAs(UnmanagedType.IUnknown)] ref Object ppSCN);

        /// <summary>
        /// Wraps ServiceUtilities::GetMetadataFromDataConnection
        /// </summary>
        /// <param name="pDataConnection">A DataConnection Parameter.</param>
        /// <param name="sourceUri">A Source URI Parameter.</param>
        /// <param name="ppMD">A Metadata Paramenter.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetMetadataFromDataConnection(
                                    [MarshalAs(UnmanagedType.IUnknown)] Object pDataConnection,
                                    [MarshalAs(UnmanagedType.BStr)] string sourceUri,
									[MarshalAs(UnmanagedType.Interface)] ref IPropertySet ppMD);

        /// <summary>
        /// Wraps ServiceUtilites::GetMetadataString
        /// </summary>
        /// <param name="pMD">A Metadata Parameter.</param>
        /// <param name="vbTransformed">A Transformed Parameter.</param>
        /// <param name="pUntransformedMDXML">The Untransformed Metadata XML.</param>
        /// <param name="pTransformedMDXML">The Transformed Metadata XML.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetMetadataString(
                                    [MarshalAs(UnmanagedType.Interface)] IPropertySet pMD,
                                    bool vbTransformed,
                                    [MarshalAs(UnmanagedType.BStr)] ref string pUntransformedMDXML,
                                    [MarshalAs(UnmanagedType.BStr)] ref string pTransformedMDXML);

        /// <summary>
        /// Wraps ServiceUtilities::RetrieveMetadataStringData
        /// </summary>
        /// <param name="v">A Variant Parameter.</param>
        /// <param name="pOutString">A Out String.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_RetrieveMetadataStringData([MarshalAs(UnmanagedType.Struct)] object v, [MarshalAs(UnmanagedType.BStr)] ref string pOutString);

        /// <summary>
        /// Wraps ServiceUtilities::RetrieveMetadataSafeArrayData
        /// </summary>
        /// <param name="v">A Variant Parameter.</param>
        /// <param name="ppStrArr">An array of strings.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_RetrieveMetadataSafeArrayData([MarshalAs(UnmanagedType.Struct)] object v, [MarshalAs(UnmanagedType.Interface)] ref IStringArray ppStrArr);

        /// <summary>
        /// Wraps ServiceUtilities::SaveMetadataStringArrayData
        /// </summary>
        /// <param name="pProps">A PropertySet.</param>
        /// <param name="xPath">A xPath.</param>
        /// <param name="pStrArr">The String Array.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_SaveMetadataStringArrayData([MarshalAs(UnmanagedType.Interface)] IPropertySet pProps, [MarshalAs(UnmanagedType.BStr)] string xPath, [MarshalAs(UnmanagedType.Interface)] IStringArray pStrArr);

        /// <summary>
        /// Wraps ServiceUtilities::SaveThumbnailToMetadata
        /// </summary>
        /// <param name="pMD">The Metadata.</param>
        /// <param name="pThumbInfo">The Thumbnail Info.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_SaveThumbnailToMetadata([MarshalAs(UnmanagedType.Interface)] IPropertySet pMD, [MarshalAs(UnmanagedType.Interface)] IThumbnailInfo pThumbInfo);

        /// <summary>
        /// Wraps ServiceUtilities::ImportMetadata
        /// </summary>
        /// <param name="pOrginalMD">The Original Metadata.</param>
        /// <param name="pNewMD">The New Metadata.</param>
        /// <param name="option">The handling Option.</param>
        /// <param name="styleSheetPath">The Style Sheet Path.</param>
        /// <param name="pMergedResult">The Merged Metadata Result.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_ImportMetadata([MarshalAs(UnmanagedType.Interface)] IPropertySet pOrginalMD, [MarshalAs(UnmanagedType.Interface)] IPropertySet pNewMD, int option,
			                     [MarshalAs(UnmanagedType.BStr)] string styleSheetPath, [MarshalAs(UnmanagedType.BStr)] ref string pMergedResult);

        /// <summary>
        /// Wraps ServiceUtilities::ExportMetadata
        /// </summary>
        /// <param name="pMD">The Metadata.</param>
        /// <param name="outputFilePath">The Output File Path.</param>
        /// <param name="exportType">The Export type.</param>
        /// <param name="removalOption">An Option used for Removal.</param>
        /// <param name="styleSheetPath">A Style Sheet Path.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_ExportMetadata([MarshalAs(UnmanagedType.Interface)] IPropertySet pMD, [MarshalAs(UnmanagedType.BStr)] string outputFilePath, int exportType,
						         int removalOption, [MarshalAs(UnmanagedType.BStr)] string styleSheetPath);

        /// <summary>
        /// Wraps ServiceUtilities::SaveMetadataAsXML
        /// </summary>
        /// <param name="pMD">A Metadata Parameter.</param>
        /// <param name="outputFilePath">An Output File Path.</param>
        /// <param name="outputType">An Output Type.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_SaveMetadataAsXML([MarshalAs(UnmanagedType.Interface)] IPropertySet pMD, [MarshalAs(UnmanagedType.BStr)] string outputFilePath, 
								int outputType);

        /// <summary>
        /// Wraps ServiceUtilities::SaveMetadataAsUsingCustomXSLT
        /// </summary>
        /// <param name="pMD">A Metadata Parameter.</param>
        /// <param name="outputFilePath">An Output File Path.</param>
        /// <param name="customXSLTFilePath">A Custom XSLT File Path.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_SaveMetadataAsUsingCustomXSLT([MarshalAs(UnmanagedType.Interface)] IPropertySet pMD, [MarshalAs(UnmanagedType.BStr)] string outputFilePath,
										        [MarshalAs(UnmanagedType.BStr)] string customXSLTFilePath);

        /// <summary>	
        /// Wraps ServiceUtilities::UpgradeMetadata	
        /// </summary>	
        /// <param name="pMD">A Metadata Parameter.</param>	
        /// <param name="upgradeOption">An Upgrade Option.</param>	
        /// <param name="pUpdatedResult">An Updated Result.</param>	
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_UpgradeMetadata([MarshalAs(UnmanagedType.Interface)] IPropertySet pMD, 
                                                 int upgradeOption,
                                                 [MarshalAs(UnmanagedType.BStr)] ref string pUpdatedResult);

        /// <summary>	
        /// Wraps ServiceUtilities::DeleteMetadataContent	
        /// </summary>	
        /// <param name="pMD">A Metadata Parameter.</param>	
        /// <param name="deleteOption">A Delete Option.</param>	
        /// <param name="pModifiedResult">A Modified Result.</param>	
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_DeleteMetadataContent([MarshalAs(UnmanagedType.Interface)] IPropertySet pMD, 
                                                      int deleteOption,
                                                      [MarshalAs(UnmanagedType.BStr)] ref string pModifiedResult);

        /// <summary>	
        /// Wraps ServiceUtilities::GetAdminSettings	
        /// </summary>	
        /// <param name="xPath">A xPath Parameter.</param>	
        /// <param name="pvbIsLocked">A Locked Parameter.</param>	
        /// <param name="pValue">A Value Parameter.</param>	
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetAdminSettings([MarshalAs(UnmanagedType.BStr)] string xPath,
                                    ref bool pvbIsLocked,
                                    [MarshalAs(UnmanagedType.Struct)] ref object pValue);

        /// <summary>	
        /// Wraps ServiceUtilities::GetFields	
        /// </summary>	
        /// <param name="pDataset">A Dataset Parameter.</param>	
        /// <param name="ppFields">A Fields Parameter.</param>	
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetFields([MarshalAs(UnmanagedType.Interface)] IDataset pDataset,
                                        [MarshalAs(UnmanagedType.Interface)] ref IFields ppFields);

        /// <summary>	
        /// Wraps ServiceUtilities::GetTableFromNetCDFStandardDataConnection	
        /// </summary>	
        /// <param name="pNetCDFStdDataConn">A NetCDFStandardDataConnection Parameter.</param>	
        /// <param name="ppTable">A Table Parameter.</param>	
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapX_GetTableFromNetCDFStandardDataConnection([MarshalAs(UnmanagedType.IUnknown)]Object pNetCDFStdDataConn,
                                   [MarshalAs(UnmanagedType.IUnknown)] ref Object ppTable);

        /// <summary>	
        /// Wraps ServiceUtilities::GetDataURLFromFile	
        /// </summary>	
        /// <param name="imageFile">A Image File Parameter.</param>	
        /// <param name="dataURL">A Data URL.</param>	
        /// <param name="pSizeInches">A Size That measured in Inches.</param>	
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MapXURLResourceConverter_GetDataURLFromFile([MarshalAs(UnmanagedType.BStr)] string imageFile,
                                                         [MarshalAs(UnmanagedType.BStr)] ref string dataURL,
                                                         [ComAliasName("esriSystem.WKSPoint")] ref WKSPoint pSizeInches);

		/// <summary>
		/// Wraps ServiceUtilities::GetHostedServerObjectAdmin
		/// </summary>
		/// <param name="ppSOAdmin">A ServerObjectAdmin Paramenter.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ServiceUtilities_GetHostedServerObjectAdmin([MarshalAs(UnmanagedType.IUnknown)] ref Object ppSOAdmin);

		/// <summary>
		/// Wraps RepositorySync::GetRepository
		/// </summary>
		/// <param name="RepositoryID">A RepositoryID Parameter.</param>
		/// <param name="ppCIMRepository">A CIM Repository.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RepositorySync_GetRepository(int RepositoryID, [MarshalAs(UnmanagedType.IUnknown)] ref Object ppCIMRepository);

		/// <summary>
		/// Wraps RepositorySync::IsMainThread
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RepositorySync_IsMainThread();

		/// <summary>
		/// Wraps RepositorySync::GetMainCIMThreadID
		/// </summary>
		/// <param name="ID">The ID.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RepositorySync_GetMainCIMThreadID(ref uint ID);

		/// <summary>
		/// Wraps RepositoryUtil::GetArchiveFolderFromRepositoryPath
		/// </summary>
		/// <param name="Path">The path.</param>
		/// <param name="folder">The folder.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RepositoryUtil_GetArchiveFolderFromRepositoryPath([MarshalAs(UnmanagedType.LPWStr)]string Path, [MarshalAs(UnmanagedType.BStr)] ref string folder);

		/// <summary>
		/// Wraps RepositoryUtil::CollectBinaryReferenceCIMPaths
		/// </summary>
		/// <param name="pRepository">The repository.</param>
		/// <param name="pCIMDefs">The Cim definitions.</param>
		/// <param name="ppReferencedCIMPaths">The Referenced CIM paths.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RepositoryUtil_CollectBinaryReferenceCIMPaths([MarshalAs(UnmanagedType.IUnknown)] Object pRepository, [MarshalAs(UnmanagedType.Interface)] IArray pCIMDefs, [MarshalAs(UnmanagedType.Interface)] ref IStringArray ppReferencedCIMPaths);

		/// <summary>
		/// Wraps RepositoryUtil::RunTranslators
		/// </summary>
		/// <param name="pJSONObject">The JSON object.</param>
		/// <param name="pProps">The property set.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RepositoryUtil_RunTranslators([MarshalAs(UnmanagedType.Interface)] IJSONObject pJSONObject, [MarshalAs(UnmanagedType.Interface)] IPropertySet pProps);

		/// <summary>
		/// Wraps LookupUnitCode
		/// </summary>
		/// <param name="ipSR">An IPSpatial Ref.</param>
		/// <param name="Units">Specified Units.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void LookupUnitCode([MarshalAs(UnmanagedType.Interface)] ISpatialReference ipSR, ref esriUnits Units);

		/// <summary>
		/// Wraps GPResources::CreateDescribeData
		/// </summary>
		/// <param name="pUnknown">Point to an unknown item.</param>
		/// <param name="ppGpDescribeData">A Geo Processing Describe Data referebce.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void CreateDescribeData([In, MarshalAs(UnmanagedType.IUnknown)] object pUnknown, [MarshalAs(UnmanagedType.IUnknown)] out object ppGpDescribeData);

		/// <summary>
		/// Wraps GPResources::CreateEnumList
		/// </summary>		
		/// <param name="pEnum">The IEnumBSTR Reference.</param>
		/// <param name="ppEnumList">The Geo Processing Value Type List.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void CreateEnumList([In, MarshalAs(UnmanagedType.Interface)] IEnumBSTR pEnum, [MarshalAs(UnmanagedType.IUnknown)] out Object ppEnumList);

		/// <summary>
		/// Wraps GPResources::CreateEnumObject
		/// </summary>
		/// <param name="ppEnumObject">The Result Enom Object.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void CreateEnumObject([MarshalAs(UnmanagedType.IUnknown)] out Object ppEnumObject);

		/// <summary>
		/// Wraps GeoprocessingUtil::CreateDirectory
		/// </summary>
		/// <param name="location">A Location.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_CreateDirectory([MarshalAs(UnmanagedType.BStr)] string location);

		/// <summary>
		/// Wraps GeoprocessingUtil::CreateGeometryFromDispatch
		/// </summary>
		/// <param name="gType">Geometry Type</param>
		/// <param name="hasMs">If has Ms value.</param>
		/// <param name="hasZs">If has Zs value.</param>
		/// <param name="pSR">The Spatial Reference.</param>
		/// <param name="defaultZ">The default Z value.</param>
		/// <param name="pDispObj">The DISPPARAMS.</param>
		/// <param name="ppOutGeom">The result geometry.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_CreateGeometryFromDispatch(esriGeometryType gType, bool hasMs, bool hasZs, [MarshalAs(UnmanagedType.Interface)] ISpatialReference pSR, double defaultZ, [MarshalAs(UnmanagedType.IUnknown)] Object pDispObj, [MarshalAs(UnmanagedType.Interface)] ref IGeometry ppOutGeom);

		/// <summary>
		/// Wraps GeoprocessingUtil::GetDefaultMyToolboxesPath
		/// </summary>
		/// <param name="retval">The result.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_GetDefaultMyToolboxesPath([MarshalAs(UnmanagedType.BStr)] ref string retval);

		/// <summary>
		/// Wraps GeoprocessingUtil::GetGeoprocessingScriptsPath
		/// </summary>
		/// <param name="retval">The result.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_GetGeoprocessingScriptsPath([MarshalAs(UnmanagedType.BStr)] ref string retval);

		/// <summary>
		/// Wraps GeoprocessingUtil::GetMyToolboxesPathFromRegistry
		/// </summary>
		/// <param name="retval">The path.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_GetMyToolboxesPathFromRegistry([MarshalAs(UnmanagedType.BStr)] ref string retval);

		/// <summary>
		/// Wraps GeoprocessingUtil::GetSystemToolboxesPath
		/// </summary>
		/// <param name="retval">The result.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_GetSystemToolboxesPath([MarshalAs(UnmanagedType.BStr)] ref string retval);

		/// <summary>
		/// Wraps GeoprocessingUtil::StandardizeCatalogPath
		/// </summary>
		/// <param name="inPath">The input path.</param>
		/// <param name="outPath">The output path.</param>
		/// <param name="forceBackslash">If force use BackSlash.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_StandardizeCatalogPath([MarshalAs(UnmanagedType.BStr)] string inPath, [MarshalAs(UnmanagedType.BStr)] ref string outPath, bool forceBackslash);

		/// <summary>
		/// Wraps GeoprocessingUtil::GetWorkspaceConnectionInfo
		/// </summary>
		/// <param name="pWorkspace">The workspace.</param>
		/// <param name="Server">The Server.</param>
		/// <param name="instance">The Instance.</param>
		/// <param name="database">The database.</param>
		/// <param name="user">The user.</param>
		/// <param name="Password">The password.</param>
		/// <param name="pOsa">The pOsa.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_GetWorkspaceConnectionInfo([MarshalAs(UnmanagedType.Interface)] IWorkspace pWorkspace, [MarshalAs(UnmanagedType.BStr)] ref string Server, 
														  [MarshalAs(UnmanagedType.BStr)] ref string instance, [MarshalAs(UnmanagedType.BStr)] ref string database, [MarshalAs(UnmanagedType.BStr)] ref string user, 
														  [MarshalAs(UnmanagedType.BStr)] ref string Password, ref bool pOsa);

		/// <summary>
		/// Wraps GeoprocessingUtil::GetWorkspaceConnectionInfoEx
		/// </summary>
		/// <param name="pConnectionProperties">The connection properties.</param>
		/// <param name="Server">The server.</param>
		/// <param name="instance">The Inctance.</param>
		/// <param name="database">The Database.</param>
		/// <param name="user">The user.</param>
		/// <param name="Password">The password.</param>
		/// <param name="pOsa">The pOsa.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_GetWorkspaceConnectionInfoEx([MarshalAs(UnmanagedType.Interface)] IPropertySet pConnectionProperties, [MarshalAs(UnmanagedType.BStr)] ref string Server,
															[MarshalAs(UnmanagedType.BStr)] ref string instance, [MarshalAs(UnmanagedType.BStr)] ref string database, [MarshalAs(UnmanagedType.BStr)] ref string user, [MarshalAs(UnmanagedType.BStr)] ref string Password, ref bool pOsa);

		/// <summary>
		/// Wraps GeoprocessingUtil::IsExpressionDataType
		/// </summary>
		/// <param name="pDataType">The GPDataType.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_IsExpressionDataType([MarshalAs(UnmanagedType.Interface)] IGPDataType pDataType);

		/// <summary>
		/// Wraps GeoprocessingUtil::IsFieldDataType
		/// </summary>
		/// <param name="pDataType">The GPDataType.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_IsFieldDataType([MarshalAs(UnmanagedType.Interface)] IGPDataType pDataType);

		/// <summary>
		/// Wraps GeoprocessingUtil::LocalizeDomain
		/// </summary>
		/// <param name="pFromDomain">The from domain.</param>
		/// <param name="pToDomain">The to domain.</param>
		/// <param name="ppDomain">The Specified Domain.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_LocalizeDomain([MarshalAs(UnmanagedType.Interface)] IGPCodedValueDomain pFromDomain, [MarshalAs(UnmanagedType.Interface)] IGPCodedValueDomain pToDomain, [MarshalAs(UnmanagedType.Interface)] ref IGPDomain ppDomain);

		/// <summary>
		/// Wraps GeoprocessingUtil::OpenTool
		/// </summary>
		/// <param name="pGeoprocessor">The GeoProcessor.</param>
		/// <param name="pToolboxes">The toolboxes.</param>
		/// <param name="inName">The specified name.</param>
		/// <param name="ppTool">The Result Tool.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_OpenTool([MarshalAs(UnmanagedType.IUnknown)] Object pGeoprocessor, [MarshalAs(UnmanagedType.Interface)] IArray pToolboxes, [MarshalAs(UnmanagedType.BStr)] string inName, [MarshalAs(UnmanagedType.IUnknown)] ref object ppTool);

		/// <summary>
		/// Wraps GeoprocessingUtil::SaveMetadataFile
		/// </summary>
		/// <param name="File">A file.</param>
		/// <param name="ppPropertySet">The metadata.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_SaveMetadataFile([MarshalAs(UnmanagedType.BStr)] string File, [MarshalAs(UnmanagedType.Interface)] IPropertySet ppPropertySet);

		/// <summary>
		/// Wraps GeoprocessingUtil::UnpackGeoprocessingResult
		/// </summary>
		/// <param name="resultPath">The result path.</param>
		/// <param name="ppProcesses">The processes.</param>
		/// <param name="ppLayers">The layers.</param>
		/// <param name="ppTables">The tables.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_UnpackGeoprocessingResult([MarshalAs(UnmanagedType.BStr)] string resultPath, [MarshalAs(UnmanagedType.Interface)] ref IArray ppProcesses, [MarshalAs(UnmanagedType.Interface)] ref IArray ppLayers, [MarshalAs(UnmanagedType.Interface)] ref IArray ppTables);

		/// <summary>
		/// Wraps GeoprocessingUtil::IsVisibleTool
		/// </summary>
		/// <param name="pUnknown">The unknow item.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeoprocessingUtil_IsVisibleTool([MarshalAs(UnmanagedType.IUnknown)] Object pUnknown);

		/// <summary>
		/// Wraps GPCoreUtils::DecodeFeatureLayer
		/// </summary>
		/// <param name="pGPUtilities">GP Utilities.</param>
		/// <param name="pValue">The value.</param>
		/// <param name="ppFC">The FeatureClass.</param>
		/// <param name="ppFM">The Field Mappings.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPCoreUtils_DecodeFeatureLayer([MarshalAs(UnmanagedType.Interface)] IGPUtilities pGPUtilities, [MarshalAs(UnmanagedType.Interface)] IGPValue pValue, [MarshalAs(UnmanagedType.Interface)] ref IFeatureClass ppFC, [MarshalAs(UnmanagedType.Interface)] ref ESRI.ArcGIS.DataSourcesFile.IGPFieldInfo ppFM);

		/// <summary>
		/// Wraps GPCoreUtils::GetSearchCursor
		/// </summary>
		/// <param name="pGPUtilities"></param>
		/// <param name="pValue"></param>
		/// <param name="pFeatureClass"></param>
		/// <param name="subFields"></param>
		/// <param name="recycling"></param>
		/// <param name="pOutputSpatialReference"></param>
		/// <param name="pEnvMgr"></param>
		/// <param name="pExtentOfInterest"></param>
		/// <param name="ppFeatureCursor"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPCoreUtils_GetSearchCursor([MarshalAs(UnmanagedType.Interface)] IGPUtilities4 pGPUtilities, [MarshalAs(UnmanagedType.Interface)] IGPValue pValue, [MarshalAs(UnmanagedType.Interface)] IFeatureClass pFeatureClass, [MarshalAs(UnmanagedType.BStr)] string subFields, bool recycling, [MarshalAs(UnmanagedType.Interface)] ISpatialReference pOutputSpatialReference, [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.Interface)] IEnvelope pExtentOfInterest, [MarshalAs(UnmanagedType.Interface)] ref IFeatureCursor ppFeatureCursor);

		/// <summary>
		/// Wraps GPFunctionBase::DeleteOutput
		/// </summary>
		/// <param name="pOutputDE"></param>
		/// <param name="OverwriteOutput"></param>
		/// <param name="pGPUtilities"></param>
		/// <param name="pMessages"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPFunctionBase_DeleteOutput([MarshalAs(UnmanagedType.Interface)] IDataElement pOutputDE, bool OverwriteOutput, [MarshalAs(UnmanagedType.Interface)] IGPUtilities pGPUtilities, [MarshalAs(UnmanagedType.Interface)] IGPMessages pMessages);

		/// <summary>
		/// Wraps GPFunctionBase::GetOutputSpatialRef
		/// </summary>
		/// <param name="pEnvMgr"></param>
		/// <param name="pUseDomains"></param>
		/// <param name="retval"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPFunctionBase_GetOutputSpatialRef([MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, ref bool pUseDomains, [MarshalAs(UnmanagedType.Interface)] ref ISpatialReference retval);

		/// <summary>
		/// Wraps GPFunctionBase::IsGeometryValid
		/// </summary>
		/// <param name="pGeom"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPFunctionBase_IsGeometryValid([MarshalAs(UnmanagedType.Interface)] IGeometry pGeom);

		/// <summary>
		/// Wraps GPFunctionBase::PackGPValue
		/// </summary>
		/// <param name="pValue"></param>
		/// <param name="pInput"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPFunctionBase_PackGPValue([MarshalAs(UnmanagedType.Interface)] IGPValue pValue, [MarshalAs(UnmanagedType.IUnknown)] Object pInput);

		/// <summary>
		/// Wraps GPFunctionBase::UnpackGPValue
		/// </summary>
		/// <param name="pInput"></param>
		/// <param name="ppValue"></param>
		/// <param name="pDerived"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPFunctionBase_UnpackGPValue([MarshalAs(UnmanagedType.IUnknown)] Object pInput, [MarshalAs(UnmanagedType.Interface)] ref IGPValue ppValue, ref bool pDerived);

		/// <summary>
		/// Wraps RasterUtil::GetAbsolutePath
		/// </summary>
		/// <param name="pRelativeFilePath"></param>
		/// <param name="pBaseFolderPath"></param>
		/// <param name="Path"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterUtil_GetAbsolutePath([MarshalAs(UnmanagedType.BStr)] string pRelativeFilePath, [MarshalAs(UnmanagedType.BStr)]string pBaseFolderPath, [MarshalAs(UnmanagedType.BStr)] ref string Path);

		/// <summary>
		/// Wraps RasterUtil::GetRasterFunctionsHome
		/// </summary>
		/// <param name="Path"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterUtil_GetRasterFunctionsHome([MarshalAs(UnmanagedType.BStr)] ref string Path);

		/// <summary>
		/// Wraps RasterUtil::SerializeXform
		/// </summary>
		/// <param name="pXML"></param>
		/// <param name="Name"></param>
		/// <param name="pXform"></param>
		/// <param name="xmlDeclaration"></param>
		/// <param name="namespaceURI"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SerializeXform([MarshalAs(UnmanagedType.Interface)] IStream pXML, [MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.Interface)] IGeodataXform pXform, bool xmlDeclaration, [MarshalAs(UnmanagedType.BStr)] string namespaceURI);

		/// <summary>
		/// Wraps RasterUtil::DeserializeXform
		/// </summary>
		/// <param name="pXML"></param>
		/// <param name="ppXform"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void DeserializeXform([MarshalAs(UnmanagedType.Interface)] IStream pXML, [MarshalAs(UnmanagedType.Interface)] ref IGeodataXform ppXform);

		/// <summary>
		/// Wraps IGPFileUtilities::GetTimeStamp
		/// </summary>
		/// <param name="filePath"></param>
		/// <param name="bAlsoUseCreationTime"></param>
		/// <param name="pTimeStamp"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetTimeStamp([MarshalAs(UnmanagedType.BStr)] string filePath, bool bAlsoUseCreationTime, ref DateTime pTimeStamp);

		/// <summary>
		/// Wraps RasterUtil::InitializeSpatialDomain
		/// </summary>
		/// <param name="pSpatialReference"></param>
		/// <param name="pExtent"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void InitializeSpatialDomain([MarshalAs(UnmanagedType.Interface)] ISpatialReference pSpatialReference, [MarshalAs(UnmanagedType.Interface)] IEnvelope pExtent);

		/// <summary>
		/// Wraps RasterUtil::LoadErrorString
		/// </summary>
		/// <param name="hr"></param>
		/// <param name="error"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterUtil_LoadErrorString([MarshalAs(UnmanagedType.Error)] int hr, [MarshalAs(UnmanagedType.BStr)] ref string error);

		/// <summary>
		/// Wraps RasterUtil::LoadString
		/// </summary>
		/// <param name="resID"></param>
		/// <param name="bstr"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterUtil_LoadString(uint resID, [MarshalAs(UnmanagedType.BStr)] ref string bstr);

		/// <summary>
		/// Wraps esriSystem::AfCore::LInitLicenseForOtherESRIExecutables
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AfCore_LInitLicenseForOtherESRIExecutables();

		/// <summary>
		/// Wraps esriSystem::AfCore::LGetAppType
		/// </summary>
		/// <param name="Type">The Type.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AfCore_LGetAppType(ref int Type);

		/// <summary>
		/// Wraps esriSystem::AfCore::ConvertUnits
		/// </summary>
		/// <param name="Value">The value.</param>
		/// <param name="fromUnits">The from units.</param>
		/// <param name="toUnits">The to units.</param>
		/// <param name="result">The result.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AfCore_ConvertUnits(double Value, esriUnits fromUnits, esriUnits toUnits, ref double result);

		/// <summary>
		/// Wraps esriSystem::AfCore::ConvertArea
		/// </summary>
		/// <param name="areaValue">The aera value.</param>
		/// <param name="fromUnits">The from units.</param>
		/// <param name="toUnits">The to units.</param>
		/// <param name="result">The result.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AfCore_ConvertArea(double areaValue, esriAreaUnits fromUnits, esriAreaUnits toUnits, ref double result);

		/// <summary>
		/// Wraps esriSystem::AfCore::FileExists
		/// </summary>
		/// <param name="Path">The Path.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AfCore_FileExists([MarshalAs(UnmanagedType.BStr)] string Path);

		/// <summary>
		/// Wraps esriSystem::ESRISxS::GetCurrentInstallDir
		/// </summary>
		/// <param name="pBstr">The bstring.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ESRISxS_GetCurrentInstallDir([MarshalAs(UnmanagedType.BStr)] ref string pBstr);

		/// <summary>
		/// Wraps esriSystem::ESRISxS::GetCurrentInstallation
		/// </summary>
		/// <param name="productName">The Product Name.</param>
		/// <param name="version">The version.</param>
		/// <param name="Path">The Path.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ESRISxS_GetCurrentInstallation([MarshalAs(UnmanagedType.BStr)] ref string productName, [MarshalAs(UnmanagedType.BStr)] ref string version, [MarshalAs(UnmanagedType.BStr)] ref string Path);

		/// <summary>
		/// Wraps esriSystem::ESRISxS::GetSPBuildInformation
		/// </summary>
		/// <param name="build">The Bulid Number/</param>
		/// <param name="sp">The Service Pack Number.</param>
		/// <param name="pBstr">The bstring.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ESRISxS_GetSPBuildInformation(ref int build, ref int sp, [MarshalAs(UnmanagedType.BStr)] ref string pBstr);

		/// <summary>
		/// Wraps esriSystem::ESRISxS::GetCurrentBuildInformation
		/// </summary>
		/// <param name="major">The Major Number.</param>
		/// <param name="minor">The minor Number.</param>
		/// <param name="build">The build Number.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ESRISxS_GetCurrentBuildInformation(ref int major, ref float minor, ref int build);

		/// <summary>
		/// Wraps esriSystem::ESRISxS::GetCurrentInstallResourcesDir
		/// </summary>
		/// <param name="pBstr">The bstring.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ESRISxS_GetCurrentInstallResourcesDir([MarshalAs(UnmanagedType.BStr)] ref string pBstr);

		/// <summary>
		/// Wraps esriGeodatabaseStaticUtils::GdbCore::GetRequiredFieldsForAttributeRules
		/// </summary>
		/// <param name="pTable">The Table.</param>
		/// <param name="ppStringArray">The String Array.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GdbCore_GetRequiredFieldsForAttributeRules([MarshalAs(UnmanagedType.Interface)] ITable pTable, [MarshalAs(UnmanagedType.Interface)] ref IStringArray ppStringArray);

		/// <summary>
		/// Wraps esriSystem::PythonConfig::GetPythonActiveEnvironmentPath
		/// </summary>
		/// <param name="env">The enviornment.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void PythonConfig_GetPythonActiveEnvironmentPath([MarshalAs(UnmanagedType.BStr)] ref string env);

		/// <summary>
		/// Wraps esriSystem::PythonConfig::GetPythonActiveEnvironment
		/// </summary>
		/// <param name="env">The enviornment.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void PythonConfig_GetPythonActiveEnvironment([MarshalAs(UnmanagedType.BStr)] ref string env);

		/// <summary>
		/// Wraps esriSystem::PythonConfig::GetPythonSitePackageESRIPaths
		/// </summary>
		/// <param name="ppPathArray">The Path Array.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void PythonConfig_GetPythonSitePackageESRIPaths([MarshalAs(UnmanagedType.Interface)] ref IStringArray ppPathArray);

		/// <summary>
		/// Wraps ServiceUtilities::GetAGSSeverConnecName
		/// </summary>
		/// <param name="bstrAdminURL">The Url that Administators.</param>
		/// <param name="ppAGSServerConnectionName">The AGSServer Connection Name.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPServerUtil_GetAGSServerConnectionName([MarshalAs(UnmanagedType.BStr)] string bstrAdminURL, [MarshalAs(UnmanagedType.Interface)] ref IAGSServerConnectionName ppAGSServerConnectionName);

		/// <summary>
		/// Wraps RepositorySync::ExecuteAll
		/// </summary>
		/// <param name="exec">Is Executed Value.</param>
		/// <param name="func">The func.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RepositorySync_ExecuteAll(ref Byte exec, ref Byte func);

		/// <summary>
        /// Wraps RepositorySync::ExecuteMain
        /// </summary>
        /// <param name="exec">Is Executed Value.</param>
        /// <param name="func">The func.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RepositorySync_ExecuteMain(ref Byte exec, ref Byte func);

		/// <summary>
		/// Wraps ServiceUtilities::ApplySymbolColor
		/// </summary>
		/// <param name="pSymbol">The Symbol.</param>
		/// <param name="pColor">The Color.</param>
		/// <param name="outline">The Outline.</param>
		/// <param name="addLayer"> The Layer.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_ApplySymbolColor([MarshalAs(UnmanagedType.IUnknown)] Object pSymbol, [MarshalAs(UnmanagedType.IUnknown)] Object pColor, bool outline, bool addLayer);

		/// <summary>
		/// Wraps ServiceUtilities::ApplySymbolRotation
		/// </summary>
		/// <param name="pSymbol">The Symbol Value.</param>
		/// <param name="rotation">The Rotate Symbol.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_ApplySymbolRotation([MarshalAs(UnmanagedType.IUnknown)] Object pSymbol, double rotation);

		/// <summary>
		/// Wraps ServiceUtilities::ApplySymbolSize
		/// </summary>
		/// <param name="pSymbol">The Symbol Value.</param>
		/// <param name="size">The Symbol size.</param>
		/// <param name="addLayer">The layer.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_ApplySymbolSize([MarshalAs(UnmanagedType.IUnknown)] Object pSymbol, double size, bool addLayer);

		/// <summary>
		/// Wraps ServiceUtilities::ApplyStrokeSize
		/// </summary>
		/// <param name="pSymbol"></param>
		/// <param name="size"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_ApplyStrokeSize([MarshalAs(UnmanagedType.IUnknown)]object pSymbol, double size);

		/// <summary>
		/// Wraps MapXUtils::ConvertCIMColor2ColorSpace
		/// </summary>
		/// <param name="dstColorSpaceType"></param>
		/// <param name="pColorIn"></param>
		/// <param name="ppColorOut"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_ConvertCIMColor2ColorSpaceType(int dstColorSpaceType, [MarshalAs(UnmanagedType.IUnknown)] Object pColorIn, IntPtr ppColorOut);

		/// <summary>
		/// Wraps MapXUtils::CreateRGBColor
		/// </summary>
		/// <param name="r"></param>
		/// <param name="g"></param>
		/// <param name="b"></param>
		/// <param name="a"></param>
		/// <param name="ppVoid"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_CreateRGBColor(double r, double g, double b, double a, IntPtr ppVoid);

		/// <summary>
		/// Wraps ServiceUtilities::GetSymbolColor
		/// </summary>
		/// <param name="pSymbol"></param>
		/// <param name="outline"></param>
		/// <param name="useDefault"></param>
		/// <param name="ignoreColorLocked"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_GetSymbolColor([MarshalAs(UnmanagedType.IUnknown)] Object pSymbol, bool outline, bool useDefault, bool ignoreColorLocked, IntPtr result);

		/// <summary>
		/// Wraps ServiceUtilities::GetSymbolSize
		/// </summary>
		/// <param name="pSymbol"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_GetSymbolSize([MarshalAs(UnmanagedType.IUnknown)] Object pSymbol, ref double result);

		/// <summary>
		/// Wraps ServiceUtilities::GetSymbolRotation
		/// </summary>
		/// <param name="pSymbol"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_GetSymbolRotation([MarshalAs(UnmanagedType.IUnknown)] Object pSymbol, ref double result);

		/// <summary>
		/// Wraps ServiceUtilities::GetStrokeSize
		/// </summary>
		/// <param name="pSymbol"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_GetStrokeSize([MarshalAs(UnmanagedType.IUnknown)] Object pSymbol, ref double result);

		/// <summary>
		/// Wraps ServiceUtilities::BuildWorkspaceConnectionForDisplay
		/// </summary>
		/// <param name="pDataConnection"></param>
		/// <param name="pWorkspaceConnectionForDisplay"></param>
		/// <param name="addDelimiter"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_BuildWorkspaceConnectionForDisplay([MarshalAs(UnmanagedType.IUnknown)] Object pDataConnection, [MarshalAs(UnmanagedType.BStr)] ref string pWorkspaceConnectionForDisplay, bool addDelimiter);

		/// <summary>
		/// Wraps MapXUtils::GetWorkspaceFactoryTypeFromDataConnection
		/// </summary>
		/// <param name="pDataConnection"></param>
		/// <param name="workspaceFactoryType"></param>
		/// <param name="customCLSID"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_GetWorkspaceFactoryTypeFromDataConnection([MarshalAs(UnmanagedType.IUnknown)] Object pDataConnection, [MarshalAs(UnmanagedType.BStr)] ref string workspaceFactoryType, [MarshalAs(UnmanagedType.BStr)] ref string customCLSID);

		/// <summary>
		/// Wraps ServiceUtilities::GetParentDatasetNameFromDataConnection
		/// </summary>
		/// <param name="pDataConnection"></param>
		/// <param name="DatasetName"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_GetParentDatasetNameFromDataConnection([MarshalAs(UnmanagedType.IUnknown)] Object pDataConnection, [MarshalAs(UnmanagedType.BStr)] ref string DatasetName);

		/// <summary>
		/// Wraps ServiceUtilities::GetInternalNumberFormat
		/// </summary>
		/// <param name="pCIMNumberFormat"></param>
		/// <param name="ppInternalFormat"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_GetInternalNumberFormat([MarshalAs(UnmanagedType.IUnknown)] Object pCIMNumberFormat, [MarshalAs(UnmanagedType.Interface)] ref INumberFormat ppInternalFormat);

		/// <summary>
		/// Wraps PrintServiceUtil::CleanupMemoryWorkspaces
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void PrintServiceUtil_CleanupMemoryWorkspaces();

		/// <summary>
		/// Wraps PrintServiceUtil::SetupThreadLocalServerEnvironment
		/// </summary>
		/// <param name="pServerProps">The property set.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void PrintServiceUtil_SetupThreadLocalServerEnvironment([MarshalAs(UnmanagedType.Interface)] IPropertySet pServerProps);

		/// <summary>
		/// Wraps PrintServiceUtil::GetPrintServiceTempPath
		/// </summary>
		/// <param name="tempPath"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void PrintServiceUtil_GetPrintServiceTempPath([MarshalAs(UnmanagedType.BStr)] ref string tempPath);

		/// <summary>
		/// Wraps ServerEnvironment::InitServerLicensing
		/// </summary>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ESRI_LInitServerLicensing(ref int result);

		/// <summary>
		/// Wraps layerutil::getbyreferencesublayers
		/// </summary>
		/// <param name="pLayerDef">The Layer Def.</param>
		/// <param name="result">The Result String Array.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void LayerUtil_GetByReferenceSublayers([MarshalAs(UnmanagedType.IUnknown)] Object pLayerDef, [MarshalAs(UnmanagedType.Interface)] ref IStringArray result);

		/// <summary>
		/// Wraps layerutil::flatten  
		/// </summary>
		/// <param name="pSublayers"></param>
		/// <param name="pArray"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void LayerUtil_Flatten([MarshalAs(UnmanagedType.IUnknown)] Object pSublayers, [MarshalAs(UnmanagedType.Interface)] IArray pArray);

		/// <summary>
		/// Wraps esriCarto::LayerUtil::Flatten function, for CIMAnnotationLayer, CIMDimensionLayer, CIMFeatureLayer, CIMRasterDataLayer,
		/// CIMRasterLayer, CIMRasterTileServiceLayer, CIMTinLayer, CIMVectorTileLayer, CIMLerc2DLayer
		/// </summary>
		/// <param name="pLayers"></param>
		/// <param name="pArray"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void LayerUtil_Flatten_MELayer([MarshalAs(UnmanagedType.IUnknown)] Object pLayers, [MarshalAs(UnmanagedType.Interface)] IArray pArray);

		/// <summary>
		/// Wraps LayerUtil::FindOwningMap
		/// </summary>
		/// <param name="mapMemberPath"></param>
		/// <param name="pRepository"></param>
		/// <param name="ppMapDef"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void LayerUtil_FindOwningMap([MarshalAs(UnmanagedType.BStr)] string mapMemberPath, [MarshalAs(UnmanagedType.IUnknown)] Object pRepository, IntPtr ppMapDef);

		/// <summary>
		/// Wraps LayerUtil::ForEachStandaloneTable
		/// </summary>
		/// <param name="pTableContainer"></param>
		/// <param name="wrapper"></param>
		/// <param name="action"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void LayerUtil_ForEachStandaloneTable([MarshalAs(UnmanagedType.IUnknown)] Object pTableContainer, IntPtr wrapper, IntPtr action);

		/// <summary>
		/// Wraps esriCarto::LayerUtil::ForEachStandaloneTable with IUTableContainer3 parameter
		/// </summary>
		/// <param name="pTableContainer"></param>
		/// <param name="wrapper"></param>
		/// <param name="action"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void LayerUtil_ForEachStandaloneTableME([MarshalAs(UnmanagedType.IUnknown)] Object pTableContainer, IntPtr wrapper, IntPtr action);

		/// <summary>
		/// Wraps GPCoreUtils::CreateFeatureRenderer
		/// </summary>
		/// <param name="pFC"></param>
		/// <param name="pRendererOptions"></param>
		/// <param name="pMap"></param>
		/// <param name="pLayerDefinition"></param>
		/// <param name="vbUseRealWorldSymbolSizes"></param>
		/// <param name="basemapType"></param>
		/// <param name="MapType"></param>
		/// <param name="sceneLayerType"></param>
		/// <param name="Scale"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void FeatureLayerUtil_CreateFeatureRenderer([MarshalAs(UnmanagedType.Interface)] IFeatureClass pFC, [MarshalAs(UnmanagedType.Interface)] IPropertySet pRendererOptions, [MarshalAs(UnmanagedType.IUnknown)] Object pMap, [MarshalAs(UnmanagedType.IUnknown)] Object pLayerDefinition, bool vbUseRealWorldSymbolSizes, int basemapType, int MapType, int sceneLayerType, double Scale, IntPtr result);

		/// <summary>
		/// Wraps GPServerUtil::GetServerEnvironment
		/// </summary>
		/// <param name="ppSrvEnv"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPServerUtil_GetServerEnvironment(IntPtr ppSrvEnv);

		/// <summary>
		/// Wraps ServiceUtilities::GetSRFromRecordSet
		/// </summary>
		/// <param name="RecordSet"></param>
		/// <param name="ppSR"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPServerUtil_GetSRFromRecordSet([MarshalAs(UnmanagedType.Interface)] IRecordSet RecordSet, [MarshalAs(UnmanagedType.Interface)] ref ISpatialReference ppSR);

		/// <summary>
		/// Wraps GPFunctionBase::GetAOI
		/// </summary>
		/// <param name="pEnvMgr"></param>
		/// <param name="pOutSR"></param>
		/// <param name="ppEnvelope"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPFunctionBase_GetAOI([MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.Interface)] ISpatialReference pOutSR, [MarshalAs(UnmanagedType.Interface)] ref IEnvelope ppEnvelope);

		/// <summary>
		/// Wraps GPFunctionBase::GetAOIType
		/// </summary>
		/// <param name="pEnvMgr"></param>
		/// <param name="pGPExtentEnum"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPFunctionBase_GetAOIType([MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, ref esriGPExtentEnum pGPExtentEnum);


		/// <summary>
		/// Wraps GPFunctionBase::GetParallelProcessingFactor
		/// </summary>
		/// <param name="pEnvMgr"></param>
		/// <param name="pOutput"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPFunctionBase_GetParallelProcessingFactor([MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, ref double pOutput);

		/// <summary>
		/// Wraps GPFunctionBase::GetStringEnv
		/// </summary>
		/// <param name="pEnvMgr"></param>
		/// <param name="envName"></param>
		/// <param name="pOutput"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPFunctionBase_GetStringEnv([MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.BStr)] string envName, [MarshalAs(UnmanagedType.BStr)] ref string pOutput);

		/// <summary>
		/// Wraps GPFunctionBase::GetCONFIGKeyword
		/// </summary>
		/// <param name="pEnvMgr"></param>
		/// <param name="pOutput"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPFunctionBase_GetCONFIGKeyword([MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.BStr)] ref string pOutput);

		/// <summary>
		/// Wraps GPFunctionBase::GetOverwriteOutputs
		/// </summary>
		/// <param name="pEnvMgr"></param>
		/// <param name="pOutput"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPFunctionBase_GetOverwriteOutputs([MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, ref bool pOutput);

		/// <summary>
		/// Wraps GPCoreUtils::GetTableSearchCursor
		/// </summary>
		/// <param name="pTable"></param>
		/// <param name="pQF"></param>
		/// <param name="pFS"></param>
		/// <param name="recycling"></param>
		/// <param name="ppCursor"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetTableSearchCursor([MarshalAs(UnmanagedType.Interface)] ITable pTable, [MarshalAs(UnmanagedType.Interface)] IQueryFilter pQF, [MarshalAs(UnmanagedType.Interface)] IFIDSet pFS, bool recycling, [MarshalAs(UnmanagedType.Interface)] ref ICursor ppCursor);

		/// <summary>
		/// Wraps GPCoreUtils::GetStepProgressor
		/// </summary>
		/// <param name="pTrackCancel"></param>
		/// <param name="numberOfSteps"></param>
		/// <param name="ppProgressor"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetStepProgressor([MarshalAs(UnmanagedType.Interface)] ITrackCancel pTrackCancel, int numberOfSteps, [MarshalAs(UnmanagedType.Interface)] ref IStepProgressor ppProgressor);

		/// <summary>
		/// Wraps GISClientLibXI::GetHostedServer
		/// </summary>
		/// <param name="szPortalURL"></param>
		/// <param name="szUserName"></param>
		/// <param name="hWnd"></param>
		/// <param name="pePortalConnectionStatus"></param>
		/// <param name="ppPortalServerConnectionName"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GISClientLibXI_GetHostedServer([MarshalAs(UnmanagedType.BStr)] string szPortalURL, [MarshalAs(UnmanagedType.BStr)] string szUserName, int hWnd, ref byte pePortalConnectionStatus, IntPtr ppPortalServerConnectionName);

		/// <summary>
		/// Wraps esriRaster::raster_error_message
		/// </summary>
		/// <param name="error"></param>
		/// <param name="pMessage"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterErrorMessage([MarshalAs(UnmanagedType.Error)] int error, [MarshalAs(UnmanagedType.BStr)] ref string pMessage);

		/// <summary>
		/// Wraps GDBCore::get_IsLatLong
		/// </summary>
		/// <param name="bsValue"></param>
		/// <param name="pvbIsLatLong"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GDBCore_get_IsLatLong([MarshalAs(UnmanagedType.BStr)] string bsValue, ref bool pvbIsLatLong);

		/// <summary>
		/// Wraps ChartsUtil::GetFieldAliases
		/// </summary>
		/// <param name="pDataset"></param>
		/// <param name="pFields"></param>
		/// <param name="ppAliases"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ChartsUtil_GetFieldAliases([MarshalAs(UnmanagedType.Interface)] IDataset pDataset, [MarshalAs(UnmanagedType.Interface)] IStringArray pFields, [MarshalAs(UnmanagedType.Interface)] ref IStringArray ppAliases);

		/// <summary>
		/// Wraps GPFunctionBaseUtils::UpdateQueryFilterByAOI
		/// </summary>
		/// <param name="pFC"></param>
		/// <param name="pQF"></param>
		/// <param name="pEnvMgr"></param>
		/// <param name="ppNewQF"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPFunctionBaseUtils_UpdateQueryFilterByAOI([MarshalAs(UnmanagedType.Interface)] IFeatureClass pFC, [MarshalAs(UnmanagedType.Interface)] IQueryFilter pQF, [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.Interface)] ref IQueryFilter /* in, out */ ppNewQF);

		/// <summary>
		/// Wraps ServiceUtilities::CombineWhereClause
		/// </summary>
		/// <param name="currentWhereClause"></param>
		/// <param name="newWhereClause"></param>
		/// <param name="combination"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_CombineWhereClause([MarshalAs(UnmanagedType.BStr)] string currentWhereClause, [MarshalAs(UnmanagedType.BStr)] string newWhereClause, [MarshalAs(UnmanagedType.BStr)] ref string combination);

		/// <summary>
		/// Wraps esriSDE_RasterSupport::RasterUtil::IsNetCDF
		/// </summary>
		/// <param name="Path"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterUtil_IsNetCDF([MarshalAs(UnmanagedType.BStr)] string Path);

		/// <summary>
		/// Wraps esriSDE_RasterSupport::RasterUtil::StringToTimeUnits
		/// </summary>
		/// <param name="timeString"></param>
		/// <param name="timeUnits"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterUtil_StringToTimeUnits([MarshalAs(UnmanagedType.BStr)] string timeString, ref esriTimeUnits timeUnits);
		
		/// <summary>
		/// Wraps esriSDE_RasterSupport::RasterUtil::LoadRasterFunction
		/// </summary>
		/// <param name="Function"></param>
		/// <param name="ppRasterFunction"></param>
		/// <param name="ppRFA"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterUtil_LoadRasterFunction([MarshalAs(UnmanagedType.BStr)] string Function, [MarshalAs(UnmanagedType.Interface)] ref IRasterFunction ppRasterFunction, [MarshalAs(UnmanagedType.Interface)] ref IRasterFunctionArguments ppRFA);

		/// <summary>
		/// Wraps esriSDE_RasterSupport::RasterUtil::CreateMultidimensionalDataset enum version
		/// </summary>
		/// <param name="uri"></param>
		/// <param name="pVariables"></param>
		/// <param name="pConfig"></param>
		/// <param name="ppDataset"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void CreateMultidimensionalDataset([MarshalAs(UnmanagedType.BStr)] string uri, [MarshalAs(UnmanagedType.Interface)] IStringArray pVariables, [MarshalAs(UnmanagedType.Interface)] IPropertySet pConfig, [MarshalAs(UnmanagedType.Interface)] ref IFunctionRasterDataset ppDataset);

		/// <summary>
		/// Wraps esriSDE_RasterSupport::RasterUtil::StringToDimensionValue
		/// </summary>
		/// <param name="dimensionName"></param>
		/// <param name="dimensionStringValue"></param>
		/// <param name="pDimensionValue"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void StringToDimensionValue([MarshalAs(UnmanagedType.BStr)] string dimensionName, [MarshalAs(UnmanagedType.BStr)] string dimensionStringValue, ref double pDimensionValue);

		/// <summary>
		/// Wraps esriSDE_RasterSupport::RasterUtil::TimeToString
		/// </summary>
		/// <param name="dt"></param>
		/// <param name="timeString"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void TimeToString(double dt, [MarshalAs(UnmanagedType.BStr)] ref string timeString);

		/// <summary>
		/// Wraps GPCoreUtils::ConvertRasterDatasetToRasterDataset
		/// </summary>
		/// <param name="pGPUtilities"></param>
		/// <param name="NameString"></param>
		/// <param name="pRaster"></param>
		/// <param name="pEnvMgr"></param>
		/// <param name="configKeyword"></param>
		/// <param name="ppOutRasterDataset"></param>
		/// <param name="rt"></param>
		/// <param name="fmt"></param>
		/// <param name="layout"></param>
		/// <param name="pGenerateRaster0"></param>
		/// <param name="pMessages"></param>
		/// <param name="pTrackCancel"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPCoreUtils_ConvertRasterDatasetToRasterDataset([MarshalAs(UnmanagedType.Interface)] IGPUtilities pGPUtilities, [MarshalAs(UnmanagedType.BStr)] string NameString, [MarshalAs(UnmanagedType.Interface)] IRaster pRaster, [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.BStr)] string configKeyword, [MarshalAs(UnmanagedType.Interface)] ref IRasterDataset ppOutRasterDataset, int rt, [MarshalAs(UnmanagedType.BStr)] string fmt, [MarshalAs(UnmanagedType.BStr)] string layout, [MarshalAs(UnmanagedType.IUnknown)] Object pGenerateRaster0, [MarshalAs(UnmanagedType.Interface)] IGPMessages pMessages, [MarshalAs(UnmanagedType.Interface)] ITrackCancel pTrackCancel);

		/// <summary>
		/// Converts a time string to a time object.
		/// </summary>
		/// <param name="timeString"></param>
		/// <param name="ppTime"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void StringToTime([MarshalAs(UnmanagedType.BStr)] string timeString, [MarshalAs(UnmanagedType.Interface)] ref ITime ppTime);

		/// <summary>
		/// Gets the conversion factor for a time unit in a calendar.
		/// </summary>
		/// <param name="timeUnit"></param>
		/// <param name="calendar"></param>
		/// <param name="pTimeConversionFactor"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterUtil_GetTimeConversionFactor([MarshalAs(UnmanagedType.BStr)] string timeUnit, [MarshalAs(UnmanagedType.BStr)] string calendar, ref double pTimeConversionFactor);

		/// <summary>
		/// Checks whether a url points to an image service.
		/// </summary>
		/// <param name="serviceURL"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterUtil_IsImageServiceURL([MarshalAs(UnmanagedType.BStr)] string serviceURL);

		/// <summary>
		/// Queries the GPS location of a camera dataset.
		/// </summary>
		/// <param name="pDataset"></param>
		/// <param name="lon"></param>
		/// <param name="lat"></param>
		/// <param name="alt"></param>
		/// <param name="pLonRefMissing"></param>
		/// <param name="pLatRefMissing"></param>
		/// <param name="pAltRefMissing"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void CameraUtil_QueryGPSLocation([MarshalAs(UnmanagedType.Interface)] IDataset pDataset, ref double lon, ref double lat, ref double alt, ref bool pLonRefMissing, ref bool pLatRefMissing, ref bool pAltRefMissing);

		/// <summary>
		/// Queries the EXIF metadata of a raster dataset.
		/// </summary>
		/// <param name="pDataset"></param>
		/// <param name="ppMetadata"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void CameraUtil_QueryEXIFMetadata([MarshalAs(UnmanagedType.Interface)] IRasterDataset pDataset, [MarshalAs(UnmanagedType.Interface)] ref IPropertySet ppMetadata);

		/// <summary>
		/// Opens a full resume bracket.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ViewerSync_FullResumeOpenBracket();

		/// <summary>
		/// Closes a full resume bracket.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ViewerSync_FullResumeCloseBracket();

		/// <summary>
		/// Converts a print web map to a project.
		/// </summary>
		/// <param name="printWebmapJSON"></param>
		/// <param name="templatePagX"></param>
		/// <param name="mapframeName"></param>
		/// <param name="notesWorkspace"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void PrintServiceUtil_ConvertWebMapToArcGISProject([MarshalAs(UnmanagedType.BStr)] string printWebmapJSON, [MarshalAs(UnmanagedType.BStr)] string templatePagX, [MarshalAs(UnmanagedType.BStr)] string mapframeName, [MarshalAs(UnmanagedType.BStr)] string notesWorkspace, ref ConvertWebMapResultHelper result);

		/// <summary>
		/// Downloads the portal item of a template if necessary.
		/// </summary>
		/// <param name="templatePagX"></param>
		/// <param name="updatedTemplatePagXLocation"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void PrintServiceUtil_DownloadPortalItemIfNecessary([MarshalAs(UnmanagedType.BStr)] string templatePagX, [MarshalAs(UnmanagedType.BStr)] ref string updatedTemplatePagXLocation, ref ConvertWebMapResultHelper result);

		/// <summary>
		/// Gets a record set from a url JSON.
		/// </summary>
		/// <param name="ipURLJSon"></param>
		/// <param name="ppGPRecordSet2"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPServerUtil2_GetRecordSetFromURLJSON([MarshalAs(UnmanagedType.Interface)] IJSONObject ipURLJSon, [MarshalAs(UnmanagedType.IUnknown)] ref Object ppGPRecordSet2);

		/// <summary>
		/// Gets the selection set of a value.
		/// </summary>
		/// <param name="pGPUtilities"></param>
		/// <param name="pValue"></param>
		/// <param name="pEnvMgr_Extent"></param>
		/// <param name="ppSelSet"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPCoreUtils_GetSelectionSet([MarshalAs(UnmanagedType.Interface)] IGPUtilities pGPUtilities, [MarshalAs(UnmanagedType.Interface)] IGPValue pValue, [MarshalAs(UnmanagedType.IUnknown)] Object pEnvMgr_Extent, [MarshalAs(UnmanagedType.Interface)] ref ISelectionSet ppSelSet);

		/// <summary>
		/// Checks whether a path is a CRF raster.
		/// </summary>
		/// <param name="Path"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterUtil_IsCRF([MarshalAs(UnmanagedType.BStr)] string Path);

		/// <summary>
		/// Derives the raster format from a catalog path.
		/// </summary>
		/// <param name="catalogPath"></param>
		/// <param name="pFormat"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GPCoreUtils_DeriveRasterFormat([MarshalAs(UnmanagedType.BStr)] string catalogPath, [MarshalAs(UnmanagedType.BStr)] ref string pFormat);

		/// <summary>
		/// Gets the dataset and table of a report data source.
		/// </summary>
		/// <param name="pRepository"></param>
		/// <param name="pReportDataSource"></param>
		/// <param name="ppDataset"></param>
		/// <param name="ppTable"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void MapX_GetReportDataSourceInfo([MarshalAs(UnmanagedType.IUnknown)] Object pRepository, [MarshalAs(UnmanagedType.IUnknown)] Object pReportDataSource, IntPtr ppDataset, IntPtr ppTable);

		/// <summary>
		/// Constructs a record set from JSON.
		/// </summary>
		/// <param name="recordSetJSON"></param>
		/// <param name="ppRecordSet"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterUtil_ConstructRecordSetFromJSON([MarshalAs(UnmanagedType.BStr)] string recordSetJSON, [MarshalAs(UnmanagedType.Interface)] ref IRecordSet ppRecordSet);

		/// <summary>
		/// Checks whether a product license is checked out.
		/// </summary>
		/// <param name="product"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AfCore_ESRI_LIsCheckedOut(int product, ref int result);

		/// <summary>
		/// Gets the license type.
		/// </summary>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AfCore_ESRI_LGetLicenseType(ref int result);

		/// <summary>
		/// Checks the availability of a product license.
		/// </summary>
		/// <param name="product"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AfCore_ESRI_LAvailEx(int product, ref int result);

		/// <summary>
		/// Checks the availability of a product license of a given type.
		/// </summary>
		/// <param name="product"></param>
		/// <param name="Type"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AfCore_ESRI_LAvailEx2(int product, int Type, ref int result);

		/// <summary>
		/// Checks whether a user license is checked out.
		/// </summary>
		/// <param name="product"></param>
		/// <param name="version"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AfCore_ESRI_LUserIsCheckedOut(ref sbyte product, ref sbyte version, ref int result);

		/// <summary>
		/// Checks out a user license.
		/// </summary>
		/// <param name="product"></param>
		/// <param name="version"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AfCore_ESRI_LUserCheckout(ref sbyte product, ref sbyte version, ref int result);

		/// <summary>
		/// Gets the initialized product.
		/// </summary>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AfCore_ESRI_LInitializedProduct(ref int result);

		/// <summary>
		/// Queries the dataset paths of an object.
		/// </summary>
		/// <param name="pObject"></param>
		/// <param name="pNames"></param>
		/// <param name="pathOptions"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterUtil_QueryDatasetPaths([MarshalAs(UnmanagedType.IUnknown)] Object pObject, [MarshalAs(UnmanagedType.Interface)] IStringArray pNames, int pathOptions);

		/// <summary>
		/// Wraps EsriSDE_RasterSupport::RasterUtil::RemoveGeodataXform
		/// </summary>
		/// <param name="pRaster"></param>
		/// <param name="ppXf"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RasterUtil_RemoveGeodataXform([MarshalAs(UnmanagedType.Interface)] IRaster pRaster, [MarshalAs(UnmanagedType.Interface)] ref IGeodataXform /* in, out */ ppXf);

		/// <summary>
		/// Wraps JSONDeserializerCartoX::CreateCIMObjectFromJSON
		/// </summary>
		/// <param name="pCIMjson"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void JSONDeserializerCartoX_CreateCIMObjectFromJSON([MarshalAs(UnmanagedType.Interface)] IJSONObject pCIMjson, [MarshalAs(UnmanagedType.IUnknown)] ref Object result);

		/// <summary>
		/// Wraps PortalObjects::PortalHelper ::GetServerToken
		/// </summary>
		/// <param name="pParam"></param>
		/// <param name="bstr1"></param>
		/// <param name="bstr2"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void PortalHelper_GetServerToken([MarshalAs(UnmanagedType.IUnknown)] Object pParam, [MarshalAs(UnmanagedType.BStr)] ref string bstr1, [MarshalAs(UnmanagedType.BStr)] ref string bstr2);

		/// <summary>
		/// Wraps PortalHelper::GetPrivateOwningSystemUrl
		/// </summary>
		/// <param name="bstr"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void PortalHelper_GetPrivateOwningSystemUrl([MarshalAs(UnmanagedType.BStr)] ref string bstr);

		/// <summary>
		/// Wraps esriGeodatabaseDistributedStaticUtils_GDBD::DatumTransformUtil::Needs3DTransformAndNoneCompatible
		/// </summary>
		/// <param name="pSource"></param>
		/// <param name="pTarget"></param>
		/// <param name="pTransforms"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void DatumTransformUtil_Needs3DTransformAndNoneCompatible([MarshalAs(UnmanagedType.Interface)] ISpatialReference pSource, [MarshalAs(UnmanagedType.Interface)] ISpatialReference pTarget, [MarshalAs(UnmanagedType.IUnknown)] Object pTransforms);

		/// <summary>
		/// Wraps GdbDataExPublic::GeodesyUtil::FindGeoTransform
		/// </summary>
		/// <param name="pDTsInMap"></param>
		/// <param name="pFrom"></param>
		/// <param name="pTo"></param>
		/// <param name="Direction"></param>
		/// <param name="result"></param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GeodesyUtil_FindGeoTransform([MarshalAs(UnmanagedType.IUnknown)] Object pDTsInMap, [MarshalAs(UnmanagedType.Interface)] ISpatialReference pFrom, [MarshalAs(UnmanagedType.Interface)] ISpatialReference pTo, ref int Direction, [MarshalAs(UnmanagedType.Interface)] ref IGeoTransformation result);
    }
}
