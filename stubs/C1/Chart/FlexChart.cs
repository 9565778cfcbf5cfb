// Stand-in for the ComponentOne FlexChart control (C1.Win.Chart), written from the program's calls:
// a WinForms control that draws its series (line, scatter, line with symbols) on linear or
// logarithmic axes with limits, titles, grid lines and legend, maps points between pixels and
// data, finds the point under the mouse, raises Rendered after each drawing and draws into a
// bitmap through Control.DrawToBitmap.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.Windows.Forms;
using C1.Chart;

namespace C1.Win.Chart
{
    public class FlexChart : Control
    {
        private static readonly Color[] Palette =
        {
            Color.FromArgb(31, 119, 180), Color.FromArgb(255, 127, 14), Color.FromArgb(44, 160, 44),
            Color.FromArgb(214, 39, 40), Color.FromArgb(148, 103, 189), Color.FromArgb(140, 86, 75),
            Color.FromArgb(227, 119, 194), Color.FromArgb(127, 127, 127)
        };

        /// <summary>
        /// Series that set no chart type of their own are drawn as lines by default in this stub,
        /// whereas ComponentOne's FlexChart defaults its ChartType to Column.
        /// </summary>
        private ChartType _chartType = ChartType.Line;
        private Padding _plotMargin = Padding.Empty;
        private Color _plotBackColor = Color.Empty;
        private int _updating;
        private PlotLayout _layout;
        private bool _layoutFromPaint;

        public FlexChart()
        {
            SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint |
                     ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            BackColor = Color.White;
            Series = new SeriesCollection(this);
            AxisX = new Axis(this, true);
            AxisY = new Axis(this, false);
            Legend = new Legend(this);
            Header = new Title(this);
            ToolTip = new ChartTooltip();
            Size = new Size(300, 200);
        }

        /// <summary>Raised after each drawing of the chart, with the Graphics it was drawn on.</summary>
        public event RenderEventHandler Rendered;

        /// <summary>How series that set no type of their own are drawn.</summary>
        public ChartType ChartType { get => _chartType; set { _chartType = value; Changed(); } }

        public SeriesCollection Series { get; }

        public Axis AxisX { get; }

        public Axis AxisY { get; }

        public Legend Legend { get; }

        public Title Header { get; }

        public ChartTooltip ToolTip { get; }

        /// <summary>Space between the control's edges and the plot; empty lets the chart size it.</summary>
        public Padding PlotMargin { get => _plotMargin; set { _plotMargin = value; Changed(); } }

        /// <summary>Plot background (empty: the control's BackColor).</summary>
        internal Color PlotBackColor { get => _plotBackColor; set { _plotBackColor = value; Changed(); } }

        /// <summary>The plot area in control coordinates.</summary>
        public RectangleF PlotRect => GetLayout().Plot;

        public void BeginUpdate()
        {
            _updating++;
        }

        public void EndUpdate()
        {
            if (_updating > 0) _updating--;
            if (_updating == 0) Changed();
        }

        /// <summary>Pixel (control coordinates) to data values.</summary>
        public PointF PointToData(PointF point)
        {
            PlotLayout l = GetLayout();
            return new PointF((float)l.X.FromPixel(point.X, l.Plot), (float)l.Y.FromPixel(point.Y, l.Plot));
        }

        /// <summary>Data values to pixel (control coordinates); NaN where a log axis gets a value of zero or less.</summary>
        public PointF DataToPoint(PointF point)
        {
            PlotLayout l = GetLayout();
            return new PointF((float)l.X.ToPixel(point.X, l.Plot), (float)l.Y.ToPixel(point.Y, l.Plot));
        }

