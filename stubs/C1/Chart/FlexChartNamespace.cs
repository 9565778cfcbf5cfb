// Stand-in for the ComponentOne FlexChart namespace C1.Win.FlexChart, written from the program's
// calls: the program only names it in using directives (the chart itself is C1.Win.Chart.FlexChart),
// so it holds no public type.
namespace C1.Win.FlexChart
{
    internal static class NamespaceMarker
    {
    }
}
