// Stand-in for the ComponentOne FlexChart parts (C1.Win.Chart), written from the program's calls:
// the series (data source read through its binding names), axes, styles, legend, header and
// tooltip settings that Chart2D and HeatPickChart set, and the Rendered event arguments.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using C1.Chart;

namespace C1.Win.Chart
{
    public delegate void RenderEventHandler(object sender, RenderEventArgs e);

    /// <summary>Arguments of FlexChart.Rendered: the Graphics the chart has just been drawn on.</summary>
    public class RenderEventArgs : EventArgs
    {
        public RenderEventArgs(Graphics graphics)
        {
            Graphics = graphics;
        }

        public Graphics Graphics { get; }
    }

    /// <summary>Stroke and fill of a series or a grid; an empty colour means the chart's own choice.</summary>
    public class ChartStyle
    {
        private readonly Action _changed;
        private Color _strokeColor = Color.Empty;
        private Color _fillColor = Color.Empty;
        private float _strokeWidth;

        internal ChartStyle(Action changed)
        {
            _changed = changed;
        }

        public Color StrokeColor { get => _strokeColor; set { _strokeColor = value; _changed?.Invoke(); } }

        public Color FillColor { get => _fillColor; set { _fillColor = value; _changed?.Invoke(); } }

        /// <summary>Line width in pixels; zero or less draws one pixel wide.</summary>
        public float StrokeWidth { get => _strokeWidth; set { _strokeWidth = value; _changed?.Invoke(); } }
    }

    /// <summary>The chart title drawn above the plot.</summary>
    public class Title
    {
        private readonly FlexChart _owner;
        private string _content;

        internal Title(FlexChart owner)
        {
            _owner = owner;
        }

        public string Content { get => _content; set { _content = value; _owner.Changed(); } }
    }

    /// <summary>The legend: one entry for each series that has a Name.</summary>
    public class Legend
    {
        private readonly FlexChart _owner;
        private Position _position = Position.Auto;

        internal Legend(FlexChart owner)
        {
            _owner = owner;
        }

        public Position Position { get => _position; set { _position = value; _owner.Changed(); } }
    }

    /// <summary>The chart's own tooltip switch (the program shows its own tooltips and turns it off).</summary>
    public class ChartTooltip
    {
        public bool Active { get; set; } = true;
    }

    /// <summary>One axis: linear, or logarithmic when LogBase is a number; NaN limits are computed from the data.</summary>
    public class Axis
    {
        private readonly FlexChart _owner;
        private double _logBase = double.NaN;
        private string _format;
        private double _majorUnit = double.NaN;
        private bool _majorGrid;
        private bool _minorGrid;
        private string _title;
        private double _labelAngle;
        private bool _reversed;
        private double _min = double.NaN;
        private double _max = double.NaN;
        private Position _position = Position.Auto;
        private bool _labels = true;

        internal Axis(FlexChart owner, bool isX)
        {
            _owner = owner;
            IsX = isX;
            _majorGrid = !isX;
            MajorGridStyle = new ChartStyle(owner.Changed);
        }

        internal bool IsX { get; }

        public double LogBase { get => _logBase; set { _logBase = value; _owner.Changed(); } }

        /// <summary>Numeric format of the labels, e.g. "0.######".</summary>
        public string Format { get => _format; set { _format = value; _owner.Changed(); } }

        /// <summary>Distance between labels on a linear axis; NaN, zero or more than the range chooses it from the size.</summary>
        public double MajorUnit { get => _majorUnit; set { _majorUnit = value; _owner.Changed(); } }

        public bool MajorGrid { get => _majorGrid; set { _majorGrid = value; _owner.Changed(); } }

        public ChartStyle MajorGridStyle { get; }

        public bool MinorGrid { get => _minorGrid; set { _minorGrid = value; _owner.Changed(); } }

        public string Title { get => _title; set { _title = value; _owner.Changed(); } }

        /// <summary>Rotation of the labels in degrees.</summary>
        public double LabelAngle { get => _labelAngle; set { _labelAngle = value; _owner.Changed(); } }

        public bool Reversed { get => _reversed; set { _reversed = value; _owner.Changed(); } }

        public double Min { get => _min; set { _min = value; _owner.Changed(); } }

        public double Max { get => _max; set { _max = value; _owner.Changed(); } }

        /// <summary>None hides the axis line and labels; Right puts a Y axis on the right.</summary>
        public Position Position { get => _position; set { _position = value; _owner.Changed(); } }

        public bool Labels { get => _labels; set { _labels = value; _owner.Changed(); } }

        internal bool IsLog => !double.IsNaN(_logBase) && _logBase > 1;
    }

