// Stand-in for the workflow-diagram control (006's TSVisualizationControl, wrapped by 004's AxTSVisualizationControl),
// an ActiveX control that cannot be hosted here. It holds the nodes, edges, positions, colours and zoom that the
// workflow panel sets, draws them plainly, and has the control's tools: select and move, pan, zoom in, continuous
// zoom, draw an edge, and a plain click. Its layout (positions and colours) is written and read as XML.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    /// <summary>
    /// Keeps nodes and edges in lists drawn in logical units, where a window point p maps to p /
    /// zoom + origin, and zoom() clamps the factor to 0.05 to 20. A mouse press stores the hit node
    /// and starts a drag. Depending on the current tool, later moves shift the selected nodes, pan
    /// the origin, or multiply the zoom by e^(upward drag / 100). The release raises EdgeAdding and
    /// leaves adding the edge to the handler, zooms in by 1.25 about the pointer, or raises
    /// ObjectClick. WriteLayout and ReadLayout carry node positions and colours, matching nodes by
    /// key and edges by their end keys.
    /// </summary>
    public enum WorkflowGraphTool { Select, Pan, ZoomIn, ZoomContinuous, AddEdge, Click }

    public class WorkflowGraphNode
    {
        public string Key, Text, Subtext;
        public RectangleF Bounds;
        public Color FillColor = Color.White, LineColor = Color.Black, TextColor = Color.Black;
        public bool Selected, Highlighted;
        public object Tag;
    }

    public class WorkflowGraphEdge
    {
        public WorkflowGraphNode From, To;
        public string Text;
        public Color LineColor = Color.Black, TextColor = Color.Black;
        public bool Selected;
        public object Tag;
    }

    public class WorkflowGraphControl : Control
    {
        public readonly List<WorkflowGraphNode> Nodes = new List<WorkflowGraphNode>();
        public readonly List<WorkflowGraphEdge> Edges = new List<WorkflowGraphEdge>();
        public WorkflowGraphTool Tool = WorkflowGraphTool.Select;

        public event Action<object> ObjectDoubleClick;
        public event Action<object> ObjectClick;
        public event Action<WorkflowGraphNode, WorkflowGraphNode> EdgeAdding;
        public event Action NodesMoved;
        public event Action SelectionChanged;

        private double m_zoom = 1;
        private PointF m_origin;
        private Point m_down, m_last;
        private WorkflowGraphNode m_downNode;
        private bool m_dragging, m_moved;

        public WorkflowGraphControl()
        {
            DoubleBuffered = true;
            BackColor = Color.White;
        }

        public double zoomLevel() { return m_zoom; }

        public void zoom(double zoomLevel)
        {
            m_zoom = Math.Max(0.05, Math.Min(20, zoomLevel));
            Invalidate();
        }

        /// <summary>Shows the whole diagram.</summary>
        public void fitInWindow()
        {
            if (Nodes.Count > 0)
                zoomToRect(Nodes.Select(n => n.Bounds).Aggregate(RectangleF.Union));
        }

        /// <summary>Shows the logical rectangle, with a margin, as large as the window allows (at most twice its size).</summary>
        public void zoomToRect(RectangleF rect)
        {
            rect.Inflate(20, 20);
            m_zoom = Math.Min(2, Math.Min(Math.Max(1, Width) / rect.Width, Math.Max(1, Height) / rect.Height));
            m_origin = new PointF(rect.X - (float)((Width / m_zoom - rect.Width) / 2), rect.Y - (float)((Height / m_zoom - rect.Height) / 2));
            Invalidate();
        }

        public IEnumerable<WorkflowGraphNode> SelectedNodes => Nodes.Where(n => n.Selected);
        public IEnumerable<WorkflowGraphEdge> SelectedEdges => Edges.Where(e => e.Selected);

        public WorkflowGraphNode AddNode(string key, string text, PointF location, object tag)
        {
            WorkflowGraphNode node = new WorkflowGraphNode { Key = key, Text = text, Bounds = new RectangleF(location, new SizeF(130, 50)), Tag = tag };
            Nodes.Add(node);
            return node;
        }

        public WorkflowGraphEdge AddEdge(WorkflowGraphNode from, WorkflowGraphNode to, string text, object tag)
        {
            WorkflowGraphEdge edge = new WorkflowGraphEdge { From = from, To = to, Text = text, Tag = tag };
            Edges.Add(edge);
            return edge;
        }

        public void Remove(object item)
        {
            Nodes.Remove(item as WorkflowGraphNode);
            Edges.RemoveAll(e => e == item || e.From == item || e.To == item);
        }

        public void ClearSelection()
        {
            Nodes.ForEach(n => n.Selected = false);
            Edges.ForEach(e => e.Selected = false);
        }

        #region Layout

        private static string Html(Color c) { return ColorTranslator.ToHtml(c); }
        private static string Number(float f) { return f.ToString(CultureInfo.InvariantCulture); }

        public string WriteLayout()
        {
            return new XElement("Layout",
                Nodes.Select(n => new XElement("Node", new XAttribute("key", n.Key), new XAttribute("x", Number(n.Bounds.X)), new XAttribute("y", Number(n.Bounds.Y)),
                    new XAttribute("fill", Html(n.FillColor)), new XAttribute("line", Html(n.LineColor)), new XAttribute("text", Html(n.TextColor)))),
                Edges.Select(e => new XElement("Edge", new XAttribute("from", e.From.Key), new XAttribute("to", e.To.Key),
                    new XAttribute("line", Html(e.LineColor)), new XAttribute("text", Html(e.TextColor))))).ToString();
        }

        /// <summary>Gives the nodes and edges named in the layout their positions and colours.</summary>
        public void ReadLayout(string layout)
        {
            XElement root = XElement.Parse(layout);
            foreach (XElement x in root.Elements("Node"))
                foreach (WorkflowGraphNode n in Nodes.Where(n => n.Key == (string)x.Attribute("key")))
                {
                    n.Bounds.Location = new PointF((float)x.Attribute("x"), (float)x.Attribute("y"));
                    n.FillColor = ColorTranslator.FromHtml((string)x.Attribute("fill"));
                    n.LineColor = ColorTranslator.FromHtml((string)x.Attribute("line"));
                    n.TextColor = ColorTranslator.FromHtml((string)x.Attribute("text"));
                }
            foreach (XElement x in root.Elements("Edge"))
                foreach (WorkflowGraphEdge e in Edges.Where(e => e.From.Key == (string)x.Attribute("from") && e.To.Key == (string)x.Attribute("to")))
                {
                    e.LineColor = ColorTranslator.FromHtml((string)x.Attribute("line"));
                    e.TextColor = ColorTranslator.FromHtml((string)x.Attribute("text"));
                }
            Invalidate();
        }

        #endregion

        #region Drawing

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            e.Graphics.TranslateTransform((float)(-m_origin.X * m_zoom), (float)(-m_origin.Y * m_zoom));
            e.Graphics.ScaleTransform((float)m_zoom, (float)m_zoom);
            Draw(e.Graphics);
            if (m_dragging && Tool == WorkflowGraphTool.AddEdge && m_downNode != null)
                e.Graphics.DrawLine(Pens.Gray, Center(m_downNode.Bounds), ToLogical(m_last));
        }

        /// <summary>Draws the diagram in logical units: edges as arrows with their text, nodes as boxes.</summary>
        public void Draw(Graphics g)
        {
            g.SmoothingMode = SmoothingMode.AntiAlias;
            using (Font font = new Font(FontFamily.GenericSansSerif, 9), small = new Font(FontFamily.GenericSansSerif, 7))
            {
                foreach (WorkflowGraphEdge e in Edges)
                {
                    Ends(e, out PointF a, out PointF b);
                    using (Pen pen = new Pen(e.LineColor, e.Selected ? 3 : 1.5f) { CustomEndCap = new AdjustableArrowCap(4, 5) })
                        g.DrawLine(pen, a, b);
                }
                foreach (WorkflowGraphNode n in Nodes)
                {
                    using (Brush fill = new SolidBrush(n.FillColor))
                        g.FillRectangle(fill, n.Bounds);
                    using (Pen pen = new Pen(n.Highlighted ? System.Drawing.Color.LimeGreen : n.LineColor, n.Highlighted ? 4 : 1.5f))
                        g.DrawRectangle(pen, n.Bounds.X, n.Bounds.Y, n.Bounds.Width, n.Bounds.Height);
                    if (n.Selected)
                        using (Pen pen = new Pen(System.Drawing.Color.Blue, 1) { DashStyle = DashStyle.Dash })
                            g.DrawRectangle(pen, n.Bounds.X - 4, n.Bounds.Y - 4, n.Bounds.Width + 8, n.Bounds.Height + 8);
                    using (Brush brush = new SolidBrush(n.TextColor))
                    using (StringFormat center = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                    {
                        g.DrawString(n.Text ?? "", font, brush, new RectangleF(n.Bounds.X, n.Bounds.Y, n.Bounds.Width, n.Bounds.Height - 14), center);
                        g.DrawString(n.Subtext ?? "", small, brush, new RectangleF(n.Bounds.X, n.Bounds.Bottom - 16, n.Bounds.Width, 14), center);
                    }
                }
                foreach (WorkflowGraphEdge e in Edges)
                {
                    Ends(e, out PointF a, out PointF b);
                    using (Brush brush = new SolidBrush(e.TextColor))
                        g.DrawString(e.Text ?? "", small, brush, (a.X + b.X) / 2 + 3, (a.Y + b.Y) / 2 + 3);
                }
            }
        }

        /// <summary>The edge's ends on the borders of its nodes; an edge with one back beside it is drawn apart from it.</summary>
        private void Ends(WorkflowGraphEdge e, out PointF a, out PointF b)
        {
            a = Border(e.From.Bounds, Center(e.To.Bounds));
            b = Border(e.To.Bounds, Center(e.From.Bounds));
            if (!Edges.Any(o => o.From == e.To && o.To == e.From))
                return;
            float dx = b.X - a.X, dy = b.Y - a.Y, len = (float)Math.Sqrt(dx * dx + dy * dy) / 8;
            if (len == 0)
                return;
            a = new PointF(a.X - dy / len, a.Y + dx / len);
            b = new PointF(b.X - dy / len, b.Y + dx / len);
        }

        private static PointF Center(RectangleF r) { return new PointF(r.X + r.Width / 2, r.Y + r.Height / 2); }

        /// <summary>Where the line from the rectangle's centre towards the point leaves the rectangle.</summary>
        private static PointF Border(RectangleF r, PointF towards)
        {
            PointF c = Center(r);
            float dx = towards.X - c.X, dy = towards.Y - c.Y;
            float t = Math.Min(dx == 0 ? float.MaxValue : r.Width / 2 / Math.Abs(dx), dy == 0 ? float.MaxValue : r.Height / 2 / Math.Abs(dy));
            return t > 1 ? c : new PointF(c.X + dx * t, c.Y + dy * t);
        }

        #endregion

        #region Mouse

        private PointF ToLogical(Point p) { return new PointF((float)(p.X / m_zoom + m_origin.X), (float)(p.Y / m_zoom + m_origin.Y)); }

        /// <summary>The node, else the edge (within 5 pixels), at the window point; null for none.</summary>
        public object HitTest(Point p)
        {
            PointF l = ToLogical(p);
            WorkflowGraphNode node = Nodes.LastOrDefault(n => n.Bounds.Contains(l));
            if (node != null)
                return node;
            return Edges.FirstOrDefault(e =>
            {
                PointF a = Center(e.From.Bounds), b = Center(e.To.Bounds);
                float len2 = (b.X - a.X) * (b.X - a.X) + (b.Y - a.Y) * (b.Y - a.Y);
                float t = len2 == 0 ? 0 : Math.Max(0, Math.Min(1, ((l.X - a.X) * (b.X - a.X) + (l.Y - a.Y) * (b.Y - a.Y)) / len2));
                float dx = a.X + t * (b.X - a.X) - l.X, dy = a.Y + t * (b.Y - a.Y) - l.Y;
                return Math.Sqrt(dx * dx + dy * dy) * m_zoom < 5;
            });
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Focus();
            m_down = m_last = e.Location;
            m_dragging = true;
            m_moved = false;
            object hit = HitTest(e.Location);
            m_downNode = hit as WorkflowGraphNode;
            if (Tool != WorkflowGraphTool.Select)
                return;
            if (hit is WorkflowGraphNode node && (node.Selected || ModifierKeys == Keys.Control))
                node.Selected = !node.Selected || ModifierKeys != Keys.Control;
            else
            {
                ClearSelection();
                if (hit is WorkflowGraphNode n) n.Selected = true;
                if (hit is WorkflowGraphEdge edge) edge.Selected = true;
            }
            SelectionChanged?.Invoke();
            Invalidate();
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (!m_dragging)
                return;
            float dx = (float)((e.X - m_last.X) / m_zoom), dy = (float)((e.Y - m_last.Y) / m_zoom);
            if (Tool == WorkflowGraphTool.Select && m_downNode != null && m_downNode.Selected)
            {
                foreach (WorkflowGraphNode n in SelectedNodes)
                    n.Bounds.Offset(dx, dy);
                m_moved = true;
            }
            else if (Tool == WorkflowGraphTool.Pan)
                m_origin = new PointF(m_origin.X - dx, m_origin.Y - dy);
            else if (Tool == WorkflowGraphTool.ZoomContinuous)
                zoom(m_zoom * Math.Exp((m_last.Y - e.Y) / 100.0));
            m_last = e.Location;
            Invalidate();
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            m_dragging = false;
            object hit = HitTest(e.Location);
            if (Tool == WorkflowGraphTool.AddEdge && m_downNode != null && hit is WorkflowGraphNode to && to != m_downNode)
                EdgeAdding?.Invoke(m_downNode, to);
            else if (Tool == WorkflowGraphTool.ZoomIn)
            {
                PointF l = ToLogical(e.Location);
                zoom(m_zoom * 1.25);
                m_origin = new PointF((float)(l.X - e.X / m_zoom), (float)(l.Y - e.Y / m_zoom));
            }
            else if (Tool == WorkflowGraphTool.Click && hit != null)
                ObjectClick?.Invoke(hit);
            if (m_moved)
                NodesMoved?.Invoke();
            Invalidate();
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            object hit = HitTest(e.Location);
            if (hit != null)
                ObjectDoubleClick?.Invoke(hit);
        }

        #endregion
    }
}
