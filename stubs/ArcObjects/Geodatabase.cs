// Stand-in for the host's Geodatabase library: the names that the host declarations and their callers use.
namespace ESRI.ArcGIS.Geodatabase
{
    public interface IClass { }
    public interface ICursor { }
    public interface IDEBrowseOptions { }
    public interface IDEDatasetType { }
    public interface IDEGeoDataset { }
    public interface IDEGeoDatasetType { }
    public interface IDETable { }
    public interface IDEWorkspace { }
    public interface IDataElement { }
    public interface IDataElementType { }
    public interface IDataset { }
    public interface IDatasetName { }
    public interface IDifferenceCursor { }
    public interface IEnumGPName { }
    public interface IEnumGPValue { }
    public interface IFIDSet { }
    public interface IFeatureClass { }
    public interface IFeatureCursor { }
    public interface IField { }
    public interface IFields { }
    public interface IGPChoiceList { }
    public interface IGPCodedValueDomain { }
    public interface IGPDataType { }
    public interface IGPDescribe { }
    public interface IGPDomain { }
    public interface IGPMessage { }
    public interface IGPMessageManager { }
    public interface IGPMessages { }
    public interface IGPMessagesCallback { }
    public interface IGPName { }
    public interface IGPToolTip { }
    public interface IGPValue
    {
        string GetAsText();
        IGPMessage SetAsText(string text);
        bool IsEmpty();
        void Empty();
    }
    public interface IGPVariable { }
    public interface IGeometryDef { }
    public interface IGxFilterInfo { }
    public interface IIndexes { }
    public interface IQueryFilter { }
    public interface IRaster { }
    public interface IRasterDataset { }
    public interface IRecordSet { }
    public interface IRow { }
    public interface IRowBuffer { }
    public interface ISelectionSet { }
    public interface ITable { }
    public interface ITin { }
    public interface ITopology { }
    public interface ITopologyRule { }
    public interface IVersion { }
    public interface IWorkspace { }
    public interface IWorkspaceDataElements { }
    public interface IWorkspaceEdit { }
    public interface IWorkspaceEditEvents { }
    public interface IWorkspaceExtension { }
    public interface IWorkspaceExtensionControl { }
    public interface IWorkspaceFactory { }
    public interface IWorkspaceFactory2
    {
        IWorkspace Open(esriSystem.IPropertySet ConnectionProperties, int hWnd);
        IWorkspace OpenFromFile(string fileName, int hWnd);
        IWorkspaceName Create(string parentDirectory, string Name, esriSystem.IPropertySet ConnectionProperties, int hWnd);
        bool ContainsWorkspace(string parentDirectory, esriSystem.IFileNames fileNames);
        IWorkspaceName GetWorkspaceName(string parentDirectory, esriSystem.IFileNames fileNames);
        esriSystem.UID GetClassID();
        bool IsWorkspace(string fileName);
        esriSystem.IPropertySet ReadConnectionPropertiesFromFile(string fileName);
        string get_WorkspaceDescription(bool plural);
        esriWorkspaceType WorkspaceType { get; }
        bool Copy(IWorkspaceName WorkspaceName, string destinationFolder, out IWorkspaceName workspaceNameCopy);
        bool Move(IWorkspaceName WorkspaceName, string destinationFolder);
    }
    public interface IWorkspaceHelper { }
    public interface IWorkspaceName { }
    public enum esriDatasetType { esriDTTable, esriDTFeatureClass, esriDTFeatureDataset, esriDTAny, esriDTToolbox }
    public enum esriDifferenceType {  }
    public enum esriFeatureType { esriFTSimple, esriFTAnnotation, esriFTCoverageAnnotation, esriFTDimension, esriFTSimpleEdge, esriFTSimpleJunction, esriFTComplexEdge, esriFTComplexJunction }
    public enum esriFieldType { esriFieldTypeOID, esriFieldTypeGeometry, esriFieldTypeGlobalID, esriFieldTypeInteger, esriFieldTypeDate, esriFieldTypeSmallInteger, esriFieldTypeSingle, esriFieldTypeDouble, esriFieldTypeBlob, esriFieldTypeRaster, esriFieldTypeString, esriFieldTypeGUID }
    public enum esriGPMessageType { esriGPMessageTypeEmpty }
    public enum esriMetadataSyncAction {  }
    public enum esriNetworkTravelModeUnitsDomainType {  }
    public enum esriTopologyRuleType {  }
    public enum esriWorkspaceType {  }
}
