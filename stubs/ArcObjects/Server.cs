// Stand-in for the host's Server library: the names that the host declarations and their callers use.
namespace ESRI.ArcGIS.Server
{
    public interface IServerObject { }
    public interface IServerObjectAdmin { IEnumServerDirectory GetServerDirectories(); Server.IEnumServerObjectConfiguration GetConfigurations(); }
    public interface IServerObjectConfiguration { string TypeName { get; } string Name { get; } }
    public interface IServerObjectExtension { }
    public interface IServerObjectHelper { }
    public interface IServerDirectory { }
    public interface IServerDirectory2 { esriServerDirectoryType Type { get; } string Path { get; } string URL { get; } }
    public interface IEnumServerDirectory { void Reset(); Server.IServerDirectory Next(); }
    public interface IEnumServerObjectConfiguration { void Reset(); Server.IServerObjectConfiguration Next(); }
    public interface IServerObjectConfiguration5 { int MinInstances { get; } int MaxInstances { get; } int UsageTimeout { get; } int WaitTimeout { get; } int IdleTimeout { get; } string TargetCluster { get; } esriSystem.IPropertySet Properties { get; } }
    public enum esriServerDirectoryType { esriSDTGeneral, esriSDTCache, esriSDTOutput, esriSDTJobs, esriSDTSystem }
}
