// Stand-in for the host's GeoAnalyst library: the names that the host declarations and their callers use.
namespace ESRI.ArcGIS.GeoAnalyst
{
    public enum esriRasterNeighborhoodEnum {  }
}
