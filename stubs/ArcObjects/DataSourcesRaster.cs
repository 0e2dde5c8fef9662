// Stand-in for the host's DataSourcesRaster library: the names that the host declarations and their callers use.
namespace ESRI.ArcGIS.DataSourcesRaster
{
    public interface IFunctionRasterDataset { }
    public interface IRasterFunction { }
    public interface IRasterFunctionArguments { }
    public interface IRasterCatalogTable { Geodatabase.ITable Table { get; set; } void Update(); }
    /// <summary>A raster catalog read from a table of rasters; the stand-in keeps the table it is given.</summary>
    public class RasterCatalogTableClass : IRasterCatalogTable
    {
        public Geodatabase.ITable Table { get; set; }
        public void Update() { }
    }
}