    /// <summary>
    /// A series: its points are read from DataSource (a list of objects) through the property or
    /// field names in BindingX and Binding, and drawn as ChartType says (the chart's type if unset).
    /// </summary>
    public class Series
    {
        private ChartType _chartType;
        private bool _chartTypeSet;
        private object _dataSource;
        private string _bindingX;
        private string _binding;
        private int _symbolSize = -1;
        private SymbolMarker _symbolMarker;
        private string _name;
        private double[] _x;
        private double[] _y;
        private bool _dataValid;

        public Series()
        {
            Style = new ChartStyle(Changed);
        }

        internal FlexChart Owner { get; set; }

        public ChartType ChartType { get => _chartType; set { _chartType = value; _chartTypeSet = true; Changed(); } }

        internal bool ChartTypeSet => _chartTypeSet;

        /// <summary>The objects that hold the points (any IEnumerable).</summary>
        public object DataSource { get => _dataSource; set { _dataSource = value; DataChanged(); } }

        /// <summary>Name of the member holding X; with no name the point's position is used.</summary>
        public string BindingX { get => _bindingX; set { _bindingX = value; DataChanged(); } }

        /// <summary>Name of the member holding Y.</summary>
        public string Binding { get => _binding; set { _binding = value; DataChanged(); } }

        public ChartStyle Style { get; }

        /// <summary>Symbol size in pixels; zero draws no symbols.</summary>
        public int SymbolSize { get => _symbolSize; set { _symbolSize = value; Changed(); } }

        public SymbolMarker SymbolMarker { get => _symbolMarker; set { _symbolMarker = value; Changed(); } }

        /// <summary>Legend text; a series with no name has no legend entry.</summary>
        public string Name { get => _name; set { _name = value; Changed(); } }

        internal double[] X { get { EnsureData(); return _x; } }

        internal double[] Y { get { EnsureData(); return _y; } }

        /// <summary>Gives the points directly (used by the old chart control built on this one).</summary>
        internal void SetPoints(double[] x, double[] y)
        {
            _dataSource = null;
            _x = x ?? new double[0];
            _y = y ?? new double[0];
            _dataValid = true;
            Changed();
        }

        private void DataChanged()
        {
            _dataValid = false;
            Changed();
        }

        private void Changed()
        {
            Owner?.Changed();
        }

        private void EnsureData()
        {
            if (_dataValid) return;
            var xs = new List<double>();
            var ys = new List<double>();
            if (_dataSource is IEnumerable items)
            {
                Func<object, object> getX = null, getY = null;
                Type lastType = null;
                int i = 0;
                foreach (object item in items)
                {
                    if (item == null) { xs.Add(double.NaN); ys.Add(double.NaN); i++; continue; }
                    Type t = item.GetType();
                    if (t != lastType)
                    {
                        getX = string.IsNullOrEmpty(_bindingX) ? null : Accessor(t, _bindingX);
                        getY = Accessor(t, _binding);
                        lastType = t;
                    }
                    xs.Add(getX == null ? i : ToDouble(getX(item)));
                    ys.Add(getY == null ? double.NaN : ToDouble(getY(item)));
                    i++;
                }
            }
            _x = xs.ToArray();
            _y = ys.ToArray();
            _dataValid = true;
        }

        private static Func<object, object> Accessor(Type t, string name)
        {
            if (string.IsNullOrEmpty(name)) return null;
            const BindingFlags flags = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.IgnoreCase;
            PropertyInfo p = t.GetProperty(name, flags);
            if (p != null && p.GetIndexParameters().Length == 0) return o => p.GetValue(o, null);
            FieldInfo f = t.GetField(name, flags);
            if (f != null) return o => f.GetValue(o);
            return null;
        }

        private static double ToDouble(object v)
        {
            if (v == null) return double.NaN;
            try { return Convert.ToDouble(v, CultureInfo.CurrentCulture); }
            catch { return double.NaN; }
        }
    }

    /// <summary>The series of a chart; adding, removing or clearing redraws the chart.</summary>
    public class SeriesCollection : Collection<Series>
    {
        private readonly FlexChart _owner;

        internal SeriesCollection(FlexChart owner)
        {
            _owner = owner;
        }

        protected override void InsertItem(int index, Series item)
        {
            base.InsertItem(index, item);
            if (item != null) item.Owner = _owner;
            _owner.Changed();
        }

        protected override void SetItem(int index, Series item)
        {
            base.SetItem(index, item);
            if (item != null) item.Owner = _owner;
            _owner.Changed();
        }

        protected override void RemoveItem(int index)
        {
            base.RemoveItem(index);
            _owner.Changed();
        }

        protected override void ClearItems()
        {
            base.ClearItems();
            _owner.Changed();
        }
    }
}
