// Stand-in for the host's Location library: the names that the program's code uses.
namespace ESRI.ArcGIS.Location
{
    public interface IRouteEventSource { }
}
