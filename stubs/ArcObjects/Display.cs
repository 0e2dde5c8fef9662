// Stand-in for the host's Display library: the names that the host declarations and their callers use.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geometry;

namespace ESRI.ArcGIS.Display
{
    public interface ILineSymbol { IColor Color { get; set; } double Width { get; set; } }
    public interface IRgbColor : IColor { int Red { get; set; } int Green { get; set; } int Blue { get; set; } }
    public interface ISimpleFillSymbol : IFillSymbol { esriSimpleFillStyle Style { get; set; } }
    public enum esriSimpleFillStyle { esriSFSBackwardDiagonal, esriSFSNull, esriSFSSolid }
    public interface ISymbol { esriRasterOpCode ROP2 { get; set; } }
    public interface IColor { bool NullColor { get; set; } int RGB { get; set; } int Transparency { set; } }
    public interface IMarkerSymbol { IColor Color { get; set; } double Size { get; set; } }
    public interface IFillSymbol { IColor Color { get; set; } ILineSymbol Outline { get; set; } }
    public interface ISimpleLineSymbol : ILineSymbol { esriSimpleLineStyle Style { get; set; } }
    public enum esriSimpleLineStyle { esriSLSSolid, esriSLSDash, esriSLSDot, esriSLSDashDot, esriSLSDashDotDot, esriSLSNull, esriSLSInsideFrame }
    public interface ISimpleMarkerSymbol : IMarkerSymbol { esriSimpleMarkerStyle Style { get; set; } }
    public enum esriSimpleMarkerStyle { esriSMSCircle, esriSMSSquare, esriSMSCross, esriSMSX, esriSMSDiamond }
    public interface ICartographicLineSymbol : ILineSymbol { }
    public interface ILineProperties { double Offset { get; set; } ITemplate Template { get; set; } }
    public interface ITemplate { double Interval { get; set; } void AddPatternElement(double mark, double gap); }
    [System.Runtime.InteropServices.CoClass(typeof(SimpleFillSymbolClass))] public interface SimpleFillSymbol : ISimpleFillSymbol { }
    [System.Runtime.InteropServices.CoClass(typeof(SimpleLineSymbolClass))] public interface SimpleLineSymbol : ISimpleLineSymbol { }
    [System.Runtime.InteropServices.CoClass(typeof(SimpleMarkerSymbolClass))] public interface SimpleMarkerSymbol : ISimpleMarkerSymbol { }
    public interface IDisplayTransformation
    {
        IPoint ToMapPoint(int X, int Y);
        void FromMapPoint(IPoint mapPoint, out int X, out int Y);
        tagRECT DeviceFrame { get; set; }
        IEnvelope VisibleBounds { get; set; }
        void TransformCoords(ref WKSPoint mapPoints, ref tagPOINT devPoints, int numPoints, int options);
    }
    public interface IDisplay
    {
        IDisplayTransformation DisplayTransformation { get; }
        void StartDrawing(int hDC, short cacheID);
        void FinishDrawing();
        void SetSymbol(ISymbol sym);
        void DrawPoint(IGeometry Geometry);
        void DrawPolyline(IGeometry Geometry);
        void DrawPolygon(IGeometry Geometry);
    }
    public interface IScreenDisplay : IDisplay { int hWnd { get; set; } short ActiveCache { get; set; } }
    public enum esriScreenCache { esriAllScreenCaches = -2, esriNoScreenCache = -1 }

