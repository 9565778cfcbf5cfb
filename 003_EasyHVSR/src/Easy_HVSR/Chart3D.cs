/*
 * Wraps a HeatPickChart heatmap in a UserControl, with a model of grid data, axes, Y value labels
 * and palette choice. Assigning ChartData3D.SetIrGrid runs ApplyGrid. It takes data bounds from
 * the X and Y arrays, resamples the grid onto evenly spaced cells by nearest axis value, and
 * pushes range, palette, titles and labels to the heatmap. Later changes to an axis range, title,
 * label set or colour set push only their own part. Axis bounds left unset follow the data bounds
 * stored by the last ApplyGrid. Coordinate conversion, image export and printing all go through
 * the inner heatmap.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Linq;
using System.Windows.Forms;

namespace Easy_HVSR
{
    /// <summary>Drop-in replacement for ChartDataSet3D (2026.16 — regular grid)</summary>
    public class Chart3DDataSetIrGrid
    {
        /// <summary>Asse X, allineato per COLONNA di <see cref="GridData"/>.</summary>
        public double[] X { get; }
        /// <summary>Asse Y, allineato per RIGA di <see cref="GridData"/>.</summary>
        public double[] Y { get; }
        /// <summary>Griglia REGOLARE [riga di Y, colonna di X].</summary>
        public double[,] GridData { get; }

        /// <summary>
        /// Stores the caller's arrays as given. The heatmap reads them only when SetIrGrid is
        /// assigned, so later edits appear only after another assignment.
        /// </summary>
        public Chart3DDataSetIrGrid(double[] x, double[] y, double[,] grid)
        { X = x; Y = y; GridData = grid; }

        /// <summary>
        /// Each bound scans its array on every read and is 0 for a null or empty axis.
        /// </summary>
        public double MinX => X == null || X.Length == 0 ? 0 : X.Min();
        public double MaxX => X == null || X.Length == 0 ? 0 : X.Max();
        public double MinY => Y == null || Y.Length == 0 ? 0 : Y.Min();
        public double MaxY => Y == null || Y.Length == 0 ? 0 : Y.Max();
    }

    /// <summary>Etichette testuali sull'asse Y</summary>
    public class ValueLabelCollection3D
    {
        private readonly Chart3D _o;
        /// <summary>
        /// Keyed by axis value, so adding an existing value replaces its text.
        /// </summary>
        internal readonly Dictionary<double, string> labels = new Dictionary<double, string>();
        internal ValueLabelCollection3D(Chart3D o) { _o = o; }
        public void Clear() { labels.Clear(); _o?.ApplyAxisLabels(); }
        public void Add(double value, string text) { labels[value] = text; _o?.ApplyAxisLabels(); }
    }

    public class Axis3D
    {
        private readonly Chart3D _o;
        private readonly bool _isX;
        public bool AutoMajor { get; set; } = true;
        public bool AutoMax { get; set; } = true;
        public AnnotationMethodEnum AnnoMethod { get; set; } = AnnotationMethodEnum.Numeric;
        public ValueLabelCollection3D ValueLabels { get; }
        private string _title = "";
        /// <summary>
        /// A null title is stored as empty.
        /// </summary>
        public string Title { get => _title; set { _title = value ?? ""; _o?.ApplyAxisTitles(); } }
        private double? _min, _max;
        /// <summary>
        /// An unset bound reports the data bound stored on the chart by the last ApplyGrid. Setting
        /// either bound reapplies the whole range.
        /// </summary>
        public double Min { get => _min ?? (_isX ? _o.DataXMin : _o.DataYMin); set { _min = value; _o?.ApplyRange(); } }
        public double Max { get => _max ?? (_isX ? _o.DataXMax : _o.DataYMax); set { _max = value; _o?.ApplyRange(); } }
        internal double? MinN => _min;
        internal double? MaxN => _max;
        internal Axis3D(Chart3D o, bool isX) { _o = o; _isX = isX; ValueLabels = new ValueLabelCollection3D(o); }
    }

    public class ContourStyles3D
    {
        private readonly Chart3D _o;
        private ColorSetEnum _colorSet = ColorSetEnum.RevRainbow;
        /// <summary>
        /// A change re-sends only the palette and does not rebuild the grid.
        /// </summary>
        public ColorSetEnum ColorSet { get => _colorSet; set { _colorSet = value; _o?.ApplyPalette(); } }
        internal ContourStyles3D(Chart3D o) { _o = o; }
    }

    public class ChartData3D
    {
        private readonly Chart3D _o;
        internal Chart3DDataSetIrGrid _grid;
        /// <summary>
        /// Any assignment, even of the same object, rebuilds the heatmap; null clears it.
        /// </summary>
        public Chart3DDataSetIrGrid SetIrGrid { get => _grid; set { _grid = value; _o?.ApplyGrid(); } }
        public double GetMax(AxisTypeEnum axis)
        {
            if (_grid == null) return 0;
            switch (axis)
            {
                case AxisTypeEnum.AxisX: return (_grid.X == null || _grid.X.Length == 0) ? 0 : _grid.X.Max();
                case AxisTypeEnum.AxisY: return (_grid.Y == null || _grid.Y.Length == 0) ? 0 : _grid.Y.Max();
                // Any axis other than X or Y returns the largest grid value.
                default: return MaxZ();
            }
        }
        /// <summary>
        /// Scans every cell and skips NaN. An empty or all-NaN grid gives 0, and {{NaN, 3}, {7,
        /// NaN}} gives 7.
        /// </summary>
        private double MaxZ()
        {
            if (_grid?.GridData == null) return 0;
            double m = double.MinValue;
            var g = _grid.GridData;
            int r1 = g.GetUpperBound(0), c1 = g.GetUpperBound(1);
            for (int i = g.GetLowerBound(0); i <= r1; i++)
                for (int j = g.GetLowerBound(1); j <= c1; j++)
                {
                    double v = g[i, j];
                    if (!double.IsNaN(v) && v > m) m = v;
                }
            return m == double.MinValue ? 0 : m;
        }
        /// <summary>
        /// dz is ignored, because conversion is planar through the inner heatmap.
        /// </summary>
        public void DataCoordToCoord(double dx, double dy, double dz, ref double sx, ref double sy)
        { var p = _o.Inner.DataToPixel(dx, dy); sx = p.X; sy = p.Y; }
        public void DataCoordToCoord(double dx, double dy, double dz, ref int sx, ref int sy)
        { var p = _o.Inner.DataToPixel(dx, dy); sx = (int)p.X; sy = (int)p.Y; }
        /// <summary>
        /// dz always comes back as 0.
        /// </summary>
        public void CoordToDataCoord(double sx, double sy, ref double dx, ref double dy, ref double dz)
        { var p = _o.Inner.PixelToData(sx, sy); dx = p.X; dy = p.Y; dz = 0; }

        /// <summary>Indici (colonna, riga) → pixel schermo.</summary>
        public void DataIndexToCoord(int ix, int iy, ref double sx, ref double sy)
        {
            // Without both axes the result is pixel (0, 0). An index outside its axis uses data
            // value 0 instead, so ix = -1 maps to x = 0.
            if (_grid?.X == null || _grid?.Y == null) { sx = 0; sy = 0; return; }
            double dx = (ix >= 0 && ix < _grid.X.Length) ? _grid.X[ix] : 0;
            double dy = (iy >= 0 && iy < _grid.Y.Length) ? _grid.Y[iy] : 0;
            var p = _o.Inner.DataToPixel(dx, dy); sx = p.X; sy = p.Y;
        }

        internal ChartData3D(Chart3D o) { _o = o; }
    }

    public class ChartGroup3D { public ChartData3D ChartData { get; } internal ChartGroup3D(Chart3D o) { ChartData = new ChartData3D(o); } }
    public class ChartGroups3D
    {
        public ChartGroup3D Group0 { get; } public ContourStyles3D ContourStyles { get; }
        internal ChartGroups3D(Chart3D o) { Group0 = new ChartGroup3D(o); ContourStyles = new ContourStyles3D(o); }
    }
    public class ChartArea3D { public Axis3D AxisX { get; } public Axis3D AxisY { get; } internal ChartArea3D(Chart3D o) { AxisX = new Axis3D(o, true); AxisY = new Axis3D(o, false); } }
    public class Legend3D { public bool Visible { get; set; } }

    /// <summary>Sostituto di FlexChart3D (heatmap HeatPickChart).</summary>
    public class Chart3D : UserControl
    {
        private readonly HeatPickChart hp;
        /// <summary>
        /// ApplyGrid stores these data bounds. Axis3D getters and ApplyRange use them for any bound
        /// the user has not set.
        /// </summary>
        internal double DataXMin, DataXMax, DataYMin, DataYMax;

        public ChartGroups3D ChartGroups { get; }
        public ChartArea3D ChartArea { get; }
        public Legend3D Legend { get; }
        /// <summary>
        /// Exposed so ChartData3D can convert coordinates through the heatmap.
        /// </summary>
        public HeatPickChart Inner => hp;

        public Chart3D()
        {
            hp = new HeatPickChart { Dock = DockStyle.Fill };
            Controls.Add(hp);
            ChartGroups = new ChartGroups3D(this);
            ChartArea = new ChartArea3D(this);
            Legend = new Legend3D();
            // Il Ribbon gestisce le Tools via WndProc; qui ritrasmettiamo
            // mouse-down/move/up e Click del UserControl per il pan/pointer Tools.
            hp.ChartMouseDown += (s, e, dx, dy) => OnMouseDown(e);
            hp.ChartMouseMove += (s, e, dx, dy) => OnMouseMove(e);
            // A left-button release also raises Click, so a left press and release over the
            // heatmap gives MouseUp and then Click.
            hp.ChartMouseUp += (s, e, dx, dy) => { OnMouseUp(e); if (e.Button == MouseButtons.Left) OnClick(EventArgs.Empty); };
        }

        /// <summary>
        /// Rebuilds the heatmap in order: bounds, resampled grid, range, palette, then titles and Y
        /// labels. A null grid or null GridData only clears the heatmap and keeps the previous
        /// bounds.
        /// </summary>
        internal void ApplyGrid()
        {
            var d = ChartGroups.Group0.ChartData._grid;
            if (d?.GridData == null) { hp.ClearHeatmap(); return; }
            // Heatmap(px=X, py=Y) — trasponi la [riga=Y, col=X] in [riga=X, col=Y]
            int nx = d.GridData.GetLength(0), ny = d.GridData.GetLength(1);
            // Without an X or Y array, the bounds become 0..nx or 0..ny, and Vicino then maps each
            // cell to its own index.
            DataXMin = d.X != null && d.X.Length > 0 ? d.X.Min() : 0;
            DataXMax = d.X != null && d.X.Length > 0 ? d.X.Max() : nx;
            DataYMin = d.Y != null && d.Y.Length > 0 ? d.Y.Min() : 0;
            DataYMax = d.Y != null && d.Y.Length > 0 ? d.Y.Max() : ny;
            // The heatmap spreads its cells evenly over the range, so each one takes the nearest
            // cell of X and Y (e.g. log10 of an even frequency step is not even).
            var nearest = new double[ny, nx];
            // nx is the length of GridData's first dimension and ny of its second. Each output
            // cell [iy, ix] takes GridData at the nearest X index, then the nearest Y index.
            for (int ix = 0; ix < nx; ix++)
                for (int iy = 0; iy < ny; iy++)
                    nearest[iy, ix] = d.GridData[Vicino(d.X, nx, ix, DataXMin, DataXMax), Vicino(d.Y, ny, iy, DataYMin, DataYMax)];
            ApplyRange();
            hp.SetHeatmap(nearest, ColorPalettes.For(currentColorSet()), 0);
            ApplyAxisTitles();
            ApplyAxisLabels();
        }

        /// <summary>
        /// Returns the index of the axis value closest to the i-th of n evenly spaced values from
        /// min to max; ties keep the lower index. It returns i itself for a null axis, a length
        /// other than n, or n below 2. For axis {1, 2, 4, 8} with n = 4, i = 1 gives v ≈ 3.33 and
        /// index 2. i = 2 gives v ≈ 5.67 and still index 2, so value 2 is never shown.
        /// </summary>
        private static int Vicino(double[] asse, int n, int i, double min, double max)
        {
            if (asse == null || asse.Length != n || n < 2) return i;
            double v = min + i * (max - min) / (n - 1);
            int k = 0;
            for (int j = 1; j < n; j++) if (Math.Abs(asse[j] - v) < Math.Abs(asse[k] - v)) k = j;
            return k;
        }

        internal void ApplyRange()
        {
            double xMin = ChartArea.AxisX.MinN ?? DataXMin, xMax = ChartArea.AxisX.MaxN ?? DataXMax;
            double yMin = ChartArea.AxisY.MinN ?? DataYMin, yMax = ChartArea.AxisY.MaxN ?? DataYMax;
            // An empty or inverted range is widened to one unit above its minimum, so 5..5 becomes
            // 5..6.
            if (xMax <= xMin) xMax = xMin + 1;
            if (yMax <= yMin) yMax = yMin + 1;
            hp.SetRange(xMin, xMax, yMin, yMax);
            // Steps are a tenth of the span, so a range of 0..100 gives 10.
            hp.StepX = (xMax - xMin) / 10.0;
            hp.StepY = (yMax - yMin) / 10.0;
        }

        /// <summary>What the form draws on the map (window markers) goes on the chart that covers this control.</summary>
        public new Graphics CreateGraphics() { return hp.Controls[0].CreateGraphics(); }
        /// <summary>Repaints that chart at once too, so a marker drawn before is cleared.</summary>
        public override void Refresh() { base.Refresh(); hp.Controls[0].Refresh(); }

        /// <summary>
        /// Sends only the palette, without resampling the grid.
        /// </summary>
        internal void ApplyPalette() { hp.SetPalette(ColorPalettes.For(currentColorSet())); }
        private ColorSetEnum currentColorSet() => ChartGroups.ContourStyles.ColorSet;

        internal void ApplyAxisTitles() { hp.AxisXTitle = ChartArea.AxisX.Title; hp.AxisYTitle = ChartArea.AxisY.Title; }
        /// <summary>
        /// An empty label set is passed to the heatmap as null.
        /// </summary>
        internal void ApplyAxisLabels()
        {
            var v = ChartArea.AxisY.ValueLabels.labels;
            hp.SetYAxisLabels(v != null && v.Count > 0 ? v : null);
        }

        // ===================== Export / print (2026.23) =====================
        /// <summary>Snapshot del grafico heatmap come immagine (per report/PDF).</summary>
        public System.Drawing.Image GetImage() { return hp.GetImage(); }
        public System.Drawing.Image GetImage(int larghezza, int altezza) { return hp.GetImage(larghezza, altezza); }
        /// <summary>Salva il grafico su file nel formato indicato.</summary>
        public void SaveImage(string filename, System.Drawing.Imaging.ImageFormat format)
        { using (var img = GetImage()) img.Save(filename, format); }
        /// <summary>Stampa l'immagine del grafico su stampante default.</summary>
        public bool PrintChart()
        {
            // The page handler draws a clone of the image. The clone is disposed in EndPrint, or
            // in the catch when Print throws, which then returns false.
            using (var img = GetImage())
            using (var pd = new System.Drawing.Printing.PrintDocument())
            {
                var snapshot = (System.Drawing.Image)img.Clone();
                pd.PrintPage += (s, e) =>
                {
                    var r = e.MarginBounds;
                    var size = ScaleToFit(snapshot.Size, r.Size);
                    e.Graphics.DrawImage(snapshot, r.X, r.Y, size.Width, size.Height);
                    e.HasMorePages = false;
                };
                pd.EndPrint += (s, e) => snapshot.Dispose();
                try { pd.Print(); return true; } catch { snapshot.Dispose(); return false; }
            }
        }
        /// <summary>
        /// Scales by the smaller of the width and height ratios, keeping the image's shape. 1000 by
        /// 500 into 650 by 900 gives k = 0.65 and 650 by 325. A zero-sized image gets the box size.
        /// </summary>
        private static Size ScaleToFit(Size img, Size box)
        {
            if (img.Width == 0 || img.Height == 0) return box;
            double k = Math.Min((double)box.Width / img.Width, (double)box.Height / img.Height);
            return new Size((int)(img.Width * k), (int)(img.Height * k));
        }

        /// <summary>Apre una finestra di proprietà. In Easy-HVSR le impostazioni
        /// sono gestite via la Ribbon di Easy_HVSR: il metodo è un no-op presente
        /// solo per compatibilità di compilazione/binder (2026.27).</summary>
        public void ShowProperties() { /* no-op: gestito dalla Ribbon */ }
    }
}
