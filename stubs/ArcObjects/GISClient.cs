// Stand-in for the host's GISClient library: the names that the host declarations and their callers use.
namespace ESRI.ArcGIS.GISClient
{
    public interface IAGSServerConnectionName { }
}
