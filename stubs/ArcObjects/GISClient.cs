// Stand-in for the host's GISClient library: the names that the host declarations and their callers use.
namespace ESRI.ArcGIS.GISClient
{
    public interface IAGSServerConnectionName { esriSystem.IPropertySet ConnectionProperties { get; } }
    public interface IAGSEnumServerObjectName { void Reset(); GISClient.IAGSServerObjectName Next(); }
    public interface IAGSServerConnection { }
    public interface IIMSFeatureClass { }
    public interface IAGSServerConnection4 { GISClient.IAGSEnumServerObjectName get_ServerObjectNamesEx(string folderName); esriSystem.IEnumBSTR GetFolders(object p0); }
    public interface IAGSServerConnectionAdmin { Server.IServerObjectAdmin ServerObjectAdmin { get; } }
    public interface IAGSServerConnectionName3 { GISClient.esriAGSConnectionMode ConnectionMode { get; } GISClient.esriAGSServerType ServerType { get; } }
    public interface IAGSServerObjectName { string Type { get; } string Name { get; } }
    public enum esriAGSConnectionMode { esriAGSConnectionModePublisher, esriAGSConnectionModeAdmin }
    public enum esriAGSServerType { esriAGSServerTypeUnknown, esriAGSServerTypeGISServer }
}
