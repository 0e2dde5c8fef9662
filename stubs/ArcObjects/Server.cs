// Stand-in for the host's Server library: the names that the host declarations and their callers use.
namespace ESRI.ArcGIS.Server
{
    public interface IServerObject { }
    public interface IServerObjectAdmin { }
    public interface IServerObjectConfiguration { }
    public interface IServerObjectExtension { }
    public interface IServerObjectHelper { }
}