        /// <summary>The series point nearest to the given pixel, within a few pixels; PointIndex -1 if none.</summary>
        public HitTestInfo HitTest(Point point)
        {
            PlotLayout l = GetLayout();
            Series best = null;
            int bestIndex = -1;
            double bestDist = double.MaxValue;
            foreach (Series s in Series)
            {
                double[] xs = s.X, ys = s.Y;
                int n = Math.Min(xs.Length, ys.Length);
                double radius = Math.Max(6, (SymbolSizeOf(s) / 2.0) + 3);
                for (int i = 0; i < n; i++)
                {
                    double px = l.X.ToPixel(xs[i], l.Plot), py = l.Y.ToPixel(ys[i], l.Plot);
                    if (double.IsNaN(px) || double.IsNaN(py)) continue;
                    double d = Math.Sqrt(((px - point.X) * (px - point.X)) + ((py - point.Y) * (py - point.Y)));
                    if (d <= radius && d < bestDist)
                    {
                        bestDist = d;
                        best = s;
                        bestIndex = i;
                    }
                }
            }
            return new HitTestInfo(best, bestIndex);
        }

        /// <summary>Called by the parts when something that changes the drawing is set.</summary>
        internal void Changed()
        {
            _layout = null;
            if (_updating == 0) Invalidate();
        }