    public class RgbColorClass : RgbColor, IRgbColor
    {
        public int Transparency { get; set; }
        public int Red { get; set; }
        public int Green { get; set; }
        public int Blue { get; set; }
        public bool NullColor { get; set; }
        public int RGB { get { return Red | Green << 8 | Blue << 16; } set { Red = value & 255; Green = value >> 8 & 255; Blue = value >> 16 & 255; } }
    }
    public class TemplateClass : ITemplate
    {
        internal readonly List<float> Pattern = new List<float>();
        public double Interval { get; set; }
        public void AddPatternElement(double mark, double gap) { Pattern.Add((float)mark); Pattern.Add((float)gap); }
    }
    public class SimpleMarkerSymbolClass : IClone, SimpleMarkerSymbol, ISymbol
    {
        public esriSimpleMarkerStyle Style { get; set; }
        public IColor Color { get; set; }
        public double Size { get; set; } = 8;
        public esriRasterOpCode ROP2 { get; set; }
        public IClone Clone() { return (IClone)MemberwiseClone(); }
        /// <summary>
        /// Assign is not supported here and IsEqual holds only for the same object, unlike the
        /// host, where Assign copies another symbol's properties and IsEqual compares properties.
        /// </summary>
        public void Assign(IClone src) { throw new NotSupportedException(); }
        public bool IsEqual(IClone other) { return ReferenceEquals(this, other); }
        public bool IsIdentical(IClone other) { return ReferenceEquals(this, other); }
    }
    public class SimpleLineSymbolClass : IClone, SimpleLineSymbol, ISymbol
    {
        public esriSimpleLineStyle Style { get; set; }
        public IColor Color { get; set; }
        public double Width { get; set; } = 1;
        public esriRasterOpCode ROP2 { get; set; }
        public IClone Clone() { return (IClone)MemberwiseClone(); }
        public void Assign(IClone src) { throw new NotSupportedException(); }
        public bool IsEqual(IClone other) { return ReferenceEquals(this, other); }
        public bool IsIdentical(IClone other) { return ReferenceEquals(this, other); }
    }
    public class CartographicLineSymbolClass : ICartographicLineSymbol, ILineProperties, ISymbol
    {
        public IColor Color { get; set; }
        public double Width { get; set; } = 1;
        public double Offset { get; set; }
        public ITemplate Template { get; set; }
        public esriRasterOpCode ROP2 { get; set; }
    }
    public class SimpleFillSymbolClass : IClone, SimpleFillSymbol, ISymbol
    {
        public IColor Color { get; set; }
        public ILineSymbol Outline { get; set; } = new SimpleLineSymbolClass();
        public esriSimpleFillStyle Style { get; set; }
        public esriRasterOpCode ROP2 { get; set; }
        public IClone Clone() { return (IClone)MemberwiseClone(); }
        public void Assign(IClone src) { throw new NotSupportedException(); }
        public bool IsEqual(IClone other) { return ReferenceEquals(this, other); }
        public bool IsIdentical(IClone other) { return ReferenceEquals(this, other); }
    }

    /// <summary>Map to device: the visible bounds are fitted into the device frame at one scale, centred.</summary>
    public class DisplayTransformationClass : IDisplayTransformation
    {
        private IEnvelope m_bounds = new EnvelopeClass { XMax = 1, YMax = 1 };
        public tagRECT DeviceFrame { get; set; }
        private double Scale => Math.Min((DeviceFrame.right - DeviceFrame.left) / m_bounds.Width, (DeviceFrame.bottom - DeviceFrame.top) / m_bounds.Height);
        public IEnvelope VisibleBounds
        {
            get
            {
                double w = (DeviceFrame.right - DeviceFrame.left) / Scale, h = (DeviceFrame.bottom - DeviceFrame.top) / Scale;
                EnvelopeClass e = new EnvelopeClass { Width = w, Height = h };
                e.CenterAt(new PointClass { X = (m_bounds.XMin + m_bounds.XMax) / 2, Y = (m_bounds.YMin + m_bounds.YMax) / 2 });
                return e;
            }
            set { m_bounds = value; }
        }
        public IPoint ToMapPoint(int X, int Y)
        {
            IEnvelope v = VisibleBounds;
            return new PointClass { X = v.XMin + (X - DeviceFrame.left) / Scale, Y = v.YMax - (Y - DeviceFrame.top) / Scale };
        }
        public void FromMapPoint(IPoint mapPoint, out int X, out int Y)
        {
            PointF p = ToDevice(mapPoint.X, mapPoint.Y);
            X = (int)Math.Round(p.X); Y = (int)Math.Round(p.Y);
        }
        internal PointF ToDevice(double x, double y)
        {
            IEnvelope v = VisibleBounds;
            return new PointF((float)(DeviceFrame.left + (x - v.XMin) * Scale), (float)(DeviceFrame.top + (v.YMax - y) * Scale));
        }
        public void TransformCoords(ref WKSPoint mapPoints, ref tagPOINT devPoints, int numPoints, int options)
        {
            // Only the one point passed by reference is transformed and numPoints is ignored,
            // unlike the host, which transforms that many points from an array.
            bool size = (options & (int)esriTransformDirection.esriTransformSize) != 0;
            if ((options & (int)esriTransformDirection.esriTransformForward) != 0)
            {
                PointF p = size ? new PointF((float)(mapPoints.X * Scale), (float)(mapPoints.Y * Scale)) : ToDevice(mapPoints.X, mapPoints.Y);
                devPoints.x = (int)Math.Round(p.X); devPoints.y = (int)Math.Round(p.Y);
            }
            else if (size) { mapPoints.X = devPoints.x / Scale; mapPoints.Y = devPoints.y / Scale; }
            else { IPoint p = ToMapPoint(devPoints.x, devPoints.y); mapPoints.X = p.X; mapPoints.Y = p.Y; }
        }
    }

