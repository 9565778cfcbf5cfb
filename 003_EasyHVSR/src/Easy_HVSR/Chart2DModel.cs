/*
 * Holds the object model a Chart2D draws from: series with X and Y value arrays, line and symbol
 * styles, the series list, axes, plot area and legend. Model objects keep a reference to their
 * owning Chart2D and ask it to rebuild when a value changes. Series data and styles call
 * ScheduleSync, which redraws every series from Group0's list. Axis range, title and grid
 * visibility call ApplyAxes, and legend visibility calls ApplyLegend. Plain settings such as
 * IsLogarithmic or UnitMajor are only read the next time ApplyAxes runs. A series built on its own
 * has a null owner, so its changes notify nobody until SeriesList2D.Add attaches it.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;

namespace Easy_HVSR
{
    /// <summary>
    /// Chart2D fills this on each mouse move over a data point. SeriesIndex is the hit series'
    /// position in the FlexChart list, which leaves out hidden series, or -1 when it cannot be
    /// matched. A handler sets TooltipText; an empty or null text leaves the previous tooltip in
    /// place.
    /// </summary>
    public class ShowTooltipEventArgs2D : EventArgs
    {
        public int SeriesIndex { get; internal set; }
        public int PointIndex { get; internal set; }
        public string TooltipText { get; set; }
    }

    public class DataArray2D
    {
        /// <summary>
        /// The chart to notify on change. It stays null until SetOwner when the array belongs to a
        /// series built without a chart.
        /// </summary>
        private Chart2D _o;
        /// <summary>
        /// Chart2D.DoSync reads these values directly. When X and Y differ in length, only the
        /// first min(X.Count, Y.Count) pairs are plotted.
        /// </summary>
        internal List<double> data = new List<double>();
        internal DataArray2D(Chart2D o) { _o = o; }
        internal void SetOwner(Chart2D o) { _o = o; }
        public void CopyDataIn(double[] a)
        {
            // Copies the array, so later edits to the caller's array are not seen. A null argument
            // gives an empty list.
            data = a != null ? new List<double>(a) : new List<double>();
            _o?.ScheduleSync();
        }
        public void CopyDataIn(IEnumerable a)
        {
            data = new List<double>();
            if (a != null) foreach (var o in a) data.Add(Convert.ToDouble(o));
            _o?.ScheduleSync();
        }
        public int Count => data.Count;
        public double this[int i]
        {
            // An index outside 0..Count-1 reads as 0, and a write to it is ignored without a sync.
            // The array never grows through the indexer.
            get => (i >= 0 && i < data.Count) ? data[i] : 0;
            set { if (i >= 0 && i < data.Count) { data[i] = value; _o?.ScheduleSync(); } }
        }
    }

    public class LineStyle2D
    {
        private Chart2D _o;
        private Color _color = Color.Black;
        /// <summary>
        /// DoSync applies only a positive thickness, so 0 or less leaves the FlexChart stroke width
        /// unchanged.
        /// </summary>
        private int _thickness = 1;
        internal LineStyle2D(Chart2D o) { _o = o; }
        internal void SetOwner(Chart2D o) { _o = o; }
        public Color Color { get => _color; set { _color = value; _o?.ScheduleSync(); } }
        public int Thickness { get => _thickness; set { _thickness = value; _o?.ScheduleSync(); } }
    }
    public class SymbolStyle2D
    {
        private Chart2D _o;
        /// <summary>
        /// Shape None makes DoSync draw a plain line with symbol size 0. Any other shape draws
        /// symbols filled with the line colour.
        /// </summary>
        private SymbolShapeEnum _shape;
        private int _size = 8;
        internal SymbolStyle2D(Chart2D o) { _o = o; }
        internal void SetOwner(Chart2D o) { _o = o; }
        public SymbolShapeEnum Shape { get => _shape; set { _shape = value; _o?.ScheduleSync(); } }
        public int Size { get => _size; set { _size = value; _o?.ScheduleSync(); } }
    }

    public class ChartDataSeries2D
    {
        private Chart2D _o;
        public DataArray2D X { get; }
        public DataArray2D Y { get; }
        public LineStyle2D LineStyle { get; }
        public SymbolStyle2D SymbolStyle { get; }
        // Costruttore pubblico senza argomenti (2026.31): permette
        // `new ChartDataSeries2D()` quando la serie deve essere popolata
        // PRIMA di comparire nella lista; l'owner viene agganciato all'Add.
        public ChartDataSeries2D() : this((Chart2D)null) { }
        /// <summary>
        /// With LegendEntry false the FlexChart series gets no name. With it true, a null Label
        /// becomes an empty name.
        /// </summary>
        private bool _legendEntry = true;
        public bool LegendEntry { get => _legendEntry; set { _legendEntry = value; _o?.ScheduleSync(); } }
        private bool _symbolsOnly;
        /// <summary>
        /// Only matters when a symbol shape is set; it then selects Scatter instead of LineSymbols.
        /// </summary>
        public bool SymbolsOnly { get => _symbolsOnly; set { _symbolsOnly = value; _o?.ScheduleSync(); } }
        private string _label = "";
        public string Label { get => _label; set { _label = value; _o?.ScheduleSync(); } }
        private SeriesDisplayEnum _display;
        /// <summary>
        /// Hide leaves the series out of FlexChart entirely. This also shifts the SeriesIndex
        /// reported to tooltip handlers for every series after it.
        /// </summary>
        public SeriesDisplayEnum Display { get => _display; set { _display = value; _o?.ScheduleSync(); } }
        /// <summary>
        /// Passes the same owner to both arrays and both styles, so a change to any of them
        /// notifies this chart.
        /// </summary>
        internal ChartDataSeries2D(Chart2D o)
        {
            _o = o;
            X = new DataArray2D(o); Y = new DataArray2D(o);
            LineStyle = new LineStyle2D(o); SymbolStyle = new SymbolStyle2D(o);
        }
        /// <summary>2026.31: aggancia la serie e i suoi dati/stili all'owner.</summary>
        internal void Attach(Chart2D o)
        {
            // Re-points the series and all four sub-objects together. From then on changes notify
            // only the new owner, so a series added to a second chart stops updating the first.
            _o = o;
            X.SetOwner(o); Y.SetOwner(o);
            LineStyle.SetOwner(o); SymbolStyle.SetOwner(o);
        }
    }

    public class SeriesList2D
    {
        private readonly Chart2D _o;
        /// <summary>
        /// Chart2D.DoSync reads this list directly, and list order becomes the order of the
        /// FlexChart series.
        /// </summary>
        internal readonly List<ChartDataSeries2D> items = new List<ChartDataSeries2D>();
        internal SeriesList2D(Chart2D o) { _o = o; }
        public int Count => items.Count;
        /// <summary>
        /// An out-of-range index throws here, unlike DataArray2D, which returns 0.
        /// </summary>
        public ChartDataSeries2D this[int i] => items[i];
        public void Clear() { items.Clear(); _o?.ScheduleSync(); }
        // 2026.29: se l'item nella lista è già collegato a un Chart2D
        // diverso (caso common: serie acquisita in Chart2D, poi aggiunta
        // a una PreviewChart di Fenghin e Wilson), il Sync() legge gli
        // arrays del Chart2D SBAGLIATO → grafico vuoto.
        // Fix: forza Attach() sull'item, sempre.
        public void Add(ChartDataSeries2D s)
        {
            // A null argument adds a fresh empty series. Any series is attached to this list's
            // chart, even one that already belonged to another, because the setters and DoSync
            // work through that owner.
            ChartDataSeries2D x = s ?? new ChartDataSeries2D(_o);
            x.Attach(_o);
            items.Add(x);
            _o?.ScheduleSync();
        }
        public ChartDataSeries2D AddNewSeries()
        {
            // Built with the owner already set, so no Attach is needed.
            var s = new ChartDataSeries2D(_o);
            items.Add(s);
            _o?.ScheduleSync(); return s;
        }
        /// <summary>
        /// An out-of-range index is ignored, and no sync is scheduled.
        /// </summary>
        public void RemoveAt(int i) { if (i >= 0 && i < items.Count) { items.RemoveAt(i); _o?.ScheduleSync(); } }
    }

    public class ChartData2D
    {
        private readonly Chart2D _o;
        public SeriesList2D SeriesList { get; }
        internal ChartData2D(Chart2D o) { _o = o; SeriesList = new SeriesList2D(o); }
        public ChartDataSeries2D this[int i] => SeriesList[i];
    }
    public class ChartGroup2D
    {
        private readonly Chart2D _o;
        public ChartData2D ChartData { get; }
        internal ChartGroup2D(Chart2D o) { _o = o; ChartData = new ChartData2D(o); }
        // sync (double)
        public void CoordToDataCoord(double sx, double sy, ref double dx, ref double dy)
        { var p = _o.PixelToData(sx, sy); dx = p.X; dy = p.Y; }
        /// <summary>
        /// Conversions go through Chart2D, which returns NaN coordinates when FlexChart throws.
        /// </summary>
        public void DataCoordToCoord(double dx, double dy, ref double sx, ref double sy)
        { var p = _o.DataToPixel(dx, dy); sx = p.X; sy = p.Y; }
        public void DataCoordToCoord(double dx, double dy, ref float sx, ref float sy)
        { var p = _o.DataToPixel(dx, dy); sx = p.X; sy = p.Y; }
        /// <summary>
        /// Casting truncates toward zero, so 12.9 becomes 12.
        /// </summary>
        public void DataCoordToCoord(double dx, double dy, ref int sx, ref int sy)
        { var p = _o.DataToPixel(dx, dy); sx = (int)p.X; sy = (int)p.Y; }
        // overload float richiesti da FenghinWilson Axes.cs
        public void CoordToDataCoord(double sx, double sy, ref float dx, ref float dy)
        { var p = _o.PixelToData(sx, sy); dx = p.X; dy = p.Y; }
    }
    public class ChartGroups2D
    {
        public ChartGroup2D Group0 { get; }
        internal ChartGroups2D(Chart2D o) { Group0 = new ChartGroup2D(o); }
    }

    public class GridStyle2D
    {
        private readonly Chart2D _o;
        private bool _visible;
        /// <summary>
        /// Changing visibility reapplies both axes. On GridMinor it turns the FlexChart minor grid
        /// on or off.
        /// </summary>
        public bool Visible { get => _visible; set { _visible = value; _o?.ApplyAxes(); } }
        internal GridStyle2D(Chart2D o) { _o = o; }
    }

    public class Axis2D
    {
        private readonly Chart2D _o;
        private readonly bool _isX;
        public bool AutoMax { get; set; } = true;
        public GridStyle2D GridMinor { get; }
        public GridStyle2D GridMajor { get; }
        public bool IsLogarithmic { get; set; }
        public bool AutoMajor { get; set; } = true;
        public int AnnotationRotation { get; set; }

        /// <summary>
        /// Applied as MajorUnit only when greater than 0. Being a plain property, it takes effect
        /// on the next ApplyAxes.
        /// </summary>
        public double UnitMajor { get; set; }
        private double? _min, _max;
        /// <summary>
        /// The getter reports 0 for an unset bound, while MinN and MaxN keep the null. ApplyAxis
        /// passes that null to FlexChart as NaN.
        /// </summary>
        public double Min { get => _min ?? 0; set { _min = value; _o?.ApplyAxes(); } }
        public double Max { get => _max ?? 0; set { _max = value; _o?.ApplyAxes(); } }
        /// <summary>
        /// Clears both bounds back to unset with a single reapply.
        /// </summary>
        public void ResetRange() { _min = null; _max = null; _o?.ApplyAxes(); }
        internal double? MinN => _min;
        internal double? MaxN => _max;
        private string _text = "";
        /// <summary>
        /// Text and Title share one field, so setting either one changes the axis title.
        /// </summary>
        public string Text { get => _text; set { _text = value; _o?.ApplyAxes(); } }
        public string Title { get => _text; set { _text = value; _o?.ApplyAxes(); } }
        public bool Reversed { get; set; }
        public CompassEnum Compass { get; set; }      // (2026.30)
        internal bool IsX => _isX;
        internal Axis2D(Chart2D o, bool isX) { _o = o; _isX = isX; GridMinor = new GridStyle2D(o); GridMajor = new GridStyle2D(o); }
    }

    public class Style2D
    {
        public Color BackColor { get; set; } = Color.White;
    }
    public class PlotArea2D
    {
        private readonly Chart2D _o;
        internal PlotArea2D(Chart2D o) { _o = o; }
        public Size Size
        {
            // The plot rectangle comes from FlexChart in floats and is truncated to whole pixels;
            // a width of 412.8 gives 412.
            get { var r = _o.PlotRectF(); return new Size((int)r.Width, (int)r.Height); }
        }
        public Point Location
        {
            get { var r = _o.PlotRectF(); return new Point((int)r.X, (int)r.Y); }
        }
    }
    public class ChartArea2D
    {
        private readonly Chart2D _o;
        public Axis2D AxisX { get; }
        public Axis2D AxisY { get; }
        public PlotArea2D PlotArea { get; }
        public Style2D Style { get; } = new Style2D();

        private Size? _size;
        private Point? _location;
        /// <summary>
        /// While unset, Size falls back to the owner's client size, or to Size.Empty without an
        /// owner. Location falls back to the origin.
        /// </summary>
        public Size Size { get => _size ?? _o?.ClientSize ?? Size.Empty; set => _size = value; }
        public Point Location { get => _location ?? Point.Empty; set => _location = value; }
        internal ChartArea2D(Chart2D o)
        { _o = o; AxisX = new Axis2D(o, true); AxisY = new Axis2D(o, false); PlotArea = new PlotArea2D(o); }
    }
    public class LegendStyle2D
    {
        public Color BackColor { get; set; } = Color.White;
    }
    public class Legend2D
    {
        private readonly Chart2D _o;
        public string Text { get; set; } = "";
        public LegendStyle2D Style { get; } = new LegendStyle2D();
        public Point Location { get; set; }
        /// <summary>
        /// Fixed at 120 by 80, not measured from the legend.
        /// </summary>
        public Size Size { get { return new Size(120, 80); } }
        private bool _visible = true;
        /// <summary>
        /// Changing visibility moves the FlexChart legend to the left side or hides it.
        /// </summary>
        public bool Visible { get => _visible; set { _visible = value; _o?.ApplyLegend(); } }
        internal Legend2D(Chart2D o) { _o = o; }
    }
}
