// Stand-in for the host's Server library: the names that the host declarations and their callers use.
namespace ESRI.ArcGIS.Server
{
    public interface IServerObject { }
    /// <summary>
    /// The host's IServerObjectAdmin has more members than these five, among them ones that start,
    /// stop and delete configurations.
    /// </summary>
    public interface IServerObjectAdmin { IEnumServerDirectory GetServerDirectories(); Server.IEnumServerObjectConfiguration GetConfigurations(); IServerObjectConfiguration CreateConfiguration(); void AddConfiguration(IServerObjectConfiguration config); void UpdateConfiguration(IServerObjectConfiguration config); }
    public interface IServerObjectConfiguration { string TypeName { get; set; } string Name { get; set; } }
    public interface IServerObjectExtension { }
    public interface IServerObjectHelper { }
    public interface IServerDirectory { }
    public interface IServerDirectory2 { esriServerDirectoryType Type { get; } string Path { get; } string URL { get; } }
    public interface IEnumServerDirectory { void Reset(); Server.IServerDirectory Next(); }
    public interface IEnumServerObjectConfiguration { void Reset(); Server.IServerObjectConfiguration Next(); }
    public interface IServerObjectConfiguration5 : IServerObjectConfiguration { int MinInstances { get; set; } int MaxInstances { get; set; } int UsageTimeout { get; set; } int WaitTimeout { get; set; } int IdleTimeout { get; set; } string TargetCluster { get; set; } esriSystem.IPropertySet Properties { get; set; } }
    public enum esriServerDirectoryType { esriSDTGeneral, esriSDTCache, esriSDTOutput, esriSDTJobs, esriSDTSystem }
}