    /// <summary>
    /// The display of a host window (hWnd): it draws with the symbol set last, while the window paints or,
    /// between StartDrawing and FinishDrawing, straight onto the window.
    /// </summary>
    public class ScreenDisplayClass : IScreenDisplay
    {
        private bool m_own;
        private ISymbol m_symbol;
        internal Graphics Graphics;
        public int hWnd { get; set; }
        public IDisplayTransformation DisplayTransformation { get; } = new DisplayTransformationClass();
        private DisplayTransformationClass Transform => (DisplayTransformationClass)DisplayTransformation;

        /// <summary>
        /// The device context and cache are ignored: drawing goes to the graphics of the control
        /// that owns hWnd, made here only when none is set and that control is found, and
        /// FinishDrawing disposes only graphics made here.
        /// </summary>
        public void StartDrawing(int hDC, short cacheID)
        {
            Control window = Control.FromHandle((IntPtr)hWnd);
            if (Graphics == null && window != null)
            {
                Graphics = window.CreateGraphics();
                m_own = true;
            }
        }
        public void FinishDrawing()
        {
            if (m_own) { Graphics.Dispose(); Graphics = null; m_own = false; }
        }
        public void SetSymbol(ISymbol sym) { m_symbol = sym; }

        internal static Color ToColor(IColor c, Color otherwise)
        {
            return c == null ? otherwise : c.NullColor ? Color.Empty : Color.FromArgb(c.RGB & 255, c.RGB >> 8 & 255, c.RGB >> 16 & 255);
        }
        internal static Pen LinePen(ILineSymbol s)
        {
            if (s == null) return new Pen(Color.Black);
            Pen pen = new Pen(ToColor(s.Color, Color.Black), (float)Math.Max(1, s.Width));
            if ((s as ILineProperties)?.Template is TemplateClass t && t.Pattern.Count > 0)
                pen.DashPattern = t.Pattern.Select(v => Math.Max(0.1f, v)).ToArray();
            return pen;
        }
        private PointF[] Run(GeometryStandIn.Part p) { return p.P.Select(v => Transform.ToDevice(v.X, v.Y)).ToArray(); }

