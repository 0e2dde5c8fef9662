// Stand-in for the host's Geometry library: the names that the host declarations and their callers use.
namespace ESRI.ArcGIS.Geometry
{
    public interface ICompositeGeoTransformation { }
    public interface IEnvelope { }
    public interface IGeoTransformation { }
    public interface IGeodataXform { }
    public interface IGeometry { }
    public interface IPoint { }
    public interface IPolygon { }
    public interface ISpatialReference { }
    public enum esriGeometryType { esriGeometryPolyline, esriGeometryPoint, esriGeometryMultipoint, esriGeometryPolygon, esriGeometryLine, esriGeometryPath, esriGeometryBezier3Curve, esriGeometryEllipticArc, esriGeometryCircularArc, esriGeometryEnvelope, esriGeometryRing, esriGeometryBag, esriGeometryMultiPatch }
}
