/*
 * Holds the data of one H/V analysis as plain mutable classes with auto-properties and no logic,
 * so nothing is computed, checked or ordered here. HvsrxHv is the root: it links processing
 * settings (HvsrxState), the full input recording, the windows cut from it, a picked peak, a
 * layered velocity model and the H/V results. Each recording carries three component traces, and
 * each trace pairs its samples with a spectrum as HvsrxBlock values. The stratigraphy keeps its
 * own output of modes and ellipticity apart from the H/V output.
 */
using System.Collections.Generic;
using HVInversion;

namespace Easy_HVSR.Hvsrx
{
    public sealed class HvsrxHv
    {
        public double Overlap { get; set; }
        public double LongPeriod { get; set; }
        public double ShortPeriod { get; set; }
        public double UpperBoundLpaSpa { get; set; }
        public double LowerBoundLpaSpa { get; set; }

        public HvsrxState State { get; set; }
        public HvsrxRecording InputTraces { get; set; }

        // One HVSRX window with N/S, E/W, and vertical component.
        public List<HvsrxRecording> Windows { get; set; }

        // Velocity-depth model used for forward calculation and inversion.
        public HvsrxStratigraphy CurrentStratigraphy { get; set; }
        public HvsrxPeak Peak { get; set; }

        // H/V outputs.
        public HvsrxHvOutput Output { get; set; }
    }

    /// <summary>
    /// None of these setters checks a range, so FrequencyMin, FrequencyMax and FrequencyStep are
    /// stored as given, and keeping them consistent rests with the code that sets them.
    /// </summary>
    public sealed class HvsrxState
    {
        public bool Filtered { get; set; }
        public double FrequencyMax { get; set; }
        public double FrequencyMin { get; set; }
        public double FrequencyStep { get; set; }
        public double Smoothing { get; set; }
        public bool Padding { get; set; }
        public eTipoLisciamento SmoothingType { get; set; }
        public eTipoSommaDirezionale DirectionalSum { get; set; }
        public double KonnoCoefficient { get; set; }
        public double Tapering { get; set; }
        public bool Tapered { get; set; }
    }

    /// <summary>
    /// Used both for the whole input (InputTraces) and for each entry of Windows; every component
    /// trace keeps its own sampling frequency.
    /// </summary>
    public sealed class HvsrxRecording
    {
        public double StartTime { get; set; }
        public bool Selected { get; set; }
        public HvsrxTrace NorthSouth { get; set; }
        public HvsrxTrace EastWest { get; set; }
        public HvsrxTrace Vertical { get; set; }
    }

    public sealed class HvsrxTrace
    {
        public double SamplingFrequency { get; set; }
        public HvsrxBlock Samples { get; set; }
        public HvsrxBlock Spectrum { get; set; }
    }

    public sealed class HvsrxPeak
    {
        public double Frequency { get; set; }
        public double Amplitude { get; set; }
        public double FrequencyStdDev { get; set; }
        public int Index { get; set; }
    }

    public sealed class HvsrxHvOutput
    {
        public double[] NsToVertical { get; set; }
        public double[] EoToVertical { get; set; }

        public double[] HvAverage { get; set; }

        public double[] MeanSpectrumNorthSouth { get; set; }
        public double[] MeanSpectrumEastWest { get; set; }
        public double[] MeanSpectrumVertical { get; set; }

        public double[] StandardDeviation { get; set; }
        public double[] NormalizedHv { get; set; }
        public HvsrxBlock StationarityMap { get; set; }
        public HvsrxBlock DirectionalMap { get; set; }
    }

    /// <summary>
    /// Its Output is separate from HvsrxHv.Output, so model results and measured H/V curves never
    /// share arrays here.
    /// </summary>
    public sealed class HvsrxStratigraphy
    {
        public List<HvsrxLayer> Layers { get; set; }
        public double FoundationDepth { get; set; }
        public double Misfit { get; set; }
        public HvsrxStratOutput Output { get; set; }
    }

    /// <summary>
    /// Constraints, UpperBounds and LowerBounds are independent arrays, and nothing here ties their
    /// lengths together.
    /// </summary>
    public sealed class HvsrxLayer
    {
        public double ShearWaveVelocity { get; set; }
        public double PoissonRatio { get; set; }
        public double Density { get; set; }
        public double Thickness { get; set; }
        public bool[] Constraints { get; set; }
        public double[] UpperBounds { get; set; }
        public double[] LowerBounds { get; set; }
    }

    public sealed class HvsrxStratOutput
    {
        public double[] Frequencies { get; set; }
        public int ModesCount { get; set; }
        public int SamplesCount { get; set; }
        public HvsrxBlock Modes { get; set; }
        public HvsrxBlock Ellipticity { get; set; }
    }
}
