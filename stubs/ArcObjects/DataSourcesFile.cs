// Stand-in for the host's DataSourcesFile library: the names that the host declarations and their callers use.
namespace ESRI.ArcGIS.DataSourcesFile
{
    public interface IGPFieldInfo { }
    public interface IGPFieldInfoType { }
    public interface IGPLayer { }
    public interface IGPLayerType { }
    public interface IGPTableView
    {
        string NameString { get; set; }
        IGPFieldInfo FieldInfo { get; set; }
        string WhereClause { get; set; }
        int LayerID { get; set; }
        Geodatabase.IFIDSet FIDSet { get; set; }
        string MapName { get; set; }
        string DisplayName { get; set; }
        void AddToFIDSet(int oid);
    }
    public interface IGPTableViewType { }
    public enum esriArcInfoItemType {  }
    public enum esriCoverageFeatureClassType {  }
    public enum esriFeatureClassTopology {  }
}