        /// <summary>
        /// Every marker is a filled circle of the symbol's size; the marker style and ROP2 are
        /// ignored, unlike the host, which draws squares, crosses and the other styles.
        /// </summary>
        public void DrawPoint(IGeometry Geometry)
        {
            if (Graphics == null) return;
            IMarkerSymbol s = m_symbol as IMarkerSymbol;
            float size = (float)(s?.Size ?? 8);
            PointF p = Transform.ToDevice(((IPoint)Geometry).X, ((IPoint)Geometry).Y);
            using (Brush b = new SolidBrush(ToColor(s?.Color, Color.Black)))
                Graphics.FillEllipse(b, p.X - size / 2, p.Y - size / 2, size, size);
        }
        /// <summary>
        /// The simple line style and ROP2 are ignored: lines are solid unless a cartographic
        /// symbol's template gives a dash pattern, whereas the host draws dashed and dotted styles
        /// and XOR when ROP2 asks for it.
        /// </summary>
        public void DrawPolyline(IGeometry Geometry)
        {
            if (Graphics == null) return;
            using (Pen pen = LinePen(m_symbol as ILineSymbol))
                foreach (GeometryStandIn.Part p in ((GeometryStandIn)Geometry).Parts().Where(p => p.P.Count > 1))
                    Graphics.DrawLines(pen, Run(p));
        }
        /// <summary>
        /// The fill style is ignored: any fill color not marked null is painted solid and partly
        /// transparent, so a null or hatched style still fills, unlike the host.
        /// </summary>
        public void DrawPolygon(IGeometry Geometry)
        {
            if (Graphics == null) return;
            IFillSymbol s = m_symbol as IFillSymbol;
            using (GraphicsPath path = new GraphicsPath(FillMode.Alternate))
            {
                foreach (GeometryStandIn.Part p in ((GeometryStandIn)Geometry).Parts().Where(p => p.P.Count > 2))
                    path.AddPolygon(Run(p));
                Color fill = ToColor(s?.Color, Color.Gray);
                if (!fill.IsEmpty)
                    using (Brush b = new SolidBrush(Color.FromArgb(160, fill))) Graphics.FillPath(b, path);
                using (Pen pen = LinePen(s == null ? null : s.Outline)) Graphics.DrawPath(pen, path);
            }
        }
        public short ActiveCache { get; set; }
    }
    public interface IRubberBand { IGeometry TrackNew(IScreenDisplay screenDisplay, ISymbol symbol); }
    /// <summary>
    /// The rubber band on the display's window: from where the mouse is, it follows the drag, drawing the rectangle with
    /// the symbol, until the button is released, and gives that rectangle as a polygon in map coordinates (null when the
    /// window is not shown or the rectangle has no area).
    /// </summary>
    public class RubberPolygonClass : IRubberBand
    {
        /// <summary>
        /// A rectangle is dragged from the current mouse position; the host's rubber polygon
        /// instead takes a vertex per click and ends on a double-click.
        /// </summary>
        public IGeometry TrackNew(IScreenDisplay screenDisplay, ISymbol symbol)
        {
            Control window = Control.FromHandle((IntPtr)screenDisplay.hWnd);
            if (window == null || !window.Visible) return null;
            Point start = window.PointToClient(Control.MousePosition), end = start;
            bool released = false;
            MouseEventHandler move = (s, e) =>
            {
                end = e.Location;
                window.Refresh();
                using (Graphics g = window.CreateGraphics())
                using (Pen pen = ScreenDisplayClass.LinePen(symbol as ILineSymbol))
                    g.DrawRectangle(pen, Rectangle.FromLTRB(Math.Min(start.X, end.X), Math.Min(start.Y, end.Y), Math.Max(start.X, end.X), Math.Max(start.Y, end.Y)));
            };
            MouseEventHandler up = (s, e) => { end = e.Location; released = true; };
            window.MouseMove += move;
            window.MouseUp += up;
            try
            {
                while (!released && window.Visible)
                {
                    Application.DoEvents();
                    System.Threading.Thread.Sleep(5);
                }
            }
            finally
            {
                window.MouseMove -= move;
                window.MouseUp -= up;
                window.Refresh();
            }
            if (!released || start.X == end.X || start.Y == end.Y) return null;
            IPoint a = screenDisplay.DisplayTransformation.ToMapPoint(start.X, start.Y), b = screenDisplay.DisplayTransformation.ToMapPoint(end.X, end.Y);
            PolygonClass polygon = new PolygonClass();
            polygon.SetRectangle(new EnvelopeClass { XMin = Math.Min(a.X, b.X), YMin = Math.Min(a.Y, b.Y), XMax = Math.Max(a.X, b.X), YMax = Math.Max(a.Y, b.Y) });
            return polygon;
        }
    }


    [System.Runtime.InteropServices.CoClass(typeof(RgbColorClass))] public interface RgbColor : IRgbColor { }
    public interface ITextSymbol { }
    public struct tagPOINT { public int x, y; }
    public enum esriRasterOpCode { esriROPCopyPen, esriROPNotXOrPen, esriROPXOrPen }
    /// <summary>TransformCoords options: Forward goes from map to device, Reverse from device to map; Size converts distances, not positions.</summary>
    public enum esriTransformDirection { esriTransformForward = 1, esriTransformReverse = 2, esriTransformSize = 4 }
}
