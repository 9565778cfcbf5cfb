// Stand-in for the old ComponentOne chart control (C1.Win.C1Chart.C1Chart), written from the calls of
// the FileStandard viewer (FormTestFileStandard): chart groups whose series take X and Y arrays,
// line and symbol styles, and the chart area with its axes, grid lines and plot background. It
// draws through the FlexChart stand-in it holds.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.Chart;

namespace C1.Win.C1Chart
{
    public enum Chart2DTypeEnum
    {
        /// <summary>
        /// Only XYPlot exists here, and Sync draws every series as a line whatever ChartType is
        /// set. C1Chart's enumeration also has other chart types, such as bar and pie.
        /// </summary>
        XYPlot
    }

    public enum LinePatternEnum
    {
        Solid
    }

    public enum SymbolShapeEnum
    {
        None
    }

    public class C1Chart : Control, ISupportInitialize
    {
        private readonly C1.Win.Chart.FlexChart _chart = new C1.Win.Chart.FlexChart { Dock = DockStyle.Fill };

        public C1Chart()
        {
            _chart.Legend.Position = C1.Chart.Position.None;
            _chart.ToolTip.Active = false;
            ChartGroups = new ChartGroupsCollection(this);
            ChartArea = new Area(this);
            Controls.Add(_chart);
            Size = new Size(300, 200);
        }

        /// <summary>Designer layout text (kept as given).</summary>
        public string PropBag { get; set; }

        public ChartGroupsCollection ChartGroups { get; }

        public Area ChartArea { get; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
            Sync();
        }

        /// <summary>Passes the chart's groups, series and area settings to the chart that draws them.</summary>
        internal void Sync()
        {
            if (ChartGroups == null || ChartArea == null) return;
            _chart.BeginUpdate();
            try
            {
                _chart.Series.Clear();
                foreach (ChartGroup group in ChartGroups.Groups)
                    foreach (ChartDataSeries s in group.ChartData.SeriesList.Items)
                    {
                        var fs = new Series { ChartType = C1.Chart.ChartType.Line, SymbolSize = 0 };
                        fs.SetPoints(s.X.Data, s.Y.Data);
                        fs.Style.StrokeColor = s.LineStyle.Color;
                        fs.Style.StrokeWidth = s.LineStyle.Thickness;
                        _chart.Series.Add(fs);
                    }
                ApplyAxis(_chart.AxisX, ChartArea.AxisX);
                ApplyAxis(_chart.AxisY, ChartArea.AxisY);
                if (ChartArea.AxisX.Font != null) _chart.Font = ChartArea.AxisX.Font;
                _chart.ForeColor = ChartArea.Style.ForeColor;
                _chart.PlotBackColor = ChartArea.PlotArea.BackColor;
            }
            finally
            {
                _chart.EndUpdate();
            }
        }

        private static void ApplyAxis(Axis target, ChartAxis source)
        {
            target.Title = source.Text;
            target.MajorGrid = source.GridMajor.Visible;
            target.MajorGridStyle.StrokeColor = source.GridMajor.Color;
        }
    }

    /// <summary>The chart groups; the viewer uses group 0.</summary>
    public class ChartGroupsCollection
    {
        internal ChartGroupsCollection(C1Chart owner)
        {
            Groups = new List<ChartGroup> { new ChartGroup(owner) };
        }

        internal List<ChartGroup> Groups { get; }

        public ChartGroup this[int index] => Groups[index];
    }

    public class ChartGroup
    {
        private readonly C1Chart _owner;
        private Chart2DTypeEnum _chartType;

        internal ChartGroup(C1Chart owner)
        {
            _owner = owner;
            ChartData = new ChartData(owner);
        }

        public Chart2DTypeEnum ChartType { get => _chartType; set { _chartType = value; _owner.Sync(); } }

        public ChartData ChartData { get; }
    }

    public class ChartData
    {
        internal ChartData(C1Chart owner)
        {
            SeriesList = new ChartDataSeriesCollection(owner);
        }

        public ChartDataSeriesCollection SeriesList { get; }
    }

    public class ChartDataSeriesCollection
    {
        private readonly C1Chart _owner;

        internal ChartDataSeriesCollection(C1Chart owner)
        {
            _owner = owner;
        }

        internal List<ChartDataSeries> Items { get; } = new List<ChartDataSeries>();

        public void Clear()
        {
            Items.Clear();
            _owner.Sync();
        }

