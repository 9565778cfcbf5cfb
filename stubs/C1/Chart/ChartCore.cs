// Stand-in for the ComponentOne chart core types (C1.Chart), written from the program's calls:
// the chart types, positions and symbol markers that Chart2D and HeatPickChart set, and the
// hit-test result that Chart2D reads for its tooltips.
namespace C1.Chart
{
    /// <summary>How a series is drawn.</summary>
    public enum ChartType
    {
        Line,
        Scatter,
        LineSymbols
    }

    /// <summary>Where a legend or an axis sits; None hides it, Auto lets the chart choose.</summary>
    public enum Position
    {
        None,
        Left,
        Right,
        Auto
    }

    /// <summary>Shape of the symbols of a Scatter or LineSymbols series.</summary>
    public enum SymbolMarker
    {
        Dot,
        Box,
        Triangle,
        Diamond
    }

    /// <summary>Result of FlexChart.HitTest: the nearest series point, or PointIndex -1.</summary>
    public class HitTestInfo
    {
        internal HitTestInfo(C1.Win.Chart.Series series, int pointIndex)
        {
            Series = series;
            PointIndex = pointIndex;
        }

        public C1.Win.Chart.Series Series { get; }

        public int PointIndex { get; }
    }
}
