// Stand-in for the host's DataSourcesRaster library: the names that the host declarations and their callers use.
namespace ESRI.ArcGIS.DataSourcesRaster
{
    public interface IFunctionRasterDataset { }
    public interface IRasterFunction { }
    public interface IRasterFunctionArguments { }
}
