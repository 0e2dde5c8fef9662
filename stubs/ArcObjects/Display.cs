// Stand-in for the host's Display library: the names that the host declarations and their callers use.
namespace ESRI.ArcGIS.Display
{
    public interface ILineSymbol { }
    public interface IRgbColor { }
    public interface ISimpleFillSymbol { }
    public enum esriSimpleFillStyle { esriSFSBackwardDiagonal, esriSFSNull, esriSFSSolid }
}
