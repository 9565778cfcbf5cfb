/*
 * Shows an HVSR-style plot: a FlexChart supplies the axes and the data-to-screen mapping, and
 * everything visible inside the plot is painted on top of it on each render. The public setters
 * store the domain, heatmap, curves, point sets, selection, highlight and cursor text in fields,
 * then invalidate the chart. The chart's Rendered event calls DrawOverlay, which maps every item
 * through the chart's current axis transform, so zoom and pan move the overlay together with the
 * axes. The pan and zoom tools change only the axis Min and Max values. Mouse events that are not
 * part of a drag are passed on to listeners with data coordinates, and GetImage replays the same
 * overlay onto an exported bitmap.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.Chart;

namespace Easy_HVSR
{
    /// <summary>
    /// Controllo di visualizzazione HVSR dedicato: FlexChart C1 + immagine composita
    /// pre-calcolata (heatmap + griglia + curve + punti), disegnata nell'area del grafico.
    ///
    /// Ad ogni rendering del FlexChart la sovrapposizione viene ridisegnata in <see cref="fc_Rendered"/>.
    /// Il bitmap e' disegnato con lo <b>stesso</b> mapping dati/schermo degli assi
    /// -> nessun offset, nessun disallineamento. Zoom/pan e cursore lavorano
    /// su <b>questo</b> controllo.
    /// </summary>
    public class HeatPickChart : UserControl
    {
        public HeatPickChart()
        {
            // Repaints the whole control on resize, since the overlay depends on the plot
            // rectangle size.
            SetStyle(ControlStyles.ResizeRedraw, true);

            // The field initialisers have already run here, so the range used below is the default
            // 0..100 by 0..800.
            fc = new FlexChart
            {
                Dock = DockStyle.Fill,
                ChartType = C1.Chart.ChartType.Line,
            };
            fc.AxisX.MajorGrid = false;
            fc.AxisY.MajorGrid = false;
            fc.AxisX.Position = C1.Chart.Position.Right;
            fc.Legend.Position = C1.Chart.Position.Auto;
            fc.ToolTip.Active = false;

            // An invisible series whose two points are opposite corners of the default range.
            // Stroke and fill are transparent and the symbol size is zero, so all visible content
            // comes from the overlay.
            var serie = new Series
            {
                BindingX = "X",
                Binding = "Y",
                DataSource = new List<XY> { new XY(_fMin, _vMin), new XY(_fMax, _vMax) },
            };
            serie.Style.StrokeColor = Color.Transparent;
            serie.Style.FillColor = Color.Transparent;
            serie.SymbolSize = 0;
            fc.Series.Add(serie);

            Controls.Add(fc);

            // Each chart render triggers DrawOverlay. The mouse handlers implement the tools and
            // forward raw events.
            fc.Rendered += fc_Rendered;
            fc.MouseDown += fc_MouseDown;
            fc.MouseMove += fc_MouseMove;
            fc.MouseUp += fc_MouseUp;

            // Puts the stored range and grid steps onto the axes.
            ApplyAxes();
        }

        private readonly FlexChart fc;

        // ---- stato dati (aggiornato via API pubbliche) ----

        /// <summary>
        /// Range dominio: asse X = frequenza f [Hz], asse Y = secondo asse dati.
        /// </summary>
        public void SetRange(double fMin, double fMax, double vMin, double vMax)
        {
            // Stores the full domain. Grid, heatmap placement and custom labels use these values,
            // not the current zoomed axes. ApplyAxes also discards any zoom or pan.
            _fMin = fMin; _fMax = fMax;
            _vMin = vMin; _vMax = vMax;
            ApplyAxes();
        }

        private double _fMin, _fMax = 100.0;
        private double _vMin, _vMax = 800.0;

        /// <summary>Passo griglia asse orizzontale.</summary>
        public double StepX { get => _stepX; set { _stepX = value > 0 ? value : 10.0; ApplyAxes(); } }
        /// <summary>Passo griglia asse verticale.</summary>
        public double StepY { get => _stepY; set { _stepY = value > 0 ? value : 100.0; ApplyAxes(); } }

        /// <summary>Asse Y invertito.</summary>
        public bool ReversedY { get => _reversedY; set { _reversedY = value; fc.AxisY.Reversed = value; fc.Invalidate(); } }

        /// <summary>Titolo asse orizzontale.</summary>
        public string AxisXTitle { get => _axisXTitle; set { _axisXTitle = value ?? ""; fc.AxisX.Title = _yTickLabels == null ? _axisXTitle : ""; } }
        /// <summary>Titolo asse verticale.</summary>
        public string AxisYTitle { get => _axisYTitle; set { _axisYTitle = value ?? ""; fc.AxisY.Title = _yTickLabels == null ? _axisYTitle : ""; } }

        public string HeaderText { get => fc.Header.Content; set => fc.Header.Content = value; }

        private double _stepX = 10.0, _stepY = 100.0;

        /// <summary>Mostra/nasconde la griglia disegnata sopra l'immagine.</summary>
        public bool GridVisible { get => _gridVisible; set { _gridVisible = value; fc.Invalidate(); } }

        /// <summary>
        /// A non-empty dictionary switches both axes from the chart's own labels and titles to ones
        /// drawn in DrawOverlay. Keys are Y data values and values are the label texts. Null or an
        /// empty dictionary restores the built-in labels.
        /// </summary>
        public void SetYAxisLabels(IDictionary<double, string> labels)
        {
            _yTickLabels = (labels == null || labels.Count == 0) ? null : labels;
            fc.AxisX.Labels = _yTickLabels == null;
            fc.AxisY.Labels = _yTickLabels == null;
            fc.AxisX.Title = _yTickLabels == null ? _axisXTitle : "";
            fc.AxisY.Title = _yTickLabels == null ? _axisYTitle : "";
            if (_yTickLabels != null)
            {
                // Margins are sized from the text "1000" in the chart font. Left gets label width
                // plus one height for the rotated title. Top and bottom get two text rows for
                // ticks plus title. Right gets label width only.
                var sz = TextRenderer.MeasureText("1000", fc.Font);
                int a = sz.Height, b = sz.Width;
                fc.PlotMargin = new Padding(b + a + 8, a * 2 + 6, b + 8, a * 2 + 6);
            }
            fc.Invalidate();
        }

        private bool _gridVisible = true;
        private IDictionary<double, string> _yTickLabels;

        /// <summary>Campo di potenza disegnato sotto la griglia e le curve.</summary>
        public void SetHeatmap(double[,] power, Color colorLow, Color colorHigh, int numLevels = 0)
            => SetHeatmap(power, new[] { colorLow, colorHigh }, numLevels);

        /// <summary>
        /// Keeps the raw field so NumLevels and SetPalette can rebuild the bitmap later. A null
        /// palette or one with fewer than two colours is replaced by white-to-dark-red. The
        /// previous bitmap is disposed before the new one is built.
        /// </summary>
        public void SetHeatmap(double[,] power, Color[] palette, int numLevels = 0)
        {
            _power = power;
            _palette = (palette != null && palette.Length >= 2)
                ? palette : new[] { Color.White, Color.FromArgb(180, 0, 0) };
            _numLevels = numLevels;
            _heat?.Dispose();
            _heat = RenderHeatmap(power, _palette, numLevels);
            fc.Invalidate();
        }

        /// <summary>
        /// Drops the bitmap and the raw field, so later NumLevels or SetPalette changes do nothing
        /// until a new heatmap is set.
        /// </summary>
        public void ClearHeatmap()
        {
            _heat?.Dispose();
            _heat = null;
            _power = null;
            fc.Invalidate();
        }

        /// <summary>
        /// Band count for the colour lookup. A value of 0 or 1 gives a continuous gradient.
        /// Changing it rebuilds the bitmap only when a field is loaded.
        /// </summary>
        public int NumLevels
        {
            get => _numLevels;
            set
            {
                _numLevels = value;
                if (_power != null) { _heat?.Dispose(); _heat = RenderHeatmap(_power, _palette, _numLevels); fc.Invalidate(); }
            }
        }

        /// <summary>
        /// Unlike SetHeatmap, an invalid palette here keeps the current one rather than the
        /// default.
        /// </summary>
        public void SetPalette(Color[] palette)
        {
            if (palette != null && palette.Length >= 2) _palette = palette;
            if (_power != null) { _heat?.Dispose(); _heat = RenderHeatmap(_power, _palette, _numLevels); fc.Invalidate(); }
        }

        private Bitmap _heat;
        private bool _reversedY;
        /// <summary>
        /// Default palette shared by SetHeatmap's fallback.
        /// </summary>
        private Color[] _palette = { Color.White, Color.FromArgb(180, 0, 0) };
        private int _numLevels = 0;
        private double[,] _power;

        public Font AxisFont { get => fc.Font; set { if (value != null) fc.Font = value; } }

        /// <summary>
        /// The position is in data units. The label box is drawn only when active and the text is
        /// non-empty.
        /// </summary>
        public void SetCursorInfo(bool active, double f = 0, double v = 0, string text = "")
        {
            _cursorActive = active;
            _cursorPt = new PointF((float)f, (float)v);
            _cursorText = text ?? "";
            fc.Invalidate();
        }

        private bool _cursorActive = false;
        private PointF _cursorPt;
        private string _cursorText = "";

        // ---- dettaglio: curve, punti, selezione, highlight ----

        public class Curve
        {
            public PointF[] Pts;
            public bool Symbol;
            public bool Stepped;
            public Color Col = Color.Green;
            public float Width = 2f;
            public bool AsLine = true;
            /// <summary>
            /// Radius in pixels, so each dot is twice this wide.
            /// </summary>
            public float SymbolSize = 4f;
        }

        /// <summary>
        /// Marker set. Size is half the marker's width in pixels.
        /// </summary>
        public class PointSet
        {
            public PointF[] Pts;
            public SymbolShape Shape;
            public Color Col = Color.Green;
            public float Size = 4f;
        }

        public enum SymbolShape { Diamond, Dot, Square }

        private readonly List<Curve> _curves = new List<Curve>();
        private readonly List<PointSet> _points = new List<PointSet>();

        public void SetCurves(IEnumerable<Curve> curves)
        {
            _curves.Clear();
            if (curves != null) _curves.AddRange(curves);
            fc.Invalidate();
        }

        public void SetPoints(IEnumerable<PointSet> points)
        {
            _points.Clear();
            if (points != null) _points.AddRange(points);
            fc.Invalidate();
        }

        /// <summary>
        /// Both corners are data coordinates in any order. DrawOverlay normalises them into a
        /// rectangle.
        /// </summary>
        public void SetSelectionRect(bool active, double fA, double vA, double fB, double vB)
        {
            _selActive = active; _selA = new PointF((float)fA, (float)vA); _selB = new PointF((float)fB, (float)vB);
            fc.Invalidate();
        }

        /// <summary>
        /// Draws a 10-pixel blue circle around the given data point while active.
        /// </summary>
        public void SetHighlight(bool active, double f = 0, double v = 0)
        {
            _highlightActive = active; _highlight = new PointF((float)f, (float)v); fc.Invalidate();
        }

        // ---- strumenti ----

        public enum ETool { None, Pan, Zoom }

        public void RedrawChart() => fc.Invalidate();

        /// <summary>
        /// Setting a tool cancels any drag in progress and picks a matching mouse cursor.
        /// </summary>
        public ETool ActiveTool { get => _tool; set { _tool = value; _dragging = false; switch (value) { case ETool.Pan: fc.Cursor = Cursors.SizeAll; break; case ETool.Zoom: fc.Cursor = Cursors.Cross; break; default: fc.Cursor = Cursors.Default; break; } } }

        /// <summary>
        /// Moves each axis edge inward by factor times the current span. For example, X 0..100 with
        /// factor 0.1 becomes 10..90. Negative factors widen the view, and 0.5 collapses it to a
        /// single value.
        /// </summary>
        public void ZoomBy(double factor)
        {
            // Axis Min and Max are read as objects. When null or not convertible, the full domain
            // is used instead.
            double x0 = ToDbl(fc.AxisX.Min, _fMin), x1 = ToDbl(fc.AxisX.Max, _fMax);
            double y0 = ToDbl(fc.AxisY.Min, _vMin), y1 = ToDbl(fc.AxisY.Max, _vMax);
            double dx = (x1 - x0) * factor, dy = (y1 - y0) * factor;
            fc.AxisX.Min = x0 + dx; fc.AxisX.Max = x1 - dx;
            fc.AxisY.Min = y0 + dy; fc.AxisY.Max = y1 - dy;
            fc.Invalidate();
        }

        /// <summary>
        /// Restores the full stored domain, undoing zoom and pan.
        /// </summary>
        public void ZoomAll() => ApplyAxes();

        private static double ToDbl(object o, double fallback)
        {
            try { return o == null ? fallback : Convert.ToDouble(o); } catch { return fallback; }
        }

        private ETool _tool = ETool.None;
        private bool _dragging;
        private Point _lastPix;
        private PointF _zoomAnchor;
        private bool _selActive;
        private PointF _selA, _selB;
        private Color _selFill = Color.FromArgb(80, 255, 128, 0);
        private bool _highlightActive;
        private PointF _highlight;
        private string _axisXTitle = "";
        private string _axisYTitle = "";

        /// <summary>
        /// Both conversions use the chart's current axes, so results change after zoom or pan.
        /// </summary>
        public PointF DataToPixel(double f, double v) => fc.DataToPoint(new PointF((float)f, (float)v));
        public PointF PixelToData(double px, double py) => fc.PointToData(new PointF((float)px, (float)py));

        public Bitmap GetImage() => GetImage(0, 0);

        /// <summary>
        /// A size of 0 or less means the control size, but never smaller than 1000×500. The caller
        /// owns and must dispose the returned bitmap.
        /// </summary>
        public Bitmap GetImage(int larghezza, int altezza)
        {
            int w = larghezza > 0 ? larghezza : Math.Max(fc.Width, 1000);
            int h = altezza > 0 ? altezza : Math.Max(fc.Height, 500);
            var bmp = new Bitmap(w, h);
            Chart2D.RenderaSuBitmap(fc, this, bmp, w, h);
            // The overlay is painted onto the same bitmap after the chart, as in an on-screen
            // paint.
            using (var g = Graphics.FromImage(bmp)) DrawOverlay(g);
            return bmp;
        }

        public void SaveImage(string path, System.Drawing.Imaging.ImageFormat format = null)
        {
            // PNG is used when no format is given. The temporary bitmap is disposed after saving.
            using (var bmp = GetImage()) bmp.Save(path, format ?? System.Drawing.Imaging.ImageFormat.Png);
        }

        // ============================================================
        // RENDER (FlexChart rebuild)
        // ============================================================

        private void ApplyAxes()
        {
            // Returns early while fc is still unassigned.
            if (fc == null) return;
            fc.AxisX.Min = _fMin;
            fc.AxisX.Max = _fMax;
            fc.AxisX.MajorUnit = _stepX;
            fc.AxisY.Min = _vMin;
            fc.AxisY.Max = _vMax;
            fc.AxisY.MajorUnit = _stepY;
            fc.Invalidate();
        }

        private void fc_Rendered(object sender, RenderEventArgs e)
        {
            DrawOverlay(e.Graphics);
        }

        /// <summary>
        /// Draws in a fixed order so later items sit on top: heatmap, grid, curves, point sets,
        /// selection, highlight, cursor box. Those are clipped to the plot. Then, unclipped, come
        /// the custom labels and the AfterRender callback. Nothing is drawn while the plot is under
        /// 2 pixels in either dimension.
        /// </summary>
        private void DrawOverlay(Graphics g)
        {
            if (g == null) return;
            RectangleF plot = fc.PlotRect;
            if (plot.Width < 2 || plot.Height < 2) return;

            // Clip and smoothing are saved so the caller's Graphics is left as it was.
            Region savedClip = g.Clip;
            var savedSmooth = g.SmoothingMode;
            g.SetClip(plot);

            if (_heat != null)
            {
                // The bitmap spans the full domain, with (fMin, vMax) and (fMax, vMin) as corners.
                // Taking min and max of the mapped corners keeps the rectangle positive when the Y
                // axis is reversed.
                PointF cTL = fc.DataToPoint(new PointF((float)_fMin, (float)_vMax));
                PointF cBR = fc.DataToPoint(new PointF((float)_fMax, (float)_vMin));
                var rect = RectangleF.FromLTRB(Math.Min(cTL.X, cBR.X), Math.Min(cTL.Y, cBR.Y),
                                               Math.Max(cTL.X, cBR.X), Math.Max(cTL.Y, cBR.Y));
                // Bicubic scaling smooths the stretched cells. Half pixel offset keeps cell edges
                // aligned with the mapped rectangle.
                g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic;
                g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.Half;
                g.DrawImage(_heat, rect);
            }

            if (_gridVisible) DrawGrid(g, plot);

            // Anti-aliasing applies to curves, markers and shapes, and is reset before the labels.
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
            foreach (var c in _curves) DrawCurve(g, c);

            foreach (var ps in _points) DrawPointSet(g, ps);

            if (_selActive)
            {
                PointF p1 = fc.DataToPoint(_selA), p2 = fc.DataToPoint(_selB);
                var r = RectangleF.FromLTRB(Math.Min(p1.X, p2.X), Math.Min(p1.Y, p2.Y),
                                            Math.Max(p1.X, p2.X), Math.Max(p1.Y, p2.Y));
                using (var fill = new SolidBrush(_selFill)) g.FillRectangle(fill, r.X, r.Y, r.Width, r.Height);
                g.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height);
            }

            if (_highlightActive)
            {
                PointF p = fc.DataToPoint(_highlight);
                using (var pen = new Pen(Color.Blue, 1.5f)) g.DrawEllipse(pen, p.X - 5, p.Y - 5, 10, 10);
            }

            if (_cursorActive && !string.IsNullOrEmpty(_cursorText))
            {
                PointF p = fc.DataToPoint(_cursorPt);
                using (var font = new Font("Microsoft Sans Serif", 8f))
                {
                    var sz = g.MeasureString(_cursorText, font);
                    var box = new RectangleF(p.X + 12, p.Y - sz.Height - 2, sz.Width + 6, sz.Height + 2);
                    using (var bg = new SolidBrush(Color.LightSalmon)) g.FillRectangle(bg, box);
                    g.DrawRectangle(Pens.Gray, box.X, box.Y, box.Width, box.Height);
                    g.DrawString(_cursorText, font, Brushes.Black, box.X + 3, box.Y + 1);
                }
            }

            g.SmoothingMode = savedSmooth;
            // Restoring the clip before the labels lets them land in the margins outside the plot.
            g.Clip = savedClip;

            if (_yTickLabels != null)
            {
                using (var font = new Font("Microsoft Sans Serif", 8f))
                {
                    foreach (var kv in _yTickLabels)
                    {
                        // Each label is placed at its key's Y pixel and drawn on both the left and
                        // right sides. Keys more than a pixel outside the visible plot are
                        // skipped.
                        float py = fc.DataToPoint(new PointF((float)_fMin, (float)kv.Key)).Y;
                        if (py < plot.Top - 1 || py > plot.Bottom + 1) continue;
                        var sz = g.MeasureString(kv.Value, font);
                        g.DrawString(kv.Value, font, Brushes.Black, plot.Left - sz.Width - 4, py - sz.Height / 2);
                        g.DrawString(kv.Value, font, Brushes.Black, plot.Right + 4, py - sz.Height / 2);
                    }
                    // X labels come from about five rounded steps over the full domain. They are
                    // drawn above and below the plot, skipping any outside it. Format "0.###"
                    // gives 12.5 → "12.5" and 20 → "20".
                    foreach (double fv in NiceTicks(_fMin, _fMax, 5))
                    {
                        float px = fc.DataToPoint(new PointF((float)fv, (float)_vMin)).X;
                        if (px < plot.Left - 1 || px > plot.Right + 1) continue;
                        string lb = fv.ToString("0.###");
                        var sz = g.MeasureString(lb, font);
                        g.DrawString(lb, font, Brushes.Black, px - sz.Width / 2, plot.Top - sz.Height - 1);
                        g.DrawString(lb, font, Brushes.Black, px - sz.Width / 2, plot.Bottom + 1);
                    }
                    if (!string.IsNullOrEmpty(_axisXTitle))
                    {
                        var sz = g.MeasureString(_axisXTitle, font);
                        float cx = plot.Left + (plot.Width - sz.Width) / 2;
                        // The title sits one text row beyond each tick row, below the bottom
                        // labels and above the top ones.
                        g.DrawString(_axisXTitle, font, Brushes.Black, cx, plot.Bottom + 1 + font.Height + 1);
                        g.DrawString(_axisXTitle, font, Brushes.Black, cx, plot.Top - 2 * font.Height - 2);
                    }
                    if (!string.IsNullOrEmpty(_axisYTitle))
                    {
                        var sz = g.MeasureString(_axisYTitle, font);
                        // After a −90° rotation, text runs upward from its origin. Placing the
                        // origin at top + (height + text width)/2 centres the title vertically
                        // near the left edge.
                        float cy = plot.Top + (plot.Height + sz.Width) / 2;
                        var state = g.Save();
                        g.TranslateTransform(1, cy);
                        g.RotateTransform(-90f);
                        g.DrawString(_axisYTitle, font, Brushes.Black, 0, 0);
                        g.Restore(state);
                    }
                }
            }

            // Listeners receive the unclipped Graphics and the plot rectangle after all built-in
            // drawing.
            AfterRender?.Invoke(g, plot);
        }

        // ========================= PRIMITIVE DISEGNO =========================

        private void DrawGrid(Graphics g, RectangleF plot)
        {
            // Lines fall on multiples of the step, starting at the first multiple not below the
            // minimum. For example, fMin 3 with step 10 gives 10, 20, …, 100. The 1e-6 tolerance
            // keeps a line at the maximum despite rounding. The plot clip hides lines outside the
            // current view.
            using (var pen = new Pen(Color.FromArgb(60, 0, 0, 0)))
            {
                for (double x = Math.Ceiling(_fMin / _stepX) * _stepX; x <= _fMax + 1e-6; x += _stepX)
                {
                    float px = fc.DataToPoint(new PointF((float)x, (float)_vMin)).X;
                    g.DrawLine(pen, px, plot.Top, px, plot.Bottom);
                }
                for (double y = Math.Ceiling(_vMin / _stepY) * _stepY; y <= _vMax + 1e-6; y += _stepY)
                {
                    float py = fc.DataToPoint(new PointF((float)_fMin, (float)y)).Y;
                    g.DrawLine(pen, plot.Left, py, plot.Right, py);
                }
            }
        }

        private void DrawCurve(Graphics g, Curve c)
        {
            // An empty or null curve draws nothing. A single point draws only its symbol, if
            // enabled.
            if (c.Pts == null || c.Pts.Length == 0) return;
            var pix = new PointF[c.Pts.Length];
            for (int i = 0; i < c.Pts.Length; i++) pix[i] = fc.DataToPoint(c.Pts[i]);

            if (c.AsLine && pix.Length >= 2)
            {
                using (var pen = new Pen(c.Col, c.Width))
                {
                    if (c.Stepped)
                    {
                        // gradini: segmento orizzontale poi verticale per ogni punto
                        var path = new List<PointF> { pix[0] };
                        // For example, pixels (0,0) and (10,5) become the path (0,0), (10,0),
                        // (10,5).
                        for (int i = 1; i < pix.Length; i++)
                        {
                            path.Add(new PointF(pix[i].X, pix[i - 1].Y));
                            path.Add(pix[i]);
                        }
                        g.DrawLines(pen, path.ToArray());
                    }
                    else g.DrawLines(pen, pix);
                }
            }
            if (c.Symbol)
            {
                using (var br = new SolidBrush(c.Col))
                    foreach (var p in pix)
                        g.FillEllipse(br, p.X - c.SymbolSize, p.Y - c.SymbolSize,
                                      c.SymbolSize * 2, c.SymbolSize * 2);
            }
        }

        /// <summary>
        /// Each marker is filled with Col and outlined in a darker shade of it. Dot, and any other
        /// shape value, draws a circle.
        /// </summary>
        private void DrawPointSet(Graphics g, PointSet ps)
        {
            if (ps.Pts == null) return;
            using (var br = new SolidBrush(ps.Col))
            using (var pen = new Pen(ControlPaint.Dark(ps.Col), 1f))
            {
                foreach (var d in ps.Pts)
                {
                    var p = fc.DataToPoint(d);
                    switch (ps.Shape)
                    {
                        case SymbolShape.Diamond:
                            var diamond = new[] { new PointF(p.X, p.Y - ps.Size), new PointF(p.X + ps.Size, p.Y),
                                                  new PointF(p.X, p.Y + ps.Size), new PointF(p.X - ps.Size, p.Y) };
                            g.FillPolygon(br, diamond); g.DrawPolygon(pen, diamond); break;
                        case SymbolShape.Square:
                            g.FillRectangle(br, p.X - ps.Size, p.Y - ps.Size, ps.Size * 2, ps.Size * 2);
                            g.DrawRectangle(pen, p.X - ps.Size, p.Y - ps.Size, ps.Size * 2, ps.Size * 2); break;
                        default:
                            g.FillEllipse(br, p.X - ps.Size, p.Y - ps.Size, ps.Size * 2, ps.Size * 2);
                            g.DrawEllipse(pen, p.X - ps.Size, p.Y - ps.Size, ps.Size * 2, ps.Size * 2); break;
                    }
                }
            }
        }

        // ============================================================
        // HIT TEST / STRUMENTI (zoom-drag, pan, eventi grezzi)
        // ============================================================

        private void fc_MouseDown(object sender, MouseEventArgs e)
        {
            // A left press with Pan or Zoom active starts a drag. The press is not forwarded, and
            // the data point under the cursor becomes the zoom anchor.
            if (_tool != ETool.None && e.Button == MouseButtons.Left)
            {
                _dragging = true;
                _lastPix = e.Location;
                _zoomAnchor = SafePointToData(e.Location);
                return;
            }

            // Otherwise the press is forwarded with data coordinates. These are NaN when the
            // conversion throws.
            var dp = SafePointToData(e.Location);
            ChartMouseDown?.Invoke(this, e, dp.X, dp.Y);
        }

        private void fc_MouseMove(object sender, MouseEventArgs e)
        {
            // During a drag, only the movement since the previous event is applied. _lastPix is
            // then advanced so each move is counted once.
            if (_dragging)
            {
                switch (_tool)
                {
                    case ETool.Pan: DoPan(_lastPix, e.Location); break;
                    case ETool.Zoom: DoDragZoom(_lastPix, e.Location); break;
                }
                _lastPix = e.Location;
                return;
            }
            var dp = SafePointToData(e.Location);
            ChartMouseMove?.Invoke(this, e, dp.X, dp.Y);
        }

        private void fc_MouseUp(object sender, MouseEventArgs e)
        {
            // The release that ends a drag is consumed and not forwarded.
            if (_dragging) { _dragging = false; return; }
            var dp = SafePointToData(e.Location);
            ChartMouseUp?.Invoke(this, e, dp.X, dp.Y);
        }

        /// <summary>
        /// Axes shift opposite to the data delta, so the content follows the cursor. For example, a
        /// move from data x 20 to 25 turns X 0..100 into −5..95.
        /// </summary>
        private void DoPan(Point fromPix, Point toPix)
        {
            PointF fromData = SafePointToData(fromPix);
            PointF toData = SafePointToData(toPix);
            if (float.IsNaN(fromData.X) || float.IsNaN(toData.X)) return;

            double dx = toData.X - fromData.X;
            double dy = toData.Y - fromData.Y;
            fc.AxisX.Min = ToDbl(fc.AxisX.Min, _fMin) - dx;
            fc.AxisX.Max = ToDbl(fc.AxisX.Max, _fMax) - dx;
            fc.AxisY.Min = ToDbl(fc.AxisY.Min, _vMin) - dy;
            fc.AxisY.Max = ToDbl(fc.AxisY.Max, _vMax) - dy;
            fc.Invalidate();
        }

        /// <summary>
        /// Dragging up gives a factor below 1 and zooms in around the mouse-down anchor. Dragging
        /// down zooms out. For example, 20 pixels up gives factor 0.9, which turns X 0..100 with
        /// anchor 50 into 5..95. Each move event is limited to 0.5..1.5.
        /// </summary>
        private void DoDragZoom(Point fromPix, Point toPix)
        {
            int deltaY = fromPix.Y - toPix.Y;
            if (deltaY == 0) return;
            if (float.IsNaN(_zoomAnchor.X)) return;
            double factor = 1 - deltaY / 200.0;
            if (factor < 0.5) factor = 0.5;
            if (factor > 1.5) factor = 1.5;

            double dataX = _zoomAnchor.X, dataY = _zoomAnchor.Y;
            fc.AxisX.Min = dataX - (dataX - ToDbl(fc.AxisX.Min, _fMin)) * factor;
            fc.AxisX.Max = dataX + (ToDbl(fc.AxisX.Max, _fMax) - dataX) * factor;
            fc.AxisY.Min = dataY - (dataY - ToDbl(fc.AxisY.Min, _vMin)) * factor;
            fc.AxisY.Max = dataY + (ToDbl(fc.AxisY.Max, _vMax) - dataY) * factor;
            fc.Invalidate();
        }

        /// <summary>
        /// Gives NaN coordinates instead of an exception when the chart cannot convert the point.
        /// </summary>
        private PointF SafePointToData(Point p)
        {
            try { return fc.PointToData(new PointF(p.X, p.Y)); }
            catch { return new PointF(float.NaN, float.NaN); }
        }

        /// <summary>
        /// Picks a step of 1, 2, 5 or 10 times a power of ten near span/target. For example, 0..100
        /// with target 5 gives raw 20 and norm 2, so the step is 20 and the ticks are 0, 20, …,
        /// 100. A NaN or empty range returns only min. Output is capped at 1000 ticks.
        /// </summary>
        private static List<double> NiceTicks(double min, double max, int target)
        {
            var ticks = new List<double>();
            if (double.IsNaN(min) || double.IsNaN(max) || max <= min) { ticks.Add(min); return ticks; }
            double raw = (max - min) / Math.Max(1, target);
            double mag = Math.Pow(10, Math.Floor(Math.Log10(raw)));
            double norm = raw / mag;
            double step = (norm < 1.5 ? 1 : norm < 3 ? 2 : norm < 7 ? 5 : 10) * mag;
            double first = Math.Ceiling(min / step) * step;
            for (double t = first; t <= max + step * 1e-3 && ticks.Count < 1000; t += step) ticks.Add(t);
            return ticks;
        }

        /// <summary>
        /// Builds one pixel per cell. Row index runs along the vertical axis and column index along
        /// frequency. The caller owns the returned bitmap. It returns null when either dimension is
        /// zero.
        /// </summary>
        private static Bitmap RenderHeatmap(double[,] power, Color[] palette, int numLevels)
        {
            int nV = power.GetLength(0), nF = power.GetLength(1);
            if (nV < 1 || nF < 1) return null;

            // Minimum and maximum skip NaN cells. An all-NaN field falls back to 0..1. The range
            // is at least 1e-7, so a flat field does not divide by zero.
            double dmin = double.MaxValue, dmax = double.MinValue;
            for (int r = 0; r < nV; r++)
            {
                for (int c = 0; c < nF; c++)
                {
                    double v = power[r, c];
                    if (double.IsNaN(v)) continue;
                    if (v < dmin) dmin = v;
                    if (v > dmax) dmax = v;
                }
            }
            if (dmin == double.MaxValue) dmin = 0;
            if (dmax == double.MinValue) dmax = 1;
            double range = Math.Max(dmax - dmin, 1e-7);

            // A 256-entry colour table. With numLevels n > 1, each t is snapped to
            // floor(t·n)/(n−1). For example, n = 4 gives the bands 0, 1/3, 2/3 and 1, with the top
            // value 4/3 clamped to 1.
            var lut = new int[256];
            for (int i = 0; i < 256; i++)
            {
                double t = i / 255.0;
                if (numLevels > 1)
                {
                    t = Math.Floor(t * numLevels) / (numLevels - 1);
                    if (t > 1) t = 1;
                }
                lut[i] = PaletteLerp(palette, t);
            }

            var bmp = new Bitmap(nF, nV, System.Drawing.Imaging.PixelFormat.Format32bppArgb);
            var dataOut = bmp.LockBits(new Rectangle(0, 0, nF, nV), System.Drawing.Imaging.ImageLockMode.WriteOnly,
                                       System.Drawing.Imaging.PixelFormat.Format32bppArgb);
            try
            {
                int stride = dataOut.Stride;
                // Rows are filled in a managed buffer using the bitmap stride, then copied in one
                // call.
                var buf = new byte[stride * nV];
                for (int r = 0; r < nV; r++)
                {
                    // Bitmap rows run top-down, so power row 0 ends up on the bottom row, matching
                    // vMin at the bottom of the drawn rectangle.
                    int oppoRow = nV - 1 - r;
                    int rowOff = r * stride;
                    for (int c = 0; c < nF; c++)
                    {
                        double v = power[oppoRow, c];
                        // NaN cells take the colour of the minimum.
                        if (double.IsNaN(v)) v = dmin;
                        double t = (v - dmin) / range;
                        if (t < 0) t = 0; if (t > 1) t = 1;
                        int col = lut[(int)(t * 255)];
                        int o = rowOff + c * 4;
                        // Format32bppArgb stores each pixel as blue, green, red, alpha in memory.
                        // Alpha 255 makes every cell opaque.
                        buf[o] = (byte)(col & 0xFF);
                        buf[o + 1] = (byte)((col >> 8) & 0xFF);
                        buf[o + 2] = (byte)((col >> 16) & 0xFF);
                        buf[o + 3] = 255;
                    }
                }
                System.Runtime.InteropServices.Marshal.Copy(buf, 0, dataOut.Scan0, buf.Length);
            }
            finally { bmp.UnlockBits(dataOut); }
            return bmp;
        }

        /// <summary>
        /// Returns a packed 0xRRGGBB value. t is spread across the palette segments. For example,
        /// with three colours, t = 0.75 gives s = 1.5, so the colour is halfway between palette[1]
        /// and palette[2]. Because t &lt; 1 at that point, i + 1 stays inside the array.
        /// </summary>
        private static int PaletteLerp(Color[] palette, double t)
        {
            if (palette == null || palette.Length == 0) return 0;
            if (palette.Length == 1) return (palette[0].R << 16) | (palette[0].G << 8) | palette[0].B;
            if (t <= 0) return (palette[0].R << 16) | (palette[0].G << 8) | palette[0].B;
            if (t >= 1) { var cl = palette[palette.Length - 1]; return (cl.R << 16) | (cl.G << 8) | cl.B; }
            double s = t * (palette.Length - 1);
            int i = (int)Math.Floor(s);
            double f = s - i;
            return Lerp(palette[i], palette[i + 1], f);
        }

        /// <summary>
        /// Each channel is interpolated separately, rounded and limited to 0..255.
        /// </summary>
        private static int Lerp(Color a, Color b, double t)
        {
            int r = Clamp8(a.R + (b.R - a.R) * t);
            int g = Clamp8(a.G + (b.G - a.G) * t);
            int bl = Clamp8(a.B + (b.B - a.B) * t);
            return (r << 16) | (g << 8) | bl;
        }

        private static int Clamp8(double v)
        {
            int x = (int)Math.Round(v);
            return x < 0 ? 0 : (x > 255 ? 255 : x);
        }

        /// <summary>
        /// Binding item for the invisible series. Its property names match BindingX and Binding.
        /// </summary>
        private class XY
        {
            public double X { get; set; }
            public double Y { get; set; }
            public XY(double x, double y) { X = x; Y = y; }
        }

        // ============================================================
        // INTERFACCIA PUBBLICA
        // ============================================================

        public event ChartMouseHandler ChartMouseDown;
        /// <summary>
        /// Raised only for mouse events that are not part of a Pan or Zoom drag. The data
        /// coordinates come from the current axes and may be NaN.
        /// </summary>
        public event ChartMouseHandler ChartMouseMove;
        public event ChartMouseHandler ChartMouseUp;
        /// <summary>
        /// Raised at the end of every overlay paint, both on screen and in GetImage.
        /// </summary>
        public event AfterRenderHandler AfterRender;

        public delegate void ChartMouseHandler(object sender, MouseEventArgs e, double dataX, double dataY);
        public delegate void AfterRenderHandler(Graphics g, RectangleF plot);
    }
}
