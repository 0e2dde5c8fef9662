// Stand-in for the host's Carto library: the names that the host declarations and their callers use.
namespace ESRI.ArcGIS.Carto
{
    public interface IActiveView { }
    public interface IBasicMap { }
    public interface IEditResults { }
    public interface IItemInfo { }
    public interface IMap { }
    public interface IMapDocument { }
    public interface IThumbnailInfo { }
    public interface ITileCacheInfo { }
    public enum esriSelectionResultEnum { esriSelectionResultNew }
}