        /// <summary>Adds an empty series at the end and gives it back.</summary>
        public ChartDataSeries AddNewSeries()
        {
            var s = new ChartDataSeries(_owner);
            Items.Add(s);
            _owner.Sync();
            return s;
        }
    }

    public class ChartDataSeries
    {
        internal ChartDataSeries(C1Chart owner)
        {
            X = new ChartDataArray(owner);
            Y = new ChartDataArray(owner);
            LineStyle = new LineStyle(owner);
            SymbolStyle = new ChartSymbolStyle(owner);
        }

        public ChartDataArray X { get; }

        public ChartDataArray Y { get; }

        public LineStyle LineStyle { get; }

        public ChartSymbolStyle SymbolStyle { get; }
    }

    /// <summary>The values of one coordinate of a series.</summary>
    public class ChartDataArray
    {
        private readonly C1Chart _owner;

        internal ChartDataArray(C1Chart owner)
        {
            _owner = owner;
        }

        internal double[] Data { get; private set; } = new double[0];

        /// <summary>Copies the values in (the caller's array may change afterwards).</summary>
        public void CopyDataIn(double[] data)
        {
            Data = data == null ? new double[0] : (double[])data.Clone();
            _owner.Sync();
        }
    }

    public class LineStyle
    {
        private readonly C1Chart _owner;
        private Color _color = Color.Black;
        private int _thickness = 1;

        internal LineStyle(C1Chart owner)
        {
            _owner = owner;
        }

        public Color Color { get => _color; set { _color = value; _owner.Sync(); } }

        public LinePatternEnum Pattern { get; set; }

        public int Thickness { get => _thickness; set { _thickness = value; _owner.Sync(); } }
    }

    /// <summary>Symbols of a series; with Shape None (the only shape the viewer uses) none are drawn.</summary>
    public class ChartSymbolStyle
    {
        /// <summary>
        /// The owner is ignored, and none of these properties reach the drawing. Sync gives every
        /// series SymbolSize 0, so no symbols appear whatever Shape, Color or Size is set, unlike
        /// C1Chart, which draws symbols from these settings.
        /// </summary>
        internal ChartSymbolStyle(C1Chart owner)
        {
        }

        public SymbolShapeEnum Shape { get; set; }

        public Color Color { get; set; }

        public Color OutlineColor { get; set; }

        public int Size { get; set; }

        public int OutlineWidth { get; set; }
    }

    /// <summary>The chart area: text colour, axes and plot area.</summary>
    public class Area
    {
        internal Area(C1Chart owner)
        {
            Style = new AreaStyle(owner);
            AxisX = new ChartAxis(owner);
            AxisY = new ChartAxis(owner);
            PlotArea = new PlotArea(owner);
        }

        public AreaStyle Style { get; }

        public ChartAxis AxisX { get; }

        public ChartAxis AxisY { get; }

        public PlotArea PlotArea { get; }
    }

    public class AreaStyle
    {
        private readonly C1Chart _owner;
        private Color _foreColor = Color.Black;

        internal AreaStyle(C1Chart owner)
        {
            _owner = owner;
        }

        /// <summary>Colour of the axis labels and titles.</summary>
        public Color ForeColor { get => _foreColor; set { _foreColor = value; _owner.Sync(); } }
    }

    public class ChartAxis
    {
        private readonly C1Chart _owner;
        private Font _font;
        private string _text = "";

        internal ChartAxis(C1Chart owner)
        {
            _owner = owner;
            GridMajor = new ChartGridStyle(owner);
        }

        public Font Font { get => _font; set { _font = value; _owner.Sync(); } }

        /// <summary>Axis title.</summary>
        public string Text { get => _text; set { _text = value; _owner.Sync(); } }

        public ChartGridStyle GridMajor { get; }
    }

    public class ChartGridStyle
    {
        private readonly C1Chart _owner;
        private bool _visible;
        private Color _color = Color.LightGray;

        internal ChartGridStyle(C1Chart owner)
        {
            _owner = owner;
        }

        public bool Visible { get => _visible; set { _visible = value; _owner.Sync(); } }

        public Color Color { get => _color; set { _color = value; _owner.Sync(); } }
    }

    public class PlotArea
    {
        private readonly C1Chart _owner;
        private Color _backColor = Color.Empty;

        internal PlotArea(C1Chart owner)
        {
            _owner = owner;
        }

        public Color BackColor { get => _backColor; set { _backColor = value; _owner.Sync(); } }
    }
}
