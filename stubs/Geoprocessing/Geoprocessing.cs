// Stand-in for the host's Geoprocessing library: the names that 025 and its callers use and no file of 025 declares.
namespace ESRI.ArcGIS.Geoprocessing
{
    using System.Runtime.InteropServices;

    [ComImport, Guid("915B1FEA-00CD-4891-861D-07A9E3CAD406"), CoClass(typeof(AGOCatalogPathParserClass))] public interface AGOCatalogPathParser : esriSystem.IParseNameString { }
    [ComImport, Guid("57169266-9686-4C3A-800B-6A094B4A856F"), CoClass(typeof(AGSCatalogPathParserClass))] public interface AGSCatalogPathParser : esriSystem.IParseNameString { }
    [ComImport, Guid("F01AFA4E-875B-4E31-AEBF-184F924724BF"), CoClass(typeof(DEDatasetTypeClass))] public interface DEDatasetType : Geodatabase.IDEDatasetType { }
    [ComImport, Guid("7F964ACD-0FEE-4A5C-882D-3591FE2AD780"), CoClass(typeof(DEGeoDatasetTypeClass))] public interface DEGeoDatasetType : Geodatabase.IDEGeoDatasetType { }
    [ComImport, Guid("F0C2AA3E-B2F1-4208-9843-6A3C70A4680A"), CoClass(typeof(DEUtilitiesClass))] public interface DEUtilities : IDEUtilities { }
    [ComImport, Guid("B6F39D28-C6F6-45B4-A60C-2601A11BE4BD"), CoClass(typeof(DataElementDomainClass))] public interface DataElementDomain : IDataElementDomain { }
    [ComImport, Guid("583CADF9-039F-4E85-A7C1-E234193A7151"), CoClass(typeof(EnumBSTRClass))] public interface EnumBSTR : esriSystem.IEnumBSTR { }
    [ComImport, Guid("38AA0DE8-A116-447A-8E5D-FF145338567A"), CoClass(typeof(EnumGPEnvironmentClass))] public interface EnumGPEnvironment : esriSystem.IArray { }
    [ComImport, Guid("5B0071FC-8D88-49DF-8B40-50E9E190A0F6"), CoClass(typeof(EnumGPNameClass))] public interface EnumGPName : esriSystem.IArray { }
    [ComImport, Guid("2A088D68-925C-4E31-86C3-4D9868811FEE"), CoClass(typeof(GPAnnotationLayerClass))] public interface GPAnnotationLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("D20F4EDE-BF63-4E2A-957D-B3EF11FE1A46"), CoClass(typeof(GPAnnotationLayerTypeClass))] public interface GPAnnotationLayerType : Geodatabase.IGPDataType { }
    [ComImport, Guid("676EB858-7426-4C54-9C0A-57D01447F2CF"), CoClass(typeof(GPApplyDiagramLayoutAsyncClass))] public interface GPApplyDiagramLayoutAsync : IGPFunction { }
    [ComImport, Guid("981ADAA3-5F6A-4F1D-AF38-FEF72C15E020"), CoClass(typeof(GPApplyParcelLeastSquaresAdjustmentAsyncClass))] public interface GPApplyParcelLeastSquaresAdjustmentAsync : IGPFunction { }
    [ComImport, Guid("90024360-658F-4604-8A7C-1F98B80D94EE"), CoClass(typeof(GPArcInfoItemChoiceListClass))] public interface GPArcInfoItemChoiceList : esriSystem.IClone { }
    [ComImport, Guid("01C5FF8C-E01B-4A6D-A965-E7E30249E641"), CoClass(typeof(GPArcInfoItemDomainClass))] public interface GPArcInfoItemDomain : esriSystem.IClone { }
    [ComImport, Guid("62C28A96-B84E-49F8-ACF5-0B1B5A87EF08"), CoClass(typeof(GPArealUnitClass))] public interface GPArealUnit : Geodatabase.IGPValue { }
    [ComImport, Guid("9D28E204-B2AE-4576-B06B-91938B49732E"), CoClass(typeof(GPArealUnitTypeClass))] public interface GPArealUnitType : Geodatabase.IGPDataType { }
    [ComImport, Guid("6511E60C-09F2-4173-9F1A-BB04DE97A24A"), CoClass(typeof(GPAssignFeaturesToRecordAsyncClass))] public interface GPAssignFeaturesToRecordAsync : IGPFunction { }
    [ComImport, Guid("C7487647-C173-47A5-BBED-FA6E17230889"), CoClass(typeof(GPBuildingDisciplineLayerClass))] public interface GPBuildingDisciplineLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("57FC92FA-2EEE-4709-9E32-34DA2B99963D"), CoClass(typeof(GPBuildingDisciplineLayerTypeClass))] public interface GPBuildingDisciplineLayerType : Geodatabase.IGPDataType { }
    [ComImport, Guid("34088CD4-C184-4C11-BE6B-90D0246C5740"), CoClass(typeof(GPBuildingLayerClass))] public interface GPBuildingLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("265EE3F7-1FDB-4C16-9F0E-665DEAED5082"), CoClass(typeof(GPBuildingLayerTypeClass))] public interface GPBuildingLayerType : Geodatabase.IGPDataType { }
    [ComImport, Guid("582CB2C4-5C92-4974-933C-8B719A26EBE3"), CoClass(typeof(GPBuildingSceneDisciplineLayerClass))] public interface GPBuildingSceneDisciplineLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("47706877-2896-428A-9677-07326B9C2FAB"), CoClass(typeof(GPBuildingSceneDisciplineLayerTypeClass))] public interface GPBuildingSceneDisciplineLayerType : Geodatabase.IGPDataType { }
    [ComImport, Guid("958E65E6-79DF-4AEF-A8E2-AB3ACEACAE9A"), CoClass(typeof(GPCalculatorExpressionTypeClass))] public interface GPCalculatorExpressionType : Geodatabase.IGPDataType { }
    [ComImport, Guid("10907EC7-825D-4689-99B8-B7546992BF41"), CoClass(typeof(GPCatalogDynamicGroupLayerClass))] public interface GPCatalogDynamicGroupLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("6661E9B2-EB7F-411D-9BD5-65B7B3A3C281"), CoClass(typeof(GPCatalogLayerClass))] public interface GPCatalogLayer : IGPCatalogLayer { }
    [ComImport, Guid("3FCF76EF-A07B-4D64-A345-FDA7AE57C5B5"), CoClass(typeof(GPCatalogLayerTypeClass))] public interface GPCatalogLayerType : IGPCatalogLayerType { }
    [ComImport, Guid("4EB9896A-27B8-4CC2-A0C2-55E40D2E928C"), CoClass(typeof(GPCellSizeXYClass))] public interface GPCellSizeXY : IGPCellSizeXY { }
    [ComImport, Guid("F2670EEF-BA0C-45E1-8EC1-402686C2F6C4"), CoClass(typeof(GPCompositeLayerTypeClass))] public interface GPCompositeLayerType : Geodatabase.IGPDataType { }
    [ComImport, Guid("313EE06A-E26B-4F72-AD95-9EC065A7C905"), CoClass(typeof(GPContainerSchemaClass))] public interface GPContainerSchema : IGPSchema { }
    [ComImport, Guid("0C640E26-3472-427C-BFD0-887643D742D8"), CoClass(typeof(GPConvertCacheStorageFormatClass))] public interface GPConvertCacheStorageFormat : IGPFunction { }
    [ComImport, Guid("8F2F3AF5-8691-481B-A4FA-13E343C4F200"), CoClass(typeof(GPConvertCacheStorageFormatWorkerClass))] public interface GPConvertCacheStorageFormatWorker : IGPFunction { }
    [ComImport, Guid("450C82A0-C274-4038-8FD8-EB0018867820"), CoClass(typeof(GPConvertMapServerCacheStorageFormatClass))] public interface GPConvertMapServerCacheStorageFormat : IGPFunction { }
    [ComImport, Guid("B3E1D7ED-A8D6-44A7-A911-817C361B574C"), CoClass(typeof(GPCoordinateSystemClass))] public interface GPCoordinateSystem : Geodatabase.IGPValue { }
    [ComImport, Guid("7C9BDD1E-EAEB-4468-BC61-5572F460DCBC"), CoClass(typeof(GPCoordinateSystemTypeClass))] public interface GPCoordinateSystemType : Geodatabase.IGPDataType { }
    [ComImport, Guid("73B13E57-5A52-45F8-B014-C82EF14CC329"), CoClass(typeof(GPCopyLinesToParcelTypeAsyncClass))] public interface GPCopyLinesToParcelTypeAsync : IGPFunction { }
    [ComImport, Guid("B5C0DBCB-9953-4E01-A753-88C7EC07AF4F"), CoClass(typeof(GPCovAnnoDomainClass))] public interface GPCovAnnoDomain : esriSystem.IClone { }
    [ComImport, Guid("56781190-D49B-11D5-9341-0080C71A3226"), CoClass(typeof(GPCoverageDomainClass))] public interface GPCoverageDomain : esriSystem.IClone { }
    [ComImport, Guid("3FE7B260-CE52-11D5-933A-0080C71A3226"), CoClass(typeof(GPCoverageFeatureClassDomainClass))] public interface GPCoverageFeatureClassDomain : esriSystem.IClone { }
    [ComImport, Guid("B28D53D5-612A-4C93-9F11-5D4B7B7CF2F5"), CoClass(typeof(GPCreateMapServerCacheClass))] public interface GPCreateMapServerCache : IGPFunction { }
    [ComImport, Guid("753BD649-CAEC-4594-A2A0-3D11070AB800"), CoClass(typeof(GPDateTypeClass))] public interface GPDateType : Geodatabase.IGPDataType { }
    [ComImport, Guid("D9BD0F46-BC3B-40B7-9FF8-93C521A589BF"), CoClass(typeof(GPDeleteMapServerCacheClass))] public interface GPDeleteMapServerCache : IGPFunction { }
    [ComImport, Guid("AD201BB1-4368-44A8-AB93-12D1B9748B6D"), CoClass(typeof(GPDeleteParcelsAsyncClass))] public interface GPDeleteParcelsAsync : IGPFunction { }
    [ComImport, Guid("1DF54358-2DD8-410C-8B4B-11CED83A3262"), CoClass(typeof(GPDiagramLayerClass))] public interface GPDiagramLayer : IGPDiagramLayer { }
    [ComImport, Guid("F5CF3DCB-3514-4400-845E-A6AAA69EC406"), CoClass(typeof(GPDiagramLayerTypeClass))] public interface GPDiagramLayerType : DataSourcesFile.IGPLayerType { }
    [ComImport, Guid("B7077278-E63E-4A77-84D2-18A5608765C8"), CoClass(typeof(GPDifferencesAsyncClass))] public interface GPDifferencesAsync : IGPFunction { }
    [ComImport, Guid("1A761B28-F0F8-44F6-9354-32FCD691B21D"), CoClass(typeof(GPDimensionLayerClass))] public interface GPDimensionLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("8EAC61B1-837C-4C9A-BD2B-474DC57E3243"), CoClass(typeof(GPDimensionLayerTypeClass))] public interface GPDimensionLayerType : Geodatabase.IGPDataType { }
    [ComImport, Guid("415CBA66-7DE2-4106-ADEC-C5A08C0009EF"), CoClass(typeof(GPDisableTopologyAsyncClass))] public interface GPDisableTopologyAsync : IGPFunction { }
    [ComImport, Guid("374C4574-5D6E-4D77-9A67-5489C6BBE932"), CoClass(typeof(GPDoubleClass))] public interface GPDouble : Geodatabase.IGPValue { }
    [ComImport, Guid("2F418EF4-0FB4-40DB-9780-B5EE3926143E"), CoClass(typeof(GPDoubleTypeClass))] public interface GPDoubleType : Geodatabase.IGPDataType { }
    [ComImport, Guid("15F64428-471F-4365-AD9F-F0B23E669434"), CoClass(typeof(GPDuplicateParcelsAsyncClass))] public interface GPDuplicateParcelsAsync : IGPFunction { }
    [ComImport, Guid("1EE8D1C8-3972-4129-9866-967C21E37D83"), CoClass(typeof(GPESRIApplyFeatureServiceEditsClass))] public interface GPESRIApplyFeatureServiceEdits : IGPFunction { }
    [ComImport, Guid("01E4C3C7-E793-443A-8237-4D455BE6EE6D"), CoClass(typeof(GPESRIAvailableFontsClass))] public interface GPESRIAvailableFonts : IGPFunction { }
    [ComImport, Guid("32AEE0CE-9F71-49D6-9038-7D7F36A7143C"), CoClass(typeof(GPESRICalculateFeatureServiceClass))] public interface GPESRICalculateFeatureService : IGPFunction { }
    [ComImport, Guid("F1E917EC-2244-4667-9A90-D187D56C9214"), CoClass(typeof(GPESRICreateFeatureServiceReplicaClass))] public interface GPESRICreateFeatureServiceReplica : IGPFunction { }
    [ComImport, Guid("1C909BAE-0F73-4110-8909-D2BEBA89F8A4"), CoClass(typeof(GPESRIExtractFeatureServiceChangesClass))] public interface GPESRIExtractFeatureServiceChanges : IGPFunction { }
    [ComImport, Guid("BA1CB2EC-CA3E-4D7C-B393-364A4377F187"), CoClass(typeof(GPESRILaunchWorkerClass))] public interface GPESRILaunchWorker : IGPFunction { }
    [ComImport, Guid("42C961B1-60B8-4258-863C-D4D77623871F"), CoClass(typeof(GPESRISyncFeatureServiceReplicaClass))] public interface GPESRISyncFeatureServiceReplica : IGPFunction { }
    [ComImport, Guid("0CCCBEDD-7F0D-46CF-8178-1A309D6791C9"), CoClass(typeof(GPElevationSurfaceLayerClass))] public interface GPElevationSurfaceLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("6FED45FA-8F3D-4CB6-ACF6-A146936161F1"), CoClass(typeof(GPElevationSurfaceLayerTypeClass))] public interface GPElevationSurfaceLayerType : Geodatabase.IGPDataType { }
    [ComImport, Guid("07927B48-B1F1-4934-B300-375DB4AEF5B6"), CoClass(typeof(GPEnableTopologyAsyncClass))] public interface GPEnableTopologyAsync : IGPFunction { }
    [ComImport, Guid("B76CD4DB-843B-4723-B174-A0833095F866"), CoClass(typeof(GPEncryptedStringClass))] public interface GPEncryptedString : Geodatabase.IGPValue { }
    [ComImport, Guid("73C211E5-05CE-4FE9-9E97-E3BE55EEC797"), CoClass(typeof(GPEncryptedStringTypeClass))] public interface GPEncryptedStringType : Geodatabase.IGPDataType { }
    [ComImport, Guid("01A9676B-E251-4A40-8544-5E5B65E2983C"), CoClass(typeof(GPEnvelopeClass))] public interface GPEnvelope : Geodatabase.IGPValue { }
    [ComImport, Guid("537CE430-2F16-4E6b-862E-72304F451499"), CoClass(typeof(GPEnvelopeTypeClass))] public interface GPEnvelopeType : Geodatabase.IGPDataType { }
    [ComImport, Guid("A422768B-9961-47C5-B42B-D6CC69A805C9"), CoClass(typeof(GPEnvironmentClass))] public interface GPEnvironment : esriSystem.IClone { }
    [ComImport, Guid("2AAF2B97-8381-469B-A2A7-FBD19AE43688"), CoClass(typeof(GPEnvironmentManagerClass))] public interface GPEnvironmentManager : IGPEnvironmentManager { }
    [ComImport, Guid("B59A319E-F64D-4D02-92A5-C9A1A029FE93"), CoClass(typeof(GPEstimateRasterAnalysisCostClass))] public interface GPEstimateRasterAnalysisCost : IGPFunction { }
    [ComImport, Guid("77A37278-E63E-4a77-84D2-18A5608765C8"), CoClass(typeof(GPEvaluateRulesAsyncClass))] public interface GPEvaluateRulesAsync : IGPFunction { }
    [ComImport, Guid("7C4DF992-2C6B-463B-9EDC-D198DBBA2B2E"), CoClass(typeof(GPExecuteRasterAnalysisTasksClass))] public interface GPExecuteRasterAnalysisTasks : IGPFunction { }
    [ComImport, Guid("B94D3E46-BC76-4CBB-98DD-DFE8E76578F4"), CoClass(typeof(GPExportCacheClass))] public interface GPExportCache : IGPFunction { }
    [ComImport, Guid("95324251-DC6C-4FB7-9795-5DC875AF6834"), CoClass(typeof(GPExportCacheWorkerClass))] public interface GPExportCacheWorker : IGPFunction { }
    [ComImport, Guid("17F1BC9D-E3A1-41AD-AB01-86578485A4D4"), CoClass(typeof(GPExportMapServerCacheClass))] public interface GPExportMapServerCache : IGPFunction { }
    [ComImport, Guid("44DD98CE-5AD6-40AF-B2E0-44798ADCFD40"), CoClass(typeof(GPExportSubnetworkAsyncClass))] public interface GPExportSubnetworkAsync : IGPFunction { }
    [ComImport, Guid("754F9CDC-EE51-412A-97EA-E573077C559F"), CoClass(typeof(GPExtentClass))] public interface GPExtent : IGPExtent { }
    [ComImport, Guid("A523C978-BE34-4E9E-9439-71F483F4538F"), CoClass(typeof(GPExtentTypeClass))] public interface GPExtentType : IGPExtentType { }
    [ComImport, Guid("652EC5FF-1772-49AB-B7C7-439143D44D56"), CoClass(typeof(GPFeatureClassDomainClass))] public interface GPFeatureClassDomain : esriSystem.IClone { }
    [ComImport, Guid("0E3D6DF3-8D43-4A0E-8290-8AB86297AB17"), CoClass(typeof(GPFeatureLayerClass))] public interface GPFeatureLayer : IGPFeatureLayer { }
    [ComImport, Guid("955A71B9-BF2B-47E0-A815-3B6AEE75CD31"), CoClass(typeof(GPFeatureLayerTypeClass))] public interface GPFeatureLayerType : IGPFeatureLayerType { }
    [ComImport, Guid("1CE6115F-A472-49A1-A228-88F601B3134E"), CoClass(typeof(GPFeatureRecordSetLayerClass))] public interface GPFeatureRecordSetLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("066DB363-BC31-468B-BDD1-D5E68E255041"), CoClass(typeof(GPFeatureRecordSetLayerTypeClass))] public interface GPFeatureRecordSetLayerType : IGPFeatureRecordSetLayerType { }
    [ComImport, Guid("81EA3E6E-11AB-477E-8DE6-44698EDF5DAC"), CoClass(typeof(GPFeatureSchemaClass))] public interface GPFeatureSchema : IGPSchema { }
    [ComImport, Guid("2ECE5CD7-8567-44C7-A6A3-C86FAF2B5550"), CoClass(typeof(GPFieldInfoClass))] public interface GPFieldInfo : Geodatabase.IGPValue { }
    [ComImport, Guid("2B22284F-A24C-4FBF-813B-09B0627CDC19"), CoClass(typeof(GPFieldInfoDomainClass))] public interface GPFieldInfoDomain : esriSystem.IClone { }
    [ComImport, Guid("1D752F2C-4AED-48AA-BCC2-0E6449ECD806"), CoClass(typeof(GPFieldInfoPropertyClass))] public interface GPFieldInfoProperty : IGPFieldInfoProperty { }
    [ComImport, Guid("0602F3B9-E9F6-49D8-9C54-6E13E47F06C3"), CoClass(typeof(GPFieldInfoTypeClass))] public interface GPFieldInfoType : Geodatabase.IGPDataType { }
    [ComImport, Guid("DECF43A7-578A-48CA-BCA2-4B11148E2009"), CoClass(typeof(GPFieldMapClass))] public interface GPFieldMap : IGPFieldMap { }
    [ComImport, Guid("D9272DB9-F03C-4484-8FD2-8A5047B2CBB6"), CoClass(typeof(GPFieldMappingClass))] public interface GPFieldMapping : Geodatabase.IGPValue { }
    [ComImport, Guid("92AD7ED4-25DE-45BC-B460-BEE20AFF7769"), CoClass(typeof(GPFieldMappingTypeClass))] public interface GPFieldMappingType : Geodatabase.IGPDataType { }
    [ComImport, Guid("297D18CE-F4FF-4533-9A4E-E1DFA95BF1B4"), CoClass(typeof(GPGraphicsLayerClass))] public interface GPGraphicsLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("EDE85395-2737-4FFB-AC64-21F962BD2036"), CoClass(typeof(GPGraphicsLayerTypeClass))] public interface GPGraphicsLayerType : Geodatabase.IGPDataType { }
    [ComImport, Guid("10957268-803E-4cb4-BD9C-C2B660B98BDF"), CoClass(typeof(GPGroupLayerClass))] public interface GPGroupLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("74E68823-FE6C-4234-9E31-8C51BB144078"), CoClass(typeof(GPGroupLayerTypeClass))] public interface GPGroupLayerType : Geodatabase.IGPDataType { }
    [ComImport, Guid("32A265A6-78D2-49A5-A65B-572973A7B6A0"), CoClass(typeof(GPINFOExpressionClass))] public interface GPINFOExpression : IGPINFOExpression { }
    [ComImport, Guid("B5F37D3B-59A9-45DD-8F9C-C3D8BD226D79"), CoClass(typeof(GPINFOExpressionTypeClass))] public interface GPINFOExpressionType : IGPINFOExpressionType { }
    [ComImport, Guid("111FE3A4-4E66-4AF2-A95A-50DD7A7960D1"), CoClass(typeof(GPImportCacheClass))] public interface GPImportCache : IGPFunction { }
    [ComImport, Guid("29CD3E7A-6191-48E3-A456-83BB15A6C1E4"), CoClass(typeof(GPImportCacheWorkerClass))] public interface GPImportCacheWorker : IGPFunction { }
    [ComImport, Guid("9C243BE3-2116-4304-961A-987165FB3207"), CoClass(typeof(GPImportMapServerCacheClass))] public interface GPImportMapServerCache : IGPFunction { }
    [ComImport, Guid("79DB0749-8845-40F6-8B9A-53402F2F6344"), CoClass(typeof(GPJobServerClass))] public interface GPJobServer : esriSystem.IObjectConstruct { }
    [ComImport, Guid("EE72C42A-C20B-4F33-8817-510C284772E1"), CoClass(typeof(GPKMLLayerClass))] public interface GPKMLLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("DE940D35-830C-42CB-ACA3-02533CDF90C0"), CoClass(typeof(GPKMLLayerTypeClass))] public interface GPKMLLayerType : Geodatabase.IGPDataType { }
    [ComImport, Guid("F83945EE-CB37-4AC7-98EC-F25446A90A5D"), CoClass(typeof(GPLasDatasetLayerClass))] public interface GPLasDatasetLayer : IGPLasDatasetLayer { }
    [ComImport, Guid("3049BD39-6BC1-41FD-BEF4-55015DF0E402"), CoClass(typeof(GPLasDatasetLayerTypeClass))] public interface GPLasDatasetLayerType : IGPLasDatasetLayerType { }
    [ComImport, Guid("6A47591E-AA16-443E-B50D-D8926659A4E1"), CoClass(typeof(GPLayerClass))] public interface GPLayer : DataSourcesFile.IGPLayer { }
    [ComImport, Guid("BDD613E8-E39E-4CE3-B9A3-BC5DBE1A9131"), CoClass(typeof(GPLayerDomainClass))] public interface GPLayerDomain : Geodatabase.IGPDomain { }
    [ComImport, Guid("2340AF90-C51E-48B3-87A5-9D55A60FC30F"), CoClass(typeof(GPLayerTypeClass))] public interface GPLayerType : DataSourcesFile.IGPLayerType { }
    [ComImport, Guid("C06E2425-30D9-4C9D-8CD3-7FE243B3AFCB"), CoClass(typeof(GPMeasureFieldsDomainClass))] public interface GPMeasureFieldsDomain : esriSystem.IClone { }
    [ComImport, Guid("3BDB11CC-BA9F-4B5A-AAD7-3EF2065C4921"), CoClass(typeof(GPMergeParcelsAsyncClass))] public interface GPMergeParcelsAsync : IGPFunction { }
    [ComImport, Guid("BF2DB6EA-4517-44CB-A7C4-ADF9F63D4E35"), CoClass(typeof(GPMosaicLayerClass))] public interface GPMosaicLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("C9C873DC-BA4E-47DB-AE78-75ADB28FA99E"), CoClass(typeof(GPNetworkDatasetLayerClass))] public interface GPNetworkDatasetLayer : IGPNetworkDatasetLayer { }
    [ComImport, Guid("92694B15-FE2B-4437-9F14-AAB8E3D746BC"), CoClass(typeof(GPNetworkDatasetLayerTypeClass))] public interface GPNetworkDatasetLayerType : IGPNetworkDatasetLayerType { }
    [ComImport, Guid("0017683F-7560-462A-B726-55B5D8DB0C03"), CoClass(typeof(GPNetworkTravelModeChoiceListClass))] public interface GPNetworkTravelModeChoiceList : esriSystem.IClone { }
    [ComImport, Guid("0A738C61-B00B-4E48-8CAF-632BEEA46BB8"), CoClass(typeof(GPNetworkTravelModeDomainClass))] public interface GPNetworkTravelModeDomain : esriSystem.IClone { }
    [ComImport, Guid("ADDDE180-3922-48F7-87C8-342FFAE41161"), CoClass(typeof(GPNumericDomainClass))] public interface GPNumericDomain : Geodatabase.IGPDomain { }
    [ComImport, Guid("31d06f12-3f00-47f8-a657-3a2e4ea85fe2"), CoClass(typeof(GPParameterClass))] public interface GPParameter : IGPParameter { }
    [ComImport, Guid("D3595417-981C-4AB2-94D5-9F973E08B65B"), CoClass(typeof(GPParameterInfoClass))] public interface GPParameterInfo : IGPParameterInfo { }
    [ComImport, Guid("B5032EDB-25DB-40C3-9BB8-DCA636F810C9"), CoClass(typeof(GPParameterInfosClass))] public interface GPParameterInfos : IGPParameterInfos { }
    [ComImport, Guid("DEEB8EE6-AE2C-4983-A14D-6E87734ACD62"), CoClass(typeof(GPParcelLayerClass))] public interface GPParcelLayer : Geodatabase.IDEGeoDataset { }
    [ComImport, Guid("DC53BF7D-9AEC-4DB0-9355-ADB6B00DF03D"), CoClass(typeof(GPParcelLayerTypeClass))] public interface GPParcelLayerType : IGPParcelLayerType { }
    [ComImport, Guid("9D1636D7-383A-45C1-B2E8-29AC59127827"), CoClass(typeof(GPParseStringClass))] public interface GPParseString : IGPParseString { }
    [ComImport, Guid("A1E93082-BABE-4D44-8CE3-4637748EDDDD"), CoClass(typeof(GPPointClass))] public interface GPPoint : Geodatabase.IGPValue { }
    [ComImport, Guid("43CF63E5-CED0-4921-90C4-64283BA1E87C"), CoClass(typeof(GPPointTypeClass))] public interface GPPointType : Geodatabase.IGPDataType { }
    [ComImport, Guid("EC1B8F0B-DF38-4444-BE03-0116E09537DF"), CoClass(typeof(GPPolygonClass))] public interface GPPolygon : Geodatabase.IGPValue { }
    [ComImport, Guid("213E3C7F-1CC9-4988-8F3F-A28740D1C6FB"), CoClass(typeof(GPPolygonTypeClass))] public interface GPPolygonType : Geodatabase.IGPDataType { }
    [ComImport, Guid("BE357278-E63E-4A77-84D2-18A5608765C8"), CoClass(typeof(GPPostVersionAsyncClass))] public interface GPPostVersionAsync : IGPFunction { }
    [ComImport, Guid("7748EF3C-74C2-4A57-9A67-0E9DC45B875A"), CoClass(typeof(GPQueryLocationsAsyncClass))] public interface GPQueryLocationsAsync : IGPFunction { }
    [ComImport, Guid("9CC43668-43D8-4182-9820-B2D620305BED"), CoClass(typeof(GPQueryTableFieldsDomainClass))] public interface GPQueryTableFieldsDomain : esriSystem.IClone { }
    [ComImport, Guid("74F6B060-5EB6-4851-8FFD-8B188A845F37"), CoClass(typeof(GPQueryTableIDsDomainClass))] public interface GPQueryTableIDsDomain : esriSystem.IClone { }
    [ComImport, Guid("4B6CA858-5716-4AC3-A2EE-70EE2D29C1BD"), CoClass(typeof(GPRAFieldDomainClass))] public interface GPRAFieldDomain : esriSystem.IClone { }
    [ComImport, Guid("A5C6674B-BCA6-46C8-8205-B5B958EEAEB9"), CoClass(typeof(GPRandomNumberGeneratorClass))] public interface GPRandomNumberGenerator : Geodatabase.IGPValue { }
    [ComImport, Guid("608F0FF1-DFEC-4881-A651-2BC5CE5ACD73"), CoClass(typeof(GPRasterCatalogLayerClass))] public interface GPRasterCatalogLayer : IGPRasterCatalogLayer { }
    [ComImport, Guid("30A6D32F-F02E-4107-896C-BDA10F67BA35"), CoClass(typeof(GPRasterCatalogLayerTypeClass))] public interface GPRasterCatalogLayerType : IGPRasterCatalogLayerType { }
    [ComImport, Guid("A4D40FBD-CFD8-4D8D-94D1-3726C6FF792F"), CoClass(typeof(GPRasterDataClass))] public interface GPRasterData : Geodatabase.IGPValue { }
    [ComImport, Guid("FF917E83-04F9-4328-A336-2CFD3C12D889"), CoClass(typeof(GPRasterDataLayerClass))] public interface GPRasterDataLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("7C798B94-A88D-4EEB-84DA-76E83C75A6F8"), CoClass(typeof(GPRasterDataLayerTypeClass))] public interface GPRasterDataLayerType : IGPRasterDataLayerType { }
    [ComImport, Guid("3A6E3231-E3E8-4827-B8BD-49E17B43D1A9"), CoClass(typeof(GPRasterGDBEnvCompressionTypeClass))] public interface GPRasterGDBEnvCompressionType : IGPRasterGDBEnvCompressionType { }
    [ComImport, Guid("23FB67CA-72AD-4A7B-B4AC-3705C1C5D6CF"), CoClass(typeof(GPRasterGDBEnvPyramidClass))] public interface GPRasterGDBEnvPyramid : IGPRasterGDBEnvPyramid4 { }
    [ComImport, Guid("59BA607A-071B-44F3-806E-CD4751C49EB9"), CoClass(typeof(GPRasterGDBEnvPyramidTypeClass))] public interface GPRasterGDBEnvPyramidType : IGPRasterGDBEnvPyramidType { }
    [ComImport, Guid("94F81626-002E-4C51-8829-A04C6CB5E8EA"), CoClass(typeof(GPRasterGDBEnvStatisticsClass))] public interface GPRasterGDBEnvStatistics : IGPRasterGDBEnvStatistics { }
    [ComImport, Guid("35907611-034A-4CA4-A707-4F98ED961EFA"), CoClass(typeof(GPRasterGDBEnvStatisticsTypeClass))] public interface GPRasterGDBEnvStatisticsType : IGPRasterGDBEnvStatisticsType { }
    [ComImport, Guid("31C46933-B2CF-4226-A708-B798DA44EA51"), CoClass(typeof(GPRasterLayerTypeClass))] public interface GPRasterLayerType : IGPRasterLayerType { }
    [ComImport, Guid("BFFBE9EB-497B-4A2D-A174-86F04AEAD774"), CoClass(typeof(GPRasterSchemaClass))] public interface GPRasterSchema : IGPSchema { }
    [ComImport, Guid("6ECB5ED7-75DA-4295-8919-B354E9A758AB"), CoClass(typeof(GPReassignFeaturesToRecordAsyncClass))] public interface GPReassignFeaturesToRecordAsync : IGPFunction { }
    [ComImport, Guid("BE777278-E63E-4A77-84D2-18A5608765C8"), CoClass(typeof(GPReconcileVersionAsyncClass))] public interface GPReconcileVersionAsync : IGPFunction { }
    [ComImport, Guid("DFD8C9E3-EDAB-43AB-B33E-670C1739C919"), CoClass(typeof(GPReconstructFromSeedsAsyncClass))] public interface GPReconstructFromSeedsAsync : IGPFunction { }
    [ComImport, Guid("38DB67C2-EBC1-461A-8729-011BB7DBAF0C"), CoClass(typeof(GPRecordSetClass))] public interface GPRecordSet : Geodatabase.IGPValue { }
    [ComImport, Guid("91BF8D7D-195F-4E08-8D03-D204FA3C7A13"), CoClass(typeof(GPSAGeoDataWithSqLiteDomainClass))] public interface GPSAGeoDataWithSqLiteDomain : IGPSAGeoDataDomain { }
    [ComImport, Guid("B7C29981-BCD6-467D-A07A-F7146F83C64C"), CoClass(typeof(GPSAGeoDataWithSqLiteTypeClass))] public interface GPSAGeoDataWithSqLiteType : IGPSAGeoDataType { }
    [ComImport, Guid("254C70FC-F9F5-4BAF-A039-0C5CD3733805"), CoClass(typeof(GPSANeighborhoodDomainClass))] public interface GPSANeighborhoodDomain : Geodatabase.IGPDomain { }
    [ComImport, Guid("ACA8516D-30D9-4002-8744-6241350E6F73"), CoClass(typeof(GPSARemapDomainClass))] public interface GPSARemapDomain : Geodatabase.IGPDomain { }
    [ComImport, Guid("F966FB74-EA71-41C7-A848-8D26A71DB91A"), CoClass(typeof(GPSQLExpressionClass))] public interface GPSQLExpression : IGPSQLExpression { }
    [ComImport, Guid("BA73590F-5F77-47AF-AA9D-69A1489F5020"), CoClass(typeof(GPSQLExpressionTypeClass))] public interface GPSQLExpressionType : IGPSQLExpressionType { }
    [ComImport, Guid("9A118E96-8704-4263-935E-EDADE2A47433"), CoClass(typeof(GPServerCachingCreateMapCacheClass))] public interface GPServerCachingCreateMapCache : IGPFunction { }
    [ComImport, Guid("24620C31-DAB4-403D-8D1B-6B582D938C4A"), CoClass(typeof(GPServerCachingDeleteMapCacheClass))] public interface GPServerCachingDeleteMapCache : IGPFunction { }
    [ComImport, Guid("14DBF4FC-B5F0-4517-A0E4-CC646F62F238"), CoClass(typeof(GPServerCachingFunctionFactoryClass))] public interface GPServerCachingFunctionFactory : IGPFunctionFactory { }
    [ComImport, Guid("146C00E9-448D-4D2A-977E-B22B9C6A446B"), CoClass(typeof(GPServerCachingManageMapCacheTilesClass))] public interface GPServerCachingManageMapCacheTiles : IGPFunction { }
    [ComImport, Guid("EFFAE3C7-D681-428C-9FE4-B28AF7208C0A"), CoClass(typeof(GPServerCachingManageMapCacheTilesWorkerClass))] public interface GPServerCachingManageMapCacheTilesWorker : IGPFunction { }
    [ComImport, Guid("1CF3FF42-1C26-42BD-8789-263F14BC4BC4"), CoClass(typeof(GPServerCachingValidateMapCacheTilesClass))] public interface GPServerCachingValidateMapCacheTiles : IGPFunction { }
    [ComImport, Guid("f6fab3c2-2427-4f83-8a20-cac94b817975"), CoClass(typeof(GPServerTrackCancelClass))] public interface GPServerTrackCancel : esriSystem.ITrackCancel { }
    [ComImport, Guid("fa179ee7-ab3f-4866-98af-c89062653090"), CoClass(typeof(GPSetParcelLineLabelPositionAsyncClass))] public interface GPSetParcelLineLabelPositionAsync : IGPFunction { }
    [ComImport, Guid("503307ea-4131-456b-9b9a-15989534be4d"), CoClass(typeof(GPSpatialReferenceClass))] public interface GPSpatialReference : Geodatabase.IGPValue { }
    [ComImport, Guid("b58872ac-834d-443c-b05a-e4cbdea4e3a1"), CoClass(typeof(GPSpatialReferenceTypeClass))] public interface GPSpatialReferenceType : Geodatabase.IGPDataType { }
    [ComImport, Guid("73EBDFE7-AC33-4CCF-B0BC-FB0F00628D7B"), CoClass(typeof(GPStaticLibsWrapperClass))] public interface GPStaticLibsWrapper : IGPStaticLibsWrapper { }
    [ComImport, Guid("E3397E82-031F-41C8-B84F-C7ADC26DE352"), CoClass(typeof(GPSubtypeLayerClass))] public interface GPSubtypeLayer : Geodatabase.IGPValue { }
    [ComImport, Guid("FC4590B5-3BFB-4E66-9C08-D62118B81939"), CoClass(typeof(GPSubtypeLayerTypeClass))] public interface GPSubtypeLayerType : Geodatabase.IGPDataType { }
    [ComImport, Guid("6059DC33-1484-4638-B010-96BF0CC29A10"), CoClass(typeof(GPSuggestDefaultScalesClass))] public interface GPSuggestDefaultScales : IGPFunction { }
    [ComImport, Guid("43B03A71-40C2-48D5-8DCD-817DED2BAAEB"), CoClass(typeof(GPTableSchemaClass))] public interface GPTableSchema : IGPSchema { }
    [ComImport, Guid("CF0816ED-A6A0-4AC1-B8F1-192B3291A853"), CoClass(typeof(GPTableViewClass))] public interface GPTableView : DataSourcesFile.IGPTableView { }
    [ComImport, Guid("BEB0C568-681A-49B7-A104-99CF284501F4"), CoClass(typeof(GPTableViewTypeClass))] public interface GPTableViewType : DataSourcesFile.IGPTableViewType { }
    [ComImport, Guid("5BDA0002-2574-492E-A397-8255FDFF2D58"), CoClass(typeof(GPTablesDomainClass))] public interface GPTablesDomain : IGPTablesDomain { }
    [ComImport, Guid("ADEFCF2A-9695-4422-82FC-906F44FC49F6"), CoClass(typeof(GPTerrainLayerClass))] public interface GPTerrainLayer : IGPTerrainLayer { }
    [ComImport, Guid("CBD7604F-3625-4511-ACB0-6912690DFEE1"), CoClass(typeof(GPTerrainLayerTypeClass))] public interface GPTerrainLayerType : IGPTerrainLayerType { }
    [ComImport, Guid("0DF6991C-DB2B-452C-83C2-D10ADBAF3A98"), CoClass(typeof(GPTestClass))] public interface GPTest : IGPTest { }
    [ComImport, Guid("4F5249B5-5190-45BE-AB45-02EF3829AFA5"), CoClass(typeof(GPTimeUnitClass))] public interface GPTimeUnit : Geodatabase.IGPValue { }
    [ComImport, Guid("133C7DB7-D7BE-4ECB-94B1-E152DF7235CF"), CoClass(typeof(GPTimeUnitTypeClass))] public interface GPTimeUnitType : Geodatabase.IGPDataType { }
    [ComImport, Guid("1FF73FB6-1D74-4722-A785-DFA1F8327AB5"), CoClass(typeof(GPTinLayerClass))] public interface GPTinLayer : IGPTinLayer { }
    [ComImport, Guid("90EFF706-1A9D-448A-80A5-BAFA22319101"), CoClass(typeof(GPTinLayerTypeClass))] public interface GPTinLayerType : IGPTinLayerType { }
    [ComImport, Guid("A8B64980-52F0-417E-812D-3619E1FAFE28"), CoClass(typeof(GPToolInfoClass))] public interface GPToolInfo : IGPToolInfo { }
    [ComImport, Guid("C17D7148-66E8-498D-855B-6C5D352EF69A"), CoClass(typeof(GPTopologyLayerClass))] public interface GPTopologyLayer : IGPTopologyLayer { }
    [ComImport, Guid("327A7B2F-2F90-443D-98BD-56670F3F6492"), CoClass(typeof(GPTopologyLayerTypeClass))] public interface GPTopologyLayerType : IGPTopologyLayerType { }
    [ComImport, Guid("24AFFB7D-2082-4B88-B27E-9BCAB9AF505A"), CoClass(typeof(GPTraceAsyncClass))] public interface GPTraceAsync : IGPFunction { }
    [ComImport, Guid("1DC20130-0AD6-4773-8841-778407A38BBE"), CoClass(typeof(GPTraceNetworkLayerClass))] public interface GPTraceNetworkLayer : IGPTraceNetworkLayer { }
    [ComImport, Guid("F1CB8F56-764D-4E4D-A451-1F1DDF6A8AE5"), CoClass(typeof(GPTraceNetworkLayerTypeClass))] public interface GPTraceNetworkLayerType : IGPTraceNetworkLayerType { }
    [ComImport, Guid("69AED191-0644-4985-AF1E-F4C4374C4C70"), CoClass(typeof(GPTypeClass))] public interface GPType : Geodatabase.IGPDataType { }
    [ComImport, Guid("12CEEB53-2F36-43E2-8524-A79DBBBA24E6"), CoClass(typeof(GPUnitDomainClass))] public interface GPUnitDomain : esriSystem.IClone { }
    [ComImport, Guid("5B019FBF-199B-481D-B291-D930BCA3FAB7"), CoClass(typeof(GPUpdateIsConnectedAsyncClass))] public interface GPUpdateIsConnectedAsync : IGPFunction { }
    [ComImport, Guid("7F8CE87F-9BD2-40F8-8DBB-2224C51222A0"), CoClass(typeof(GPUpdateMapServerCacheClass))] public interface GPUpdateMapServerCache : IGPFunction { }
    [ComImport, Guid("C876A3E1-10ED-4840-833F-74450246E240"), CoClass(typeof(GPUpdateMapServerCacheScalesClass))] public interface GPUpdateMapServerCacheScales : IGPFunction { }
    [ComImport, Guid("DFD5FC9F-261D-4E13-95D8-7C0852820CC1"), CoClass(typeof(GPUpdateParcelHistoryAsyncClass))] public interface GPUpdateParcelHistoryAsync : IGPFunction { }
    [ComImport, Guid("78A37278-E63E-4A77-84D2-18A5608765C8"), CoClass(typeof(GPUpdateSubnetworkAsyncClass))] public interface GPUpdateSubnetworkAsync : IGPFunction { }
    [ComImport, Guid("59E42101-2F33-4B6D-8CEE-EED9D98D1957"), CoClass(typeof(GPUtilitiesClass))] public interface GPUtilities : IGPUtilities { }
    [ComImport, Guid("001F3EB3-4623-4FB6-8199-0D172FAB22B6"), CoClass(typeof(GPUtilityNetworkLayerClass))] public interface GPUtilityNetworkLayer : IGPUtilityNetworkLayer { }
    [ComImport, Guid("EBC1CE6D-C215-4FC7-8180-03F765D4A0EF"), CoClass(typeof(GPUtilityNetworkLayerTypeClass))] public interface GPUtilityNetworkLayerType : IGPUtilityNetworkLayerType { }
    [ComImport, Guid("D92FA6D3-EB38-45E8-8961-CEAA46AC8EF0"), CoClass(typeof(GPValidateMapServerCacheTilesClass))] public interface GPValidateMapServerCacheTiles : IGPFunction { }
    [ComImport, Guid("74737278-E63E-4A77-84D2-18A5608765C8"), CoClass(typeof(GPValidateNetworkTopologyAsyncClass))] public interface GPValidateNetworkTopologyAsync : IGPFunction { }
    [ComImport, Guid("BF96F051-68F1-4250-BD2B-433635DDB6DA"), CoClass(typeof(GPVoxelLayerClass))] public interface GPVoxelLayer : IGPVoxelLayer { }
    [ComImport, Guid("CE984511-5AB8-4EB8-8A1B-605706BDA3DB"), CoClass(typeof(GPVoxelLayerTypeClass))] public interface GPVoxelLayerType : IGPVoxelLayerType { }
    [ComImport, Guid("0238381E-083F-4D29-933D-09B46ECCCF73"), CoClass(typeof(GPWorkspaceDomainClass))] public interface GPWorkspaceDomain : IGPWorkspaceDomain { }
    [ComImport, Guid("867650FA-BD08-49F9-BA7A-BD4CEA917D78"), CoClass(typeof(GeoProcessorResultClass))] public interface GeoProcessorResult : IGeoProcessorResult { }
    [ComImport, Guid("540B9C6B-D49F-4218-B206-67789E19BE07"), CoClass(typeof(GpDescribeFieldClass))] public interface GpDescribeField : IGpDescribeField { }
    [ComImport, Guid("24472030-903C-4C0E-8F4E-2B652D6D8F53"), CoClass(typeof(GpFieldInfoObjectClass))] public interface GpFieldInfoObject : IGpFieldInfoObject { }
    [ComImport, Guid("878AA0CF-3BDE-42D3-B244-0CEAF6C785FF"), CoClass(typeof(GpFieldMapObjectClass))] public interface GpFieldMapObject : IGpFieldMapObject { }
    [ComImport, Guid("73D95803-A962-4CE9-BAA2-C02B44062AE4"), CoClass(typeof(GpFieldMappingsObjectClass))] public interface GpFieldMappingsObject : IGpFieldMappingsObject { }
    [ComImport, Guid("6400D6EC-7E55-429B-8806-1F9A7CA21D96"), CoClass(typeof(GpObjectArrayClass))] public interface GpObjectArray : IGpObjectArray { }
    [ComImport, Guid("8E2E062C-DB4A-47A3-BEF8-571961643923"), CoClass(typeof(GpPointObjectClass))] public interface GpPointObject : IGpPointObject { }
    [ComImport, Guid("19E2ACFC-ECC3-43BA-8E08-FCBB21AD39B3"), CoClass(typeof(GpRandomNumberGeneratorObjectClass))] public interface GpRandomNumberGeneratorObject : IGpRandomNumberGeneratorObject { }
    [ComImport, Guid("BAAF3EDA-4828-4F31-9240-091CC27AD380"), CoClass(typeof(GpSpRefObjectClass))] public interface GpSpRefObject : IGpSpRefObject { }
    [ComImport, Guid("028F4A55-E40A-4EF4-BF01-DBD60F8A1D72"), CoClass(typeof(GpValueTableObjectClass))] public interface GpValueTableObject : IGpValueTableObject { }
    [ComImport, Guid("3F619C99-9F7B-42E3-98C8-8D75A9B7ECD6"), CoClass(typeof(GpVirtualPathParserClass))] public interface GpVirtualPathParser : esriSystem.IParseNameString { }
    [ComImport, Guid("9ABF7449-72EF-4F12-A547-5EDA6161B52D"), CoClass(typeof(MdParameterClass))] public interface MdParameter : esriSystem.IClone { }
    [ComImport, Guid("4F3ACFF5-E59F-404E-99DB-5DB5D24115F4"), CoClass(typeof(ToolboxWorkspaceExtensionClass))] public interface ToolboxWorkspaceExtension : Geodatabase.IWorkspaceExtension { }
    [ComImport, Guid("E9231B31-2A34-4729-8DE2-12CF39674B1B"), CoClass(typeof(ToolboxWorkspaceFactoryClass))] public interface ToolboxWorkspaceFactory : Geodatabase.IWorkspaceFactory { }
    [ComImport, Guid("E195A699-7C96-4B48-B4C7-63D3B43C3155"), CoClass(typeof(WCSCatalogPathParserClass))] public interface WCSCatalogPathParser : esriSystem.IParseNameString { }
    [ComImport, Guid("41E1075D-43BC-4101-97BC-8E25EE8F0E48"), CoClass(typeof(WPSServerClass))] public interface WPSServer : Server.IServerObjectExtension { }
    /// <summary>
    /// This is a plain interface here, without the ComImport and CoClass marks that the host's
    /// GeoProcessor carries to let `new` create its COM class. It also declares only the few
    /// members that its callers use.
    /// </summary>
    public interface GeoProcessor
    {
        object Extent { get; set; }
        object ToolBox { get; set; }
        object outputCoordinateSystem { get; set; }
        string GetMessages(ref object severity);
        object Dissolve(object inFeatures, object outFeatureClass, object dissolveField, object statisticsFields, object multiPart);
        object CopyFeatures(object inFeatures, object outFeatureClass);
        object Identity(object inFeatures, object identityFeatures, object outFeatureClass, object joinAttributes, object clusterTolerance, object relationship);
    }
    public interface IEnumGPToolName
    {
        IGPToolName Next();
        void Reset();
    }
    public interface IEnumGPToolbox
    {
        IGPToolbox2 Next();
        void Reset();
    }
    public interface IEnumGPToolboxName
    {
        IGPToolboxName Next();
        void Reset();
    }
    public interface IGP3DObjectFeatureLayerType { }
    public interface IGPAnalysisCellSize { }
    public interface IGPAnalysisCellSizeType { }
    public interface IGPAnnoDomain { }
    public interface IGPAnnotationLayer { }
    public interface IGPAnnotationLayerType { }
    public interface IGPArcInfoItemDomain { }
    public interface IGPArealUnit { }
    public interface IGPArealUnitType { }
    public interface IGPBoolean
    {
        bool Value { get; set; }
    }
    public interface IGPBuildingDisciplineLayer { }
    public interface IGPBuildingDisciplineLayerType { }
    public interface IGPBuildingLayer { }
    public interface IGPBuildingLayerType { }
    public interface IGPBuildingSceneDisciplineLayer { }
    public interface IGPBuildingSceneDisciplineLayerType { }
    public interface IGPCalculatorExpressionType { }
    public interface IGPCatalogDynamicGroupLayer { }
    public interface IGPCatalogLayer { }
    public interface IGPCatalogLayerType { }
    public interface IGPCellSizeXY { }
    public interface IGPComHelper
    {
        IGPEnvironmentManager EnvironmentManager { get; }
    }
    public interface IGPCompositeLayer { }
    public interface IGPCompositeLayerType { }
    public interface IGPContainerSchema { }
    public interface IGPCoordinateSystem { }
    public interface IGPCoordinateSystemType { }
    public interface IGPCoverageDomain { }
    public interface IGPCoverageFeatureClassDomain { }
    public interface IGPCustomToolHelper { }
    public interface IGPDate
    {
        System.DateTime Value { get; set; }
    }
    public interface IGPDateType { }
    public interface IGPDefaultNameList { }
    public interface IGPDiagramLayer { }
    public interface IGPDiagramLayerType { }
    public interface IGPDimensionLayer { }
    public interface IGPDimensionLayerType { }
    /// <summary>
    /// This is empty here. The host's IGPDouble carries the double value as its Value property.
    /// </summary>
    public interface IGPDouble { }
    public interface IGPDoubleType { }
    public interface IGPElevationSurfaceLayer { }
    public interface IGPElevationSurfaceLayerType { }
    public interface IGPEnvelope { }
    public interface IGPEnvelopeType { }
    public interface IGPEnvironment { }
    /// <summary>
    /// This is empty here. The host's IGPEnvironmentManager lists its environments and finds one by
    /// name, for example through GetEnvironments and FindEnvironment.
    /// </summary>
    public interface IGPEnvironmentManager { }
    public interface IGPExtent { }
    public interface IGPExtentType { }
    public interface IGPFeatureClassDomain { }
    public interface IGPFeatureClassDomain2
    {
        int Count { get; }
        void AddType(Geometry.esriGeometryType Type);
        void DeleteType(Geometry.esriGeometryType Type);
        esriSystem.IArray MakeList(Geodatabase.IGPValue pValue);
        void SetIndexFilter(bool Filter, bool Type);
        bool FilterIndex { get; }
        bool FilterIndexType { get; }
        void SetHasMsFilter(bool Filter, bool IncludeHasMs);
        bool FilterHasMs { get; }
        bool IncludeHasMs { get; }
        void SetHasZsFilter(bool Filter, bool IncludeHasZs);
        bool FilterHasZs { get; }
        bool IncludeHasZs { get; }
        int FeatureTypeCount { get; }
        void AddFeatureType(Geodatabase.esriFeatureType Type);
        void DeleteFeatureType(Geodatabase.esriFeatureType Type);
        Geometry.esriGeometryType this[int Index] { get; }
    }
    public interface IGPFeatureLayer { }
    public interface IGPFeatureLayerType { }
    public interface IGPFeatureRecordSet { }
    public interface IGPFeatureRecordSetLayer { }
    public interface IGPFeatureRecordSetLayerType { }
    public interface IGPFeatureRecordSetType { }
    public interface IGPFeatureSchema { }
    public interface IGPFieldDomain { }
    public interface IGPFieldDomain2 { }
    public interface IGPFieldInfo2 { }
    public interface IGPFieldInfo3 { }
    public interface IGPFieldInfoDomain { }
    public interface IGPFieldInfoProperty { }
    public interface IGPFieldInfoProperty2 { }
    public interface IGPFieldInfoProperty3 { }
    public interface IGPFieldMap { }
    public interface IGPFieldMappingType { }
    public interface IGPGraphicsLayer { }
    public interface IGPGraphicsLayerType { }
    public interface IGPGroupLayer { }
    public interface IGPGroupLayerType { }
    public interface IGPINFOExpression { }
    public interface IGPINFOExpressionType { }
    public interface IGPKMLLayer { }
    public interface IGPKMLLayerType { }
    public interface IGPLasDatasetLayer { }
    public interface IGPLasDatasetLayerType { }
    public interface IGPLong
    {
        int Value { get; set; }
    }
    public interface IGPMDomain { }
    public interface IGPMDomainType { }
    public interface IGPMapDomain { }
    public interface IGPMeasureFieldsDomain { }
    public interface IGPMosaicLayer { }
    public interface IGPNetworkDatasetLayer { }
    public interface IGPNetworkDatasetLayerType { }
    public interface IGPNetworkTravelModeDomain { }
    public interface IGPNumericDomain { }
    public interface IGPParameter : IGPParameter3 { }
    public interface IGPParameter2
    {
        string Name { get; }
        string DisplayName { get; }
        esriGPParameterDirection Direction { get; }
        Geodatabase.IGPDataType DataType { get; }
        esriGPParameterType ParameterType { get; }
        esriSystem.IEnumBSTR ParameterDependencies { get; }
        Geodatabase.IGPDomain Domain { get; }
        bool Enabled { get; }
        Geodatabase.IGPValue Value { get; }
        esriSystem.UID ControlCLSID { get; }
        string DefaultEnvironmentName { get; }
        int DisplayOrder { get; }
        bool Altered { get; }
        bool HasBeenValidated { get; }
        string Category { get; }
        Geodatabase.IGPChoiceList ChoiceList { get; }
    }
    public interface IGPParameter3
    {
        string Name { get; }
        string DisplayName { get; }
        esriGPParameterDirection Direction { get; }
        Geodatabase.IGPDataType DataType { get; }
        esriGPParameterType ParameterType { get; }
        esriSystem.IEnumBSTR ParameterDependencies { get; }
        Geodatabase.IGPDomain Domain { get; }
        bool Enabled { get; }
        Geodatabase.IGPValue Value { get; }
        esriSystem.UID ControlCLSID { get; }
        string DefaultEnvironmentName { get; }
        int DisplayOrder { get; }
        bool Altered { get; }
        bool HasBeenValidated { get; }
        string Category { get; }
        Geodatabase.IGPChoiceList ChoiceList { get; }
        bool Managed { get; }
    }
    public interface IGPParameterEdit { }
    public interface IGPParameterInfo { }
    public interface IGPParcelLayer { }
    public interface IGPParcelLayerType { }
    public interface IGPParseString2
    {
        string CheckToken(string inChar, out bool pInQuote, out bool pTokenDone);
        void Initialize(string String, string separator);
        bool IsNextTokenQuoted();
        string NextSimpleToken();
        string NextToken();
    }
    public interface IGPPoint { }
    public interface IGPPoint2 { }
    public interface IGPPointType { }
    public interface IGPPolygon { }
    public interface IGPPolygon2 { }
    public interface IGPPolygonType { }
    public interface IGPQueryTableFieldsDomain { }
    public interface IGPQueryTableIDsDomain { }
    public interface IGPRAFieldDomain { }
    public interface IGPRandomNumberGenerator { }
    public interface IGPRasterCatalogLayer { }
    public interface IGPRasterCatalogLayerType { }
    public interface IGPRasterData { }
    public interface IGPRasterDataLayer { }
    public interface IGPRasterDataLayerType { }
    public interface IGPRasterDataType { }
    public interface IGPRasterGDBEnvCompressionType { }
    public interface IGPRasterGDBEnvPyramid4 { }
    public interface IGPRasterGDBEnvPyramidType { }
    public interface IGPRasterGDBEnvStatistics { }
    public interface IGPRasterGDBEnvStatisticsType { }
    public interface IGPRasterLayerType { }
    public interface IGPRasterSchema { }
    public interface IGPRecordSet { }
    public interface IGPRecordSet2
    {
        Geodatabase.IRecordSet RecordSet { get; set; }
        string OIDFieldName { get; set; }
        bool ExceededTransferLimit { get; set; }
    }
    public interface IGPRecordSetType { }
    public interface IGPSAGeoDataDomain { }
    public interface IGPSAGeoDataType { }
    public interface IGPSANeighborhoodDomain { }
    public interface IGPSARemapDomain { }
    public interface IGPSQLExpression { }
    public interface IGPSQLExpressionType { }
    public interface IGPSchema { }
    public interface IGPServerTrackCancel { }
    public interface IGPServerTrackCancel2
    {
        void Init(object pJobTracker);
        esriSystem.IJobMessages GetJobMessages();
    }
    public interface IGPSpatialReference { }
    public interface IGPSpatialReferenceType { }
    /// <summary>
    /// This adds nothing to IGPValue here. The host's IGPString also carries its text as a Value
    /// property.
    /// </summary>
    public interface IGPString : Geodatabase.IGPValue { }
    public interface IGPStringType { }
    public interface IGPSubtypeLayer { }
    public interface IGPSubtypeLayerType { }
    public interface IGPTableSchema { }
    public interface IGPTablesDomain { }
    public interface IGPTablesDomain2
    {
        bool HideJoinedLayers { get; set; }
    }
    public interface IGPTablesDomain3
    {
        bool HideJoinedLayers { get; set; }
        bool ShowOnlyStandaloneTables { get; set; }
    }
    public interface IGPTerrainLayer { }
    public interface IGPTerrainLayerType { }
    public interface IGPTest { }
    public interface IGPTimeUnit { }
    public interface IGPTimeUnitType { }
    public interface IGPTinLayer { }
    public interface IGPTinLayerType { }
    /// <summary>
    /// This declares only descriptive members here. The host's IGPTool also validates and executes
    /// the tool and reports whether it is licensed.
    /// </summary>
    public interface IGPTool
    {
        string Name { get; }
        string DisplayName { get; }
        string Description { get; }
        string ToolCategory { get; }
        esriGPToolType ToolType { get; }
        esriSystem.IArray ParameterInfo { get; }
        IGPToolbox2 Toolbox { get; }
    }
    public interface IGPToolInfo { }
    public interface IGPToolName
    {
        string DisplayName { get; }
    }
    /// <summary>
    /// This holds only two members here. The host's IGPToolbox also gives its alias, display name,
    /// path and tools, as IGPToolbox2 does in this file.
    /// </summary>
    public interface IGPToolbox
    {
        IEnumGPToolName ToolNames { get; }
        IGPTool OpenTool(string Name);
    }
    public interface IGPToolbox2
    {
        string Alias { get; }
        string DisplayName { get; }
        string PathName { get; }
        IGPTool OpenTool(string Name);
        IEnumGPTool Tools { get; }
    }
    public interface IGPToolboxEvents
    {
        void OnToolboxDeleted();
        void OnToolboxRenamed(string A_1, string A_2);
        void OnToolAdded(IGPTool A_1);
        void OnToolDeleted(IGPTool A_1);
        void OnToolStored(IGPTool A_1);
        void OnToolStateChanged(IGPTool A_1);
    }
    public interface IGPToolboxEvents2
    {
        void OnToolboxDisplayNameAltered(string A_1, string A_2);
    }
    public interface IGPToolboxEvents2_Event { }
    public interface IGPToolboxEvents_Event { }
    public interface IGPToolboxName
    {
        string PathName { get; }
    }
    public interface IGPTopologyLayer { }
    public interface IGPTopologyLayerType { }
    public interface IGPTraceNetworkLayer { }
    public interface IGPTraceNetworkLayerType { }
    public interface IGPType { }
    public interface IGPUnitDomain { }
    public interface IGPUtilityNetworkLayer { }
    public interface IGPUtilityNetworkLayerType { }
    public interface IGPVariant { }
    public interface IGPVoxelLayer { }
    public interface IGPVoxelLayerType { }
    public interface IGPXYDomainType { }
    public interface IGPZDomainType { }
    /// <summary>
    /// This declares only these four members here. The host's IGeoProcessor2 also has settings such
    /// as OverwriteOutput, AddOutputsToMap and TemporaryMapLayers, and it reads and sets
    /// environment values.
    /// </summary>
    public interface IGeoProcessor2
    {
        void AddToolbox(string toolbox);
        IGeoProcessorResult Execute(string Name, esriSystem.IVariantArray ipValues, esriSystem.ITrackCancel pTrackCancel);
        void RegisterGeoProcessorEvents(IGeoProcessorEvents events);
        void UnRegisterGeoProcessorEvents(IGeoProcessorEvents events);
    }
    /// <summary>
    /// This is empty here. The host's IGeoProcessorEvents gets calls before and after each tool
    /// runs, as each message is added, and when a toolbox changes.
    /// </summary>
    public interface IGeoProcessorEvents { }
    public interface IGeoProcessorResult : IGeoProcessorResult2 { }
    public interface IGeoProcessorResult2
    {
        string GetMapImageURL(esriSystem.ILongArray pParamIndexes, int Height, int Width, int resolution);
        object ReturnValue { get; }
        Geodatabase.IGPMessages GetResultMessages();
        int MessageCount { get; }
        string GetMessage(int Index);
        int GetSeverity(int Index);
        int GetReturnCode(int Index);
        string GetMessages(int severity);
        int MaxSeverity { get; }
        int OutputCount { get; }
        Geodatabase.IGPValue GetOutput(int Index);
        int InputCount { get; }
        Geodatabase.IGPValue GetInput(int Index);
        void Cancel();
    }
    [ComImport, Guid("6A1F0C52-3B7D-4E29-9C41-2D8E5F7A0B01"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IGeoProcessorSettings
    {
        bool TemporaryMapLayers { get; set; }
        bool AddOutputsToMap { get; set; }
        bool OverwriteOutput { get; set; }
    }
    public interface IGpDescribeField { }
    public interface IGpFieldInfoObject { }
    public interface IGpFieldMapObject { }
    public interface IGpFieldMappingsObject { }
    public interface IGpObjectArray { }
    public interface IGpPointObject { }
    public interface IGpPointObject2 { }
    public interface IGpRandomNumberGeneratorObject { }
    public interface IGpSpRefObject { }
    public interface IGpValueTableObject { }
    public interface IGpValueTableObject2 { }
    public interface IMdModelEvents
    {
        void OnBeginProcessExecution(IMdProcess A_1);
        void OnEndProcessExecution(IMdProcess A_1, Geodatabase.IGPMessages A_2);
        void OnProcessChanged(IMdProcess A_1);
    }
    public interface IMdModelEvents_Event { }
    public interface IMdParameter
    {
        Geodatabase.IGPValue Value { set; }
    }
    public interface IMdProcess { }
    public interface IToolboxWorkspace
    {
        IEnumGPToolboxName ToolboxNames { get; }
        IEnumGPToolbox Toolboxes { get; }
        IGPToolbox OpenToolbox(string Name);
    }
    public interface IToolboxWorkspaceExtension { }
    public interface IToolboxWorkspaceFactory { }
    public interface IWPSServer { }
    /// <summary>
    /// This has no members here, so its only value is the default zero. The host's enum names its
    /// split rules.
    /// </summary>
    public enum esriGPFieldInfoSplitRule {  }
    /// <summary>
    /// This has no members here, so its only value is the default zero. The host's enum names its
    /// merge rules, such as first, last, join, sum, mean, minimum and maximum.
    /// </summary>
    public enum esriGPFieldMapMergeRule {  }
    public delegate void IGPToolboxEvents2_OnToolboxDisplayNameAlteredEventHandler(string A_1, string A_2);
    public delegate void IGPToolboxEvents_OnToolAddedEventHandler(IGPTool A_1);
    public delegate void IGPToolboxEvents_OnToolDeletedEventHandler(IGPTool A_1);
    public delegate void IGPToolboxEvents_OnToolStateChangedEventHandler(IGPTool A_1);
    public delegate void IGPToolboxEvents_OnToolStoredEventHandler(IGPTool A_1);
    public delegate void IGPToolboxEvents_OnToolboxDeletedEventHandler();
    public delegate void IGPToolboxEvents_OnToolboxRenamedEventHandler(string A_1, string A_2);
    public delegate void IMdModelEvents_OnBeginProcessExecutionEventHandler(IMdProcess A_1);
    public delegate void IMdModelEvents_OnEndProcessExecutionEventHandler(IMdProcess A_1, Geodatabase.IGPMessages A_2);
    public delegate void IMdModelEvents_OnProcessChangedEventHandler(IMdProcess A_1);
}