        protected override void OnFontChanged(EventArgs e)
        {
            _layout = null;
            base.OnFontChanged(e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics g = e.Graphics;
            if (_layout == null || _layout.Size != ClientSize) _layout = ComputeLayout();
            _layoutFromPaint = true;
            PlotLayout l = _layout;
            GraphicsState state = g.Save();
            try
            {
                DrawChart(g, l);
            }
            finally
            {
                g.Restore(state);
            }
            Rendered?.Invoke(this, new RenderEventArgs(g));
        }

        // ----------------------------------------------------------------------------------
        // layout
        // ----------------------------------------------------------------------------------

        /// <summary>
        /// The layout of the last drawing, so that pixels map as drawn even after the control is
        /// resized back from a bitmap export; recomputed when something changed or nothing was drawn
        /// at this size yet.
        /// </summary>
        private PlotLayout GetLayout()
        {
            if (_layout == null || (!_layoutFromPaint && _layout.Size != ClientSize))
            {
                _layout = ComputeLayout();
                _layoutFromPaint = false;
            }
            return _layout;
        }

        private PlotLayout ComputeLayout()
        {
            using (var bmp = new Bitmap(1, 1))
            using (Graphics g = Graphics.FromImage(bmp))
                return ComputeLayout(g);
        }

        private PlotLayout ComputeLayout(Graphics g)
        {
            var l = new PlotLayout { Size = ClientSize };
            int w = Math.Max(ClientSize.Width, 10), h = Math.Max(ClientSize.Height, 10);
            float fontH = Font.GetHeight(g);

            // data limits, then the axis ranges and ticks
            DataRange(true, out double xMin, out double xMax);
            DataRange(false, out double yMin, out double yMax);
            // tick count from the plot size the margins usually leave
            l.X = new AxisScale(AxisX, xMin, xMax, Math.Max(2, (w - 100) / 90));
            l.Y = new AxisScale(AxisY, yMin, yMax, Math.Max(2, (h - 60) / 45));

            // header
            float top = 6;
            if (!string.IsNullOrEmpty(Header.Content))
            {
                using (Font hf = HeaderFont())
                {
                    SizeF hs = g.MeasureString(Header.Content, hf);
                    l.HeaderRect = new RectangleF(0, top, w, hs.Height);
                    top += hs.Height + 4;
                }
            }

            // legend
            l.Legend = new List<Series>();
            if (Legend.Position != Position.None)
                foreach (Series s in Series)
                    if (s.Name != null) l.Legend.Add(s);
            float legendW = 0;
            if (l.Legend.Count > 0)
            {
                foreach (Series s in l.Legend)
                    legendW = Math.Max(legendW, g.MeasureString(s.Name, Font).Width);
                legendW += 40;
            }
            bool legendLeft = Legend.Position == Position.Left;

            // room for labels and titles
            float yLabelW = 0, xLabelH = 0;
            bool yVisible = AxisY.Position != Position.None, xVisible = AxisX.Position != Position.None;
            if (yVisible && AxisY.Labels)
                foreach (double v in l.Y.Major)
                    yLabelW = Math.Max(yLabelW, RotatedSize(g, FormatLabel(AxisY, v), AxisY.LabelAngle).Width);
            if (xVisible && AxisX.Labels)
                foreach (double v in l.X.Major)
                    xLabelH = Math.Max(xLabelH, RotatedSize(g, FormatLabel(AxisX, v), AxisX.LabelAngle).Height);
            float yTitleW = yVisible && !string.IsNullOrEmpty(AxisY.Title) ? fontH + 6 : 0;
            float xTitleH = xVisible && !string.IsNullOrEmpty(AxisX.Title) ? fontH + 4 : 0;
            float yBand = (yLabelW > 0 ? yLabelW + 8 : 0) + yTitleW;
            bool yRight = AxisY.Position == Position.Right;

            float left = 8 + (legendLeft ? legendW : 0) + (yRight ? 0 : yBand);
            float right = 14 + (legendLeft ? 0 : legendW) + (yRight ? yBand : 0);
            top += fontH / 2;
            float bottom = 6 + (xLabelH > 0 ? xLabelH + 6 : 0) + xTitleH;

            if (_plotMargin != Padding.Empty)
            {
                left = _plotMargin.Left;
                right = _plotMargin.Right;
                top = _plotMargin.Top;
                bottom = _plotMargin.Bottom;
            }
            l.Plot = new RectangleF(left, top, Math.Max(1, w - left - right), Math.Max(1, h - top - bottom));

            l.YLabelW = yLabelW;
            l.XLabelH = xLabelH;
            if (l.Legend.Count > 0)
            {
                float rowH = Math.Max(fontH, 12) + 4;
                float lh = (rowH * l.Legend.Count) + 8;
                float lx = legendLeft ? 4 : w - legendW - 4;
                l.LegendRect = new RectangleF(lx, l.Plot.Top, legendW, lh);
            }
            return l;
        }

        private void DataRange(bool x, out double min, out double max)
        {
            min = double.PositiveInfinity;
            max = double.NegativeInfinity;
            bool log = (x ? AxisX : AxisY).IsLog;
            foreach (Series s in Series)
            {
                double[] v = x ? s.X : s.Y;
                double[] other = x ? s.Y : s.X;
                int n = Math.Min(v.Length, other.Length);
                for (int i = 0; i < n; i++)
                {
                    double d = v[i];
                    if (double.IsNaN(d) || double.IsInfinity(d) || (log && d <= 0)) continue;
                    if (d < min) min = d;
                    if (d > max) max = d;
                }
            }
        }

        private Font HeaderFont()
        {
            return new Font(Font.FontFamily, Font.Size + 2, FontStyle.Bold);
        }

        private SizeF RotatedSize(Graphics g, string text, double angle)
        {
            SizeF s = g.MeasureString(text, Font);
            if (angle == 0) return s;
            double a = Math.Abs(angle * Math.PI / 180);
            return new SizeF((float)((s.Width * Math.Cos(a)) + (s.Height * Math.Sin(a))),
                             (float)((s.Width * Math.Sin(a)) + (s.Height * Math.Cos(a))));
        }

        private static string FormatLabel(Axis axis, double v)
        {
            if (Math.Abs(v) < 1e-12) v = 0;
            if (!string.IsNullOrEmpty(axis.Format))
            {
                try { return v.ToString(axis.Format, CultureInfo.CurrentCulture); }
                catch (FormatException) { }
            }
            return v.ToString("G6", CultureInfo.CurrentCulture);
        }

        private static int SymbolSizeOf(Series s)
        {
            return s.SymbolSize < 0 ? 7 : s.SymbolSize;
        }

        // ----------------------------------------------------------------------------------
        // drawing
        // ----------------------------------------------------------------------------------

        private void DrawChart(Graphics g, PlotLayout l)
        {
            RectangleF plot = l.Plot;
            if (!_plotBackColor.IsEmpty)
                using (var b = new SolidBrush(_plotBackColor)) g.FillRectangle(b, plot);

            // grid
            using (var minorPen = new Pen(Color.FromArgb(235, 235, 235)))
            {
                if (AxisX.MinorGrid) foreach (double v in l.X.Minor) DrawGridLine(g, minorPen, l, true, v);
                if (AxisY.MinorGrid) foreach (double v in l.Y.Minor) DrawGridLine(g, minorPen, l, false, v);
            }
            using (var px = new Pen(GridColor(AxisX)))
            using (var py = new Pen(GridColor(AxisY)))
            {
                if (AxisX.MajorGrid) foreach (double v in l.X.Major) DrawGridLine(g, px, l, true, v);
                if (AxisY.MajorGrid) foreach (double v in l.Y.Major) DrawGridLine(g, py, l, false, v);
            }

            // axes, labels and titles
            using (var axisPen = new Pen(Color.DimGray))
            using (var text = new SolidBrush(ForeColor))
            {
                if (AxisX.Position != Position.None)
                {
                    g.DrawLine(axisPen, plot.Left, plot.Bottom, plot.Right, plot.Bottom);
                    foreach (double v in l.X.Major)
                    {
                        float x = (float)l.X.ToPixel(v, plot);
                        if (float.IsNaN(x)) continue;
                        g.DrawLine(axisPen, x, plot.Bottom, x, plot.Bottom + 4);
                        if (AxisX.Labels)
                            DrawLabel(g, text, FormatLabel(AxisX, v), AxisX.LabelAngle, x, plot.Bottom + 6, true);
                    }
                    if (!string.IsNullOrEmpty(AxisX.Title))
                    {
                        SizeF ts = g.MeasureString(AxisX.Title, Font);
                        float ty = plot.Bottom + 6 + (l.XLabelH > 0 ? l.XLabelH + 6 : 0);
                        g.DrawString(AxisX.Title, Font, text, plot.Left + ((plot.Width - ts.Width) / 2), ty);
                    }
                }
                if (AxisY.Position != Position.None)
                {
                    bool right = AxisY.Position == Position.Right;
                    float ax = right ? plot.Right : plot.Left;
                    g.DrawLine(axisPen, ax, plot.Top, ax, plot.Bottom);
                    foreach (double v in l.Y.Major)
                    {
                        float y = (float)l.Y.ToPixel(v, plot);
                        if (float.IsNaN(y)) continue;
                        g.DrawLine(axisPen, right ? ax : ax - 4, y, right ? ax + 4 : ax, y);
                        if (AxisY.Labels)
                        {
                            string s = FormatLabel(AxisY, v);
                            SizeF ls = RotatedSize(g, s, AxisY.LabelAngle);
                            float lx = right ? ax + 6 : ax - 6 - ls.Width;
                            DrawLabel(g, text, s, AxisY.LabelAngle, lx + (ls.Width / 2), y - (ls.Height / 2), true);
                        }
                    }
                    if (!string.IsNullOrEmpty(AxisY.Title))
                    {
                        SizeF ts = g.MeasureString(AxisY.Title, Font);
                        float band = l.YLabelW > 0 ? l.YLabelW + 8 : 0;
                        float cx = right ? ax + band + (ts.Height / 2) + 2 : ax - band - (ts.Height / 2) - 2;
                        GraphicsState st = g.Save();
                        g.TranslateTransform(cx, plot.Top + (plot.Height / 2));
                        g.RotateTransform(right ? 90 : -90);
                        g.DrawString(AxisY.Title, Font, text, -ts.Width / 2, -ts.Height / 2);
                        g.Restore(st);
                    }
                }
                if (!l.HeaderRect.IsEmpty)
                    using (Font hf = HeaderFont())
                    using (var sf = new StringFormat { Alignment = StringAlignment.Center })
                        g.DrawString(Header.Content, hf, text, l.HeaderRect, sf);
            }

            // series, clipped to the plot
            GraphicsState clip = g.Save();
            g.SetClip(RectangleF.Inflate(plot, 1, 1));
            g.SmoothingMode = SmoothingMode.AntiAlias;
            for (int i = 0; i < Series.Count; i++)
                DrawSeries(g, l, Series[i], i);
            g.Restore(clip);

            DrawLegend(g, l);
        }

        private static Color GridColor(Axis axis)
        {
            Color c = axis.MajorGridStyle.StrokeColor;
            return c.IsEmpty ? Color.FromArgb(210, 210, 210) : c;
        }

        private static void DrawGridLine(Graphics g, Pen pen, PlotLayout l, bool x, double v)
        {
            RectangleF p = l.Plot;
            if (x)
            {
                float px = (float)l.X.ToPixel(v, p);
                if (!float.IsNaN(px)) g.DrawLine(pen, px, p.Top, px, p.Bottom);
            }
            else
            {
                float py = (float)l.Y.ToPixel(v, p);
                if (!float.IsNaN(py)) g.DrawLine(pen, p.Left, py, p.Right, py);
            }
        }

        /// <summary>Draws a label centred horizontally on x, its top at y, turned by angle degrees.</summary>
        private void DrawLabel(Graphics g, Brush b, string s, double angle, float x, float y, bool centred)
        {
            SizeF size = g.MeasureString(s, Font);
            if (angle == 0)
            {
                g.DrawString(s, Font, b, centred ? x - (size.Width / 2) : x, y);
                return;
            }
            SizeF rs = RotatedSize(g, s, angle);
            GraphicsState st = g.Save();
            g.TranslateTransform(x, y + (rs.Height / 2));
            g.RotateTransform((float)-angle);
            g.DrawString(s, Font, b, -size.Width / 2, -size.Height / 2);
            g.Restore(st);
        }

        private Color StrokeOf(Series s, int index)
        {
            Color c = s.Style.StrokeColor;
            return c.IsEmpty ? Palette[index % Palette.Length] : c;
        }

        private void DrawSeries(Graphics g, PlotLayout l, Series s, int index)
        {
            double[] xs = s.X, ys = s.Y;
            int n = Math.Min(xs.Length, ys.Length);
            if (n == 0) return;
            ChartType type = s.ChartTypeSet ? s.ChartType : _chartType;
            Color stroke = StrokeOf(s, index);
            float width = s.Style.StrokeWidth > 0 ? s.Style.StrokeWidth : 1f;

            var pts = new PointF[n];
            for (int i = 0; i < n; i++)
                pts[i] = new PointF(Clamp(l.X.ToPixel(xs[i], l.Plot)), Clamp(l.Y.ToPixel(ys[i], l.Plot)));

            if (type == ChartType.Line || type == ChartType.LineSymbols)
            {
                using (var pen = new Pen(stroke, width) { LineJoin = LineJoin.Round })
                {
                    var run = new List<PointF>();
                    for (int i = 0; i <= n; i++)
                    {
                        if (i < n && !float.IsNaN(pts[i].X) && !float.IsNaN(pts[i].Y))
                        {
                            run.Add(pts[i]);
                            continue;
                        }
                        DrawRun(g, pen, run, l.Plot.Width);
                        run.Clear();
                    }
                }
            }

            int size = SymbolSizeOf(s);
            if ((type == ChartType.Scatter || type == ChartType.LineSymbols) && size > 0)
            {
                Color fill = s.Style.FillColor.IsEmpty ? stroke : s.Style.FillColor;
                using (var brush = new SolidBrush(fill))
                using (var pen = new Pen(stroke, 1f))
                {
                    foreach (PointF p in pts)
                        if (!float.IsNaN(p.X) && !float.IsNaN(p.Y) && l.Plot.Contains(p))
                            DrawSymbol(g, brush, pen, s.SymbolMarker, p, size);
                }
            }
        }

        private static float Clamp(double v)
        {
            if (double.IsNaN(v)) return float.NaN;
            return (float)Math.Max(-1e6, Math.Min(1e6, v));
        }

        /// <summary>Draws a polyline; a run with many points per pixel column keeps, per column, its first, lowest, highest and last point.</summary>
        private static void DrawRun(Graphics g, Pen pen, List<PointF> run, float plotWidth)
        {
            if (run.Count < 2) return;
            if (run.Count <= 4 * Math.Max(plotWidth, 1))
            {
                g.DrawLines(pen, run.ToArray());
                return;
            }
            var reduced = new List<PointF>();
            int start = 0;
            while (start < run.Count)
            {
                int col = (int)Math.Floor(run[start].X);
                int end = start;
                int iMin = start, iMax = start;
                while (end + 1 < run.Count && (int)Math.Floor(run[end + 1].X) == col)
                {
                    end++;
                    if (run[end].Y < run[iMin].Y) iMin = end;
                    if (run[end].Y > run[iMax].Y) iMax = end;
                }
                reduced.Add(run[start]);
                if (iMin < iMax)
                {
                    reduced.Add(run[iMin]);
                    reduced.Add(run[iMax]);
                }
                else if (iMax < iMin)
                {
                    reduced.Add(run[iMax]);
                    reduced.Add(run[iMin]);
                }
                if (end != start) reduced.Add(run[end]);
                start = end + 1;
            }
            if (reduced.Count < 2) return;
            // a dense trace is drawn without anti-aliasing, which costs many times more there
            SmoothingMode mode = g.SmoothingMode;
            g.SmoothingMode = SmoothingMode.None;
            g.DrawLines(pen, reduced.ToArray());
            g.SmoothingMode = mode;
        }

        private static void DrawSymbol(Graphics g, Brush fill, Pen outline, SymbolMarker marker, PointF p, int size)
        {
            float r = size / 2f;
            switch (marker)
            {
                case SymbolMarker.Box:
                    g.FillRectangle(fill, p.X - r, p.Y - r, size, size);
                    g.DrawRectangle(outline, p.X - r, p.Y - r, size, size);
                    break;
                case SymbolMarker.Triangle:
                    {
                        PointF[] t = { new PointF(p.X, p.Y - r), new PointF(p.X + r, p.Y + r), new PointF(p.X - r, p.Y + r) };
                        g.FillPolygon(fill, t);
                        g.DrawPolygon(outline, t);
                        break;
                    }
                case SymbolMarker.Diamond:
                    {
                        PointF[] d = { new PointF(p.X, p.Y - r), new PointF(p.X + r, p.Y), new PointF(p.X, p.Y + r), new PointF(p.X - r, p.Y) };
                        g.FillPolygon(fill, d);
                        g.DrawPolygon(outline, d);
                        break;
                    }
                default:
                    g.FillEllipse(fill, p.X - r, p.Y - r, size, size);
                    g.DrawEllipse(outline, p.X - r, p.Y - r, size, size);
                    break;
            }
        }

        private void DrawLegend(Graphics g, PlotLayout l)
        {
            if (l.Legend.Count == 0) return;
            RectangleF box = l.LegendRect;
            using (var back = new SolidBrush(BackColor)) g.FillRectangle(back, box);
            using (var border = new Pen(Color.Gray)) g.DrawRectangle(border, box.X, box.Y, box.Width, box.Height);
            float rowH = Math.Max(Font.GetHeight(g), 12) + 4;
            using (var text = new SolidBrush(ForeColor))
            {
                for (int i = 0; i < l.Legend.Count; i++)
                {
                    Series s = l.Legend[i];
                    int index = Series.IndexOf(s);
                    float y = box.Top + 4 + (i * rowH) + (rowH / 2);
                    Color stroke = StrokeOf(s, index);
                    ChartType type = s.ChartTypeSet ? s.ChartType : _chartType;
                    if (type != ChartType.Scatter)
                        using (var pen = new Pen(stroke, Math.Max(1f, s.Style.StrokeWidth)))
                            g.DrawLine(pen, box.Left + 6, y, box.Left + 26, y);
                    if (type != ChartType.Line && SymbolSizeOf(s) > 0)
                        using (var fill = new SolidBrush(s.Style.FillColor.IsEmpty ? stroke : s.Style.FillColor))
                        using (var pen = new Pen(stroke))
                            DrawSymbol(g, fill, pen, s.SymbolMarker, new PointF(box.Left + 16, y), Math.Min(SymbolSizeOf(s), 10));
                    SizeF ts = g.MeasureString(s.Name, Font);
                    g.DrawString(s.Name, Font, text, box.Left + 32, y - (ts.Height / 2));
                }
            }
        }

        // ----------------------------------------------------------------------------------
        // layout and axis scale
        // ----------------------------------------------------------------------------------

        private sealed class PlotLayout
        {
            public Size Size;
            public RectangleF Plot;
            public RectangleF HeaderRect;
            public RectangleF LegendRect;
            public List<Series> Legend;
            public AxisScale X;
            public AxisScale Y;
            public float YLabelW;
            public float XLabelH;
        }

        /// <summary>The range of one axis, its ticks, and the conversion between values and pixels.</summary>
        private sealed class AxisScale
        {
            private readonly Axis _axis;
            private readonly bool _log;
            private readonly double _base;

            public AxisScale(Axis axis, double dataMin, double dataMax, int targetTicks)
            {
                _axis = axis;
                _log = axis.IsLog;
                _base = _log ? axis.LogBase : 10;
                bool minSet = IsUsable(axis.Min), maxSet = IsUsable(axis.Max);
                bool hasData = dataMin <= dataMax;
                double lo = minSet ? axis.Min : (hasData ? dataMin : (maxSet ? axis.Max - 1 : 0));
                double hi = maxSet ? axis.Max : (hasData ? dataMax : lo + 1);
                if (_log)
                {
                    if (!(lo > 0)) lo = hasData ? dataMin : 1;
                    if (!(hi > 0)) hi = lo * _base;
                    if (!minSet) lo = Math.Pow(_base, Math.Floor(LogB(lo) + 1e-9));
                    if (!maxSet) hi = Math.Pow(_base, Math.Ceiling(LogB(hi) - 1e-9));
                    if (hi <= lo) hi = lo * _base;
                }
                else
                {
                    if (hi == lo)
                    {
                        double d = lo == 0 ? 1 : Math.Abs(lo) * 0.1;
                        if (!minSet) lo -= d;
                        if (!maxSet || hi <= lo) hi += d;
                    }
                    double unit = Unit(hi - lo, targetTicks);
                    if (!minSet) lo = Math.Floor((lo / unit) + 1e-9) * unit;
                    if (!maxSet) hi = Math.Ceiling((hi / unit) - 1e-9) * unit;
                    if (hi <= lo) hi = lo + unit;
                }
                Lo = lo;
                Hi = hi;
                MakeTicks(targetTicks);
            }

            public double Lo { get; }

            public double Hi { get; }

            public List<double> Major { get; private set; }

            public List<double> Minor { get; private set; }

            private bool IsUsable(double v)
            {
                return !double.IsNaN(v) && !double.IsInfinity(v) && (!_log || v > 0);
            }

            private double LogB(double v)
            {
                return Math.Log(v) / Math.Log(_base);
            }

            private double Unit(double range, int targetTicks)
            {
                double u = _axis.MajorUnit;
                if (!double.IsNaN(u) && u > 0 && range / u <= 500 && range / u >= 1) return u;
                return NiceUnit(range, targetTicks);
            }

            private static double NiceUnit(double range, int targetTicks)
            {
                double raw = range / Math.Max(1, targetTicks);
                if (!(raw > 0) || double.IsInfinity(raw)) return 1;
                double mag = Math.Pow(10, Math.Floor(Math.Log10(raw)));
                double norm = raw / mag;
                double step = norm < 1.5 ? 1 : norm < 3 ? 2 : norm < 7 ? 5 : 10;
                return step * mag;
            }

            private void MakeTicks(int targetTicks)
            {
                Major = new List<double>();
                Minor = new List<double>();
                if (_log)
                {
                    int k0 = (int)Math.Floor(LogB(Lo) - 1e-9), k1 = (int)Math.Ceiling(LogB(Hi) + 1e-9);
                    for (int k = k0; k <= k1 && k - k0 < 400; k++)
                    {
                        double decade = Math.Pow(_base, k);
                        if (Inside(decade)) Major.Add(decade);
                        for (int m = 2; m < _base; m++)
                            if (Inside(m * decade)) Minor.Add(m * decade);
                    }
                    if (Major.Count >= 2) return;
                    // less than a decade shown: linear steps inside it
                    Major.Clear();
                }
                double unit = _log ? NiceUnit(Hi - Lo, targetTicks) : Unit(Hi - Lo, targetTicks);
                double start = Math.Ceiling((Lo / unit) - 1e-9);
                for (int i = 0; i < 1000; i++)
                {
                    double v = (start + i) * unit;
                    if (v > Hi + (unit * 1e-9)) break;
                    Major.Add(v);
                }
                if (_log) return;
                double minor = unit / 5;
                double mStart = Math.Ceiling((Lo / minor) - 1e-9);
                for (int i = 0; i < 5000; i++)
                {
                    double v = (mStart + i) * minor;
                    if (v > Hi + (minor * 1e-9)) break;
                    if ((long)Math.Round(mStart + i) % 5 != 0) Minor.Add(v);
                }
            }

            private bool Inside(double v)
            {
                return v >= Lo * (1 - 1e-9) && v <= Hi * (1 + 1e-9);
            }

            /// <summary>Position of a value along the axis, 0 at Lo and 1 at Hi; NaN if it cannot be shown.</summary>
            private double Fraction(double v)
            {
                if (double.IsNaN(v) || double.IsInfinity(v)) return double.NaN;
                if (_log)
                {
                    if (v <= 0) return double.NaN;
                    return (Math.Log(v) - Math.Log(Lo)) / (Math.Log(Hi) - Math.Log(Lo));
                }
                return (v - Lo) / (Hi - Lo);
            }

            private double FromFraction(double t)
            {
                if (_log) return Math.Exp(Math.Log(Lo) + (t * (Math.Log(Hi) - Math.Log(Lo))));
                return Lo + (t * (Hi - Lo));
            }

            public double ToPixel(double v, RectangleF plot)
            {
                double t = Fraction(v);
                if (double.IsNaN(t)) return double.NaN;
                if (_axis.IsX) return _axis.Reversed ? plot.Right - (t * plot.Width) : plot.Left + (t * plot.Width);
                return _axis.Reversed ? plot.Top + (t * plot.Height) : plot.Bottom - (t * plot.Height);
            }

            public double FromPixel(double p, RectangleF plot)
            {
                double t;
                if (_axis.IsX) t = _axis.Reversed ? (plot.Right - p) / plot.Width : (p - plot.Left) / plot.Width;
                else t = _axis.Reversed ? (p - plot.Top) / plot.Height : (plot.Bottom - p) / plot.Height;
                return FromFraction(t);
            }
        }
    }
}
