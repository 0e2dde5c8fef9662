// Stand-in for the host's LocationUI library: the page extension that an XY event layer carries for its
// context menu; the stand-in has no such menu, so it holds nothing.
namespace ESRI.ArcGIS.LocationUI
{
    public class XYDataSourcePageExtension { }
}
