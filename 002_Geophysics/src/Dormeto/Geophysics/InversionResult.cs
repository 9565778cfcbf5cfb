/*
 * Init-only result holder: the three arrays must be supplied at creation, while Misfit and Cycles
 * default to zero if omitted.
 */
namespace Dormeto.Geophysics
{
    public sealed class InversionResult
    {
        public required double[] Vs { get; init; }

        public required double[] Thickness { get; init; }

        public required double[] Vp { get; init; }

        public double Misfit { get; init; }

        public int Cycles { get; init; }
    }
}
