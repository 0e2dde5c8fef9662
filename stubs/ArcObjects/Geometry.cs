// Stand-in for the host's Geometry library: the names that the host declarations and their callers use.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.Geometry
{
    /// <summary>
    /// Geometries keep their points as lists in parts, and envelopes, relations, overlays and the
    /// text form in GeometryText are all worked out from those points and the segments between
    /// them, with one shared plane for every spatial reference.
    /// </summary>
    public interface ICompositeGeoTransformation { }
    public interface IEnvelope : IGeometry
    {
        double XMin { get; set; }
        double YMin { get; set; }
        double XMax { get; set; }
        double YMax { get; set; }
        double Width { get; set; }
        double Height { get; set; }
        IPoint UpperLeft { get; }
        IPoint LowerRight { get; }
        void CenterAt(IPoint p);
    }
    public interface IGeoTransformation { }
    public interface IGeodataXform { }
    public interface IGeometry
    {
        esriGeometryType GeometryType { get; }
        ISpatialReference SpatialReference { get; set; }
        IEnvelope Envelope { get; }
        bool IsEmpty { get; }
        void Project(ISpatialReference newReferenceSystem);
    }
    public interface IPoint : IGeometry { double X { get; set; } double Y { get; set; } void PutCoords(double xMin, double yMin); }
    public interface IPolygon : IGeometry { }
    public interface ISpatialReference { string Name { get; } void GetDomain(out double dblXMin, out double dblXMax, out double dblYMin, out double dblYMax); }
    public enum esriGeometryType { esriGeometryPolyline, esriGeometryPoint, esriGeometryMultipoint, esriGeometryPolygon, esriGeometryLine, esriGeometryPath, esriGeometryBezier3Curve, esriGeometryEllipticArc, esriGeometryCircularArc, esriGeometryEnvelope, esriGeometryRing, esriGeometryBag, esriGeometryMultiPatch }
    public interface IPolyline : IGeometry { }
    public interface IPath : IGeometry { }
    public interface IRing : IGeometry { void SetEmpty(); }
    public interface IGeometryBag : IGeometry { }
    public interface IGeometryCollection
    {
        int GeometryCount { get; }
        IGeometry get_Geometry(int Index);
        void AddGeometry(IGeometry inGeometry, ref object before, ref object after);
    }
    public interface IPointCollection
    {
        int PointCount { get; }
        IPoint get_Point(int i);
        void AddPointCollection(IPointCollection newPoints);
    }
    public interface ISegmentCollection { void SetRectangle(IEnvelope inEnvelope); int SegmentCount { get; } ISegment Segment(int Index); void AddSegment(ISegment inSegment, ref object before, ref object after); }
    public interface ITopologicalOperator
    {
        IGeometry Intersect(IGeometry other, esriGeometryDimension resultDimension);
        IGeometry Difference(IGeometry other);
        void ConstructUnion(Geometry.IEnumGeometry pEnumGeo);
        IGeometry Buffer(double distance);
        void Simplify();
    }
    public interface IRelationalOperator
    {
        bool Contains(IGeometry other);
        bool Disjoint(IGeometry other);
        bool Equals(IGeometry other);
        bool Within(Geometry.IEnvelope m_ipLOIEnvelope);
    }
    public enum esriGeometryDimension { esriGeometry0Dimension = 1, esriGeometry1Dimension = 2, esriGeometry2Dimension = 4 }

    /// <summary>A spatial reference known by its name only; this stand-in has one plane for all data.</summary>
    public class NamedSpatialReference : ISpatialReference
    {
        /// <summary>
        /// The domain is always ±1e9 on both axes here, whatever the name; in ArcObjects the domain
        /// comes from the spatial reference itself.
        /// </summary>
        public void GetDomain(out double xMin, out double xMax, out double yMin, out double yMax) { xMin = yMin = -1e9; xMax = yMax = 1e9; }
        public NamedSpatialReference(string name) { Name = name; }
        public string Name { get; }
    }

    /// <summary>
    /// What the stand-in geometries share: their vertices in parts (a part of an area is a closed ring), the
    /// envelope, copies, and the relations and overlays worked out on those vertices and segments.
    /// </summary>
    public abstract class GeometryStandIn : IGeometry, IClone, IRelationalOperator, ITopologicalOperator
    {
        /// <summary>
        /// Throws here, whereas ArcObjects returns the polygon that lies within the given distance
        /// of the geometry.
        /// </summary>
        public IGeometry Buffer(double distance) { throw new NotSupportedException("Buffer"); }
        public bool Within(IEnvelope env) { return Vertices.All(v => v.X >= env.XMin && v.X <= env.XMax && v.Y >= env.YMin && v.Y <= env.YMax); }
        /// <summary>
        /// Does nothing here; in ArcObjects Simplify corrects the geometry, such as ring
        /// orientation and self-intersections.
        /// </summary>
        public void Simplify() { }
        /// <summary>The areas of the bag's geometries, one ring each (overlapping areas are not merged).</summary>
        public void ConstructUnion(IEnumGeometry geometries)
        {
            foreach (GeometryStandIn g in ((GeometryCollectionStandIn)geometries).Members)
                foreach (Part p in g.Parts().Where(p => p.Area))
                    ((GeometryCollectionStandIn)this).Members.Add(new RingClass(p.P.Select(q => (PointClass)q.Copy())));
        }
        internal struct Part { public List<PointClass> P; public bool Area; }
        internal abstract IEnumerable<Part> Parts();
        internal abstract GeometryStandIn Copy();

        public abstract esriGeometryType GeometryType { get; }
        public ISpatialReference SpatialReference { get; set; }
        public bool IsEmpty => !Vertices.Any();
        /// <summary>Coordinates stay as they are: all data of this stand-in shares one plane.</summary>
        public void Project(ISpatialReference newReferenceSystem) { SpatialReference = newReferenceSystem; }

        internal IEnumerable<PointClass> Vertices => Parts().SelectMany(p => p.P);
        internal IEnumerable<PointClass[]> Segments()
        {
            foreach (Part p in Parts())
            {
                for (int i = 0; i + 1 < p.P.Count; i++)
                    yield return new[] { p.P[i], p.P[i + 1] };
                if (p.Area && p.P.Count > 2 && !p.P[0].Same(p.P[p.P.Count - 1]))
                    yield return new[] { p.P[p.P.Count - 1], p.P[0] };
            }
        }

        public IEnvelope Envelope
        {
            get
            {
                EnvelopeClass e = new EnvelopeClass { SpatialReference = SpatialReference };
                if (!IsEmpty)
                {
                    e.XMin = Vertices.Min(v => v.X); e.XMax = Vertices.Max(v => v.X);
                    e.YMin = Vertices.Min(v => v.Y); e.YMax = Vertices.Max(v => v.Y);
                }
                return e;
            }
        }

        public IClone Clone() { GeometryStandIn g = Copy(); g.SpatialReference = SpatialReference; return g; }
        /// <summary>
        /// Throws here; in ArcObjects Assign copies the other object's properties into this one.
        /// </summary>
        public void Assign(IClone src) { throw new NotSupportedException(); }
        public bool IsEqual(IClone other) { return Equals(other as IGeometry); }
        public bool IsIdentical(IClone other) { return ReferenceEquals(this, other); }

        /// <summary>Inside an area of this geometry, or on one of its segments or points.</summary>
        internal bool Covers(PointClass q)
        {
            if (Distance(q.X, q.Y) < 1e-9) return true;
            return false;
        }

        /// <summary>Distance from a point to this geometry; 0 inside one of its areas.</summary>
        internal double Distance(double x, double y)
        {
            bool inside = false;
            foreach (Part p in Parts().Where(p => p.Area))
                for (int i = 0, j = p.P.Count - 1; i < p.P.Count; j = i++)
                    if ((p.P[i].Y > y) != (p.P[j].Y > y) && x < (p.P[j].X - p.P[i].X) * (y - p.P[i].Y) / (p.P[j].Y - p.P[i].Y) + p.P[i].X)
                        inside = !inside;
            if (inside) return 0;
            double d = double.MaxValue;
            foreach (PointClass v in Vertices) d = Math.Min(d, Math.Sqrt((v.X - x) * (v.X - x) + (v.Y - y) * (v.Y - y)));
            foreach (PointClass[] s in Segments())
            {
                double dx = s[1].X - s[0].X, dy = s[1].Y - s[0].Y, len = dx * dx + dy * dy;
                double t = len == 0 ? 0 : Math.Max(0, Math.Min(1, ((x - s[0].X) * dx + (y - s[0].Y) * dy) / len));
                double px = s[0].X + t * dx - x, py = s[0].Y + t * dy - y;
                d = Math.Min(d, Math.Sqrt(px * px + py * py));
            }
            return d;
        }

        private static bool Cross(PointClass[] a, PointClass[] b)
        {
            Func<PointClass, PointClass, PointClass, double> o = (p, q, r) => (q.X - p.X) * (r.Y - p.Y) - (q.Y - p.Y) * (r.X - p.X);
            double d1 = o(a[0], a[1], b[0]), d2 = o(a[0], a[1], b[1]), d3 = o(b[0], b[1], a[0]), d4 = o(b[0], b[1], a[1]);
            return ((d1 > 0) != (d2 > 0) || d1 == 0 || d2 == 0) && ((d3 > 0) != (d4 > 0) || d3 == 0 || d4 == 0)
                && Math.Max(a[0].X, a[1].X) >= Math.Min(b[0].X, b[1].X) && Math.Max(b[0].X, b[1].X) >= Math.Min(a[0].X, a[1].X)
                && Math.Max(a[0].Y, a[1].Y) >= Math.Min(b[0].Y, b[1].Y) && Math.Max(b[0].Y, b[1].Y) >= Math.Min(a[0].Y, a[1].Y);
        }

        public bool Disjoint(IGeometry other)
        {
            GeometryStandIn g = (GeometryStandIn)other;
            if (Vertices.Any(g.Covers) || g.Vertices.Any(Covers)) return false;
            return !Segments().Any(a => g.Segments().Any(b => Cross(a, b)));
        }

        public bool Contains(IGeometry other)
        {
            GeometryStandIn g = (GeometryStandIn)other;
            // Only the other geometry's vertices are tested here, so a segment that leaves a
            // concave area between two covered vertices still counts as contained; ArcObjects
            // tests the whole geometry.
            return !g.IsEmpty && g.Vertices.All(Covers);
        }

        public bool Equals(IGeometry other)
        {
            GeometryStandIn g = other as GeometryStandIn;
            // Compares vertex by vertex in stored order here, so the same shape with another start
            // point or direction is not equal; ArcObjects compares the point sets.
            return g != null && g.GeometryType == GeometryType && g.Vertices.Count() == Vertices.Count()
                && g.Vertices.Zip(Vertices, (a, b) => a.Same(b)).All(x => x);
        }

        private bool SharesSegment(PointClass[] s)
        {
            return Segments().Any(t => (t[0].Same(s[0]) && t[1].Same(s[1])) || (t[0].Same(s[1]) && t[1].Same(s[0])));
        }

        /// <summary>Points: the point when both are equal. Lines and areas: the segments both share, as a polyline.</summary>
        public IGeometry Intersect(IGeometry other, esriGeometryDimension resultDimension)
        {
            GeometryStandIn g = (GeometryStandIn)other;
            if (resultDimension == esriGeometryDimension.esriGeometry0Dimension)
                return Equals(other) ? Clone() as IGeometry : new PointClass { SpatialReference = SpatialReference };
            // For a result dimension above 0 this gives a polyline of the segments both share end
            // to end, whereas ArcObjects returns the overlapping geometry in the asked dimension,
            // such as a polygon for two overlapping areas.
            return SegmentLine(Segments().Where(g.SharesSegment));
        }

        /// <summary>The segments of this geometry that the other does not have, one path each.</summary>
        public IGeometry Difference(IGeometry other)
        {
            GeometryStandIn g = (GeometryStandIn)other;
            if (GeometryType == esriGeometryType.esriGeometryPoint)
                return g.Covers((PointClass)this) ? new PointClass { SpatialReference = SpatialReference } : Clone() as IGeometry;
            // Always a polyline here, even for areas, and a segment that only partly overlaps the
            // other is kept whole; ArcObjects returns the same kind of geometry with the overlap
            // cut away.
            return SegmentLine(Segments().Where(s => !g.SharesSegment(s)));
        }

        private PolylineClass SegmentLine(IEnumerable<PointClass[]> segments)
        {
            PolylineClass line = new PolylineClass { SpatialReference = SpatialReference };
            foreach (PointClass[] s in segments)
                line.Members.Add(new PathClass(s.Select(p => (PointClass)p.Clone())));
            return line;
        }
    }

    public class PointClass : GeometryStandIn, IPoint
    {
        public void PutCoords(double x, double y) { X = x; Y = y; }
        public double X { get; set; }
        public double Y { get; set; }
        public override esriGeometryType GeometryType => esriGeometryType.esriGeometryPoint;
        internal override IEnumerable<Part> Parts() { yield return new Part { P = new List<PointClass> { this } }; }
        internal override GeometryStandIn Copy() { return new PointClass { X = X, Y = Y }; }
        internal bool Same(PointClass p) { return Math.Abs(p.X - X) < 1e-9 && Math.Abs(p.Y - Y) < 1e-9; }
    }

    public class EnvelopeClass : GeometryStandIn, IEnvelope
    {
        public double XMin { get; set; }
        public double YMin { get; set; }
        public double XMax { get; set; }
        public double YMax { get; set; }
        public double Width { get { return XMax - XMin; } set { XMax = XMin + value; } }
        public double Height { get { return YMax - YMin; } set { YMax = YMin + value; } }
        public IPoint UpperLeft => new PointClass { X = XMin, Y = YMax, SpatialReference = SpatialReference };
        public IPoint LowerRight => new PointClass { X = XMax, Y = YMin, SpatialReference = SpatialReference };
        public void CenterAt(IPoint p)
        {
            double w = Width, h = Height;
            XMin = p.X - w / 2; XMax = XMin + w; YMin = p.Y - h / 2; YMax = YMin + h;
        }
        public override esriGeometryType GeometryType => esriGeometryType.esriGeometryEnvelope;
        /// <summary>
        /// The four corners are always yielded, so an envelope is never empty here and a new one is
        /// a box of zero size at 0,0; in ArcObjects a new envelope is empty until its bounds are
        /// set.
        /// </summary>
        internal override IEnumerable<Part> Parts()
        {
            yield return new Part { Area = true, P = new List<PointClass> { new PointClass { X = XMin, Y = YMin }, new PointClass { X = XMin, Y = YMax }, new PointClass { X = XMax, Y = YMax }, new PointClass { X = XMax, Y = YMin } } };
        }
        internal override GeometryStandIn Copy() { return new EnvelopeClass { XMin = XMin, YMin = YMin, XMax = XMax, YMax = YMax }; }
    }

    /// <summary>A path or ring: one run of points.</summary>
    public abstract class PointRunStandIn : GeometryStandIn, IPointCollection
    {
        internal readonly List<PointClass> Points = new List<PointClass>();
        public int PointCount => Points.Count;
        public IPoint get_Point(int i) { return Points[i]; }
        public void AddPointCollection(IPointCollection newPoints)
        {
            for (int i = 0; i < newPoints.PointCount; i++)
                Points.Add((PointClass)((PointClass)newPoints.get_Point(i)).Clone());
        }
    }

    public class PathClass : PointRunStandIn, IPath
    {
        public PathClass() { }
        internal PathClass(IEnumerable<PointClass> points) { Points.AddRange(points); }
        public override esriGeometryType GeometryType => esriGeometryType.esriGeometryPath;
        internal override IEnumerable<Part> Parts() { yield return new Part { P = Points }; }
        internal override GeometryStandIn Copy() { return new PathClass(Points.Select(p => (PointClass)p.Copy())); }
    }

    public class RingClass : PointRunStandIn, IRing
    {
        public void SetEmpty() { Points.Clear(); }
        public RingClass() { }
        internal RingClass(IEnumerable<PointClass> points) { Points.AddRange(points); }
        public override esriGeometryType GeometryType => esriGeometryType.esriGeometryRing;
        internal override IEnumerable<Part> Parts() { yield return new Part { P = Points, Area = true }; }
        internal override GeometryStandIn Copy() { return new RingClass(Points.Select(p => (PointClass)p.Copy())); }
    }

    /// <summary>A geometry made of other geometries: the paths of a polyline, the rings of a polygon, a bag.</summary>
    public abstract class GeometryCollectionStandIn : GeometryStandIn, IGeometryCollection
    {
        internal readonly List<IGeometry> Members = new List<IGeometry>();
        public int GeometryCount => Members.Count;
        public IGeometry get_Geometry(int Index) { return Members[Index]; }
        /// <summary>Inserted before the index 'before', or after the index 'after', or at the end.</summary>
        public void AddGeometry(IGeometry inGeometry, ref object before, ref object after)
        {
            if (before is int b) Members.Insert(b, inGeometry);
            else if (after is int a) Members.Insert(a + 1, inGeometry);
            else Members.Add(inGeometry);
        }
        internal override IEnumerable<Part> Parts() { return Members.Cast<GeometryStandIn>().SelectMany(m => m.Parts()); }
        internal T CopyTo<T>(T copy) where T : GeometryCollectionStandIn
        {
            copy.Members.AddRange(Members.Select(m => (IGeometry)((IClone)m).Clone()));
            return copy;
        }
        public int SegmentCount => Segments().Count();
        public ISegment Segment(int Index) { PointClass[] s = Segments().ElementAt(Index); return new LineClass { FromPoint = s[0], ToPoint = s[1] }; }
        /// <summary>The segment becomes a path of its own, at the end.</summary>
        public void AddSegment(ISegment inSegment, ref object before, ref object after) { Members.Add(new PathClass(((GeometryStandIn)inSegment).Vertices.Select(p => (PointClass)p.Copy()))); }
    }

    public class PolylineClass : GeometryCollectionStandIn, Polyline, ISegmentCollection, IPolyline
    {
        public override esriGeometryType GeometryType => esriGeometryType.esriGeometryPolyline;
        internal override GeometryStandIn Copy() { return CopyTo(new PolylineClass()); }
        public void SetRectangle(IEnvelope inEnvelope) { Members.Clear(); Members.Add(new PathClass(((EnvelopeClass)inEnvelope).Parts().First().P)); }
    }

    public class PolygonClass : GeometryCollectionStandIn, Polygon, IPolygon, ISegmentCollection
    {
        public override esriGeometryType GeometryType => esriGeometryType.esriGeometryPolygon;
        internal override GeometryStandIn Copy() { return CopyTo(new PolygonClass()); }
        /// <summary>Adds the point to the last ring, starting one when there is none.</summary>
        public void AddPoint(IPoint inPoint, ref object before, ref object after)
        {
            // The before and after arguments are ignored here; ArcObjects places the point before
            // or after the given index.
            if (Members.Count == 0) Members.Add(new RingClass());
            ((RingClass)Members[Members.Count - 1]).Points.Add(new PointClass { X = inPoint.X, Y = inPoint.Y });
        }
        public void SetRectangle(IEnvelope inEnvelope)
        {
            Members.Clear();
            Members.Add(new RingClass(((EnvelopeClass)inEnvelope).Parts().First().P));
        }
    }

    public class GeometryBagClass : GeometryCollectionStandIn, IGeometryBag, IEnumGeometry
    {
        public override esriGeometryType GeometryType => esriGeometryType.esriGeometryBag;
        internal override GeometryStandIn Copy() { return CopyTo(new GeometryBagClass()); }
    }

    /// <summary>
    /// Geometries as the stand-in's data files write them: "POINT (x y)", "POLYLINE ((x y, x y), (...))",
    /// "POLYGON ((x y, x y, x y), (...))".
    /// </summary>
    public static class GeometryText
    {
        public static IGeometry Parse(string text, ISpatialReference spatialReference)
        {
            if (string.IsNullOrWhiteSpace(text)) return null;
            string kind = text.Substring(0, text.IndexOf('(')).Trim().ToUpperInvariant();
            List<List<PointClass>> runs = Regex.Matches(text, @"\(([^()]*)\)").Cast<Match>()
                .Select(m => m.Groups[1].Value.Split(',').Select(xy => xy.Trim().Split(' '))
                    .Select(c => new PointClass { X = double.Parse(c[0], CultureInfo.InvariantCulture), Y = double.Parse(c[1], CultureInfo.InvariantCulture) }).ToList()).ToList();
            GeometryStandIn g;
            if (kind == "POINT") g = runs[0][0];
            else if (kind == "POLYGON") { PolygonClass p = new PolygonClass(); p.Members.AddRange(runs.Select(r => new RingClass(r))); g = p; }
            else { PolylineClass l = new PolylineClass(); l.Members.AddRange(runs.Select(r => new PathClass(r))); g = l; }
            g.SpatialReference = spatialReference;
            return g;
        }

        public static string Write(IGeometry geometry)
        {
            GeometryStandIn g = (GeometryStandIn)geometry;
            Func<GeometryStandIn.Part, string> run = p => "(" + string.Join(", ", p.P.Select(v => v.X.ToString(CultureInfo.InvariantCulture) + " " + v.Y.ToString(CultureInfo.InvariantCulture))) + ")";
            string kind = g.GeometryType == esriGeometryType.esriGeometryPoint ? "POINT" : g.GeometryType == esriGeometryType.esriGeometryPolygon ? "POLYGON" : "POLYLINE";
            string body = string.Join(", ", g.Parts().Select(run));
            return kind + (kind == "POINT" ? " " + body : " (" + body + ")");
        }
    }
    public interface IEnumGeometry { }
    public interface IMultipoint : IGeometry { }
    public class MultipointClass : PointRunStandIn, IMultipoint
    {
        public override esriGeometryType GeometryType => esriGeometryType.esriGeometryMultipoint;
        internal override IEnumerable<Part> Parts() { yield return new Part { P = Points }; }
        internal override GeometryStandIn Copy() { MultipointClass m = new MultipointClass(); m.Points.AddRange(Points.Select(p => (PointClass)p.Copy())); return m; }
        /// <summary>
        /// The before and after arguments are ignored here and the point always goes at the end;
        /// ArcObjects honours them.
        /// </summary>
        public void AddPoint(IPoint inPoint, ref object before, ref object after) { Points.Add(new PointClass { X = inPoint.X, Y = inPoint.Y }); }
    }
    public interface IPolygon4 { object ExteriorRingBag { get; } int ExteriorRingCount { get; } int get_InteriorRingCount(Geometry.IRing pRing); object get_InteriorRingBag(Geometry.IRing pRing); }
    public interface IProjectedCoordinateSystem { IUnit CoordinateUnit { get; } }
    public interface IGeographicCoordinateSystem { IUnit CoordinateUnit { get; } }
    public interface IUnit { string Name { get; } }


    [System.Runtime.InteropServices.CoClass(typeof(PolygonClass))] public interface Polygon : IPolygon { }
    [System.Runtime.InteropServices.CoClass(typeof(PolylineClass))] public interface Polyline : IPolyline { }
    public interface ISegment : IGeometry { IPoint FromPoint { get; set; } IPoint ToPoint { get; set; } }
    /// <summary>A straight segment between two points.</summary>
    public class LineClass : GeometryStandIn, ISegment
    {
        public IPoint FromPoint { get; set; }
        public IPoint ToPoint { get; set; }
        public override esriGeometryType GeometryType => esriGeometryType.esriGeometryLine;
        internal override IEnumerable<Part> Parts() { yield return new Part { P = new List<PointClass> { (PointClass)FromPoint, (PointClass)ToPoint } }; }
        internal override GeometryStandIn Copy() { return new LineClass { FromPoint = (IPoint)((PointClass)FromPoint).Copy(), ToPoint = (IPoint)((PointClass)ToPoint).Copy() }; }
    }
    public enum esriSRGeographicCoordinateSystemType { esriSRGeoCS_WGS1984 = 4326 }
    public enum esriGeometryHitPartType { esriGeometryPartNone = 0, esriGeometryPartVertex = 1, esriGeometryPartBoundary = 4, esriGeometryPartEndpoint = 16 }
    public interface ISpatialReferenceFactory { IGeographicCoordinateSystem CreateGeographicCoordinateSystem(int gcsType); }
    /// <summary>Coordinate systems by their code; all data of this stand-in shares one plane, so a system is its name.</summary>
    public class SpatialReferenceEnvironmentClass : ISpatialReferenceFactory
    {
        public IGeographicCoordinateSystem CreateGeographicCoordinateSystem(int gcsType)
        {
            return new GeographicCoordinateSystemClass(((esriSRGeographicCoordinateSystemType)gcsType).ToString().Replace("esriSRGeoCS_", "GCS_"));
        }
    }
    public class GeographicCoordinateSystemClass : NamedSpatialReference, IGeographicCoordinateSystem
    {
        public GeographicCoordinateSystemClass(string name) : base(name) { }
        /// <summary>
        /// Null here; in ArcObjects a geographic coordinate system returns its angular unit.
        /// </summary>
        public IUnit CoordinateUnit => null;
    }
}
