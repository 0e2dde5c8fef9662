// Stand-in for the host's catalog item of a geoprocessing tool, built with 025 because it names 025's tool type.
namespace ESRI.ArcGIS.Catalog
{
    public interface IGxGPTool { Geoprocessing.IGPTool Tool { get; } }
}
