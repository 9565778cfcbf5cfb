/*
 * Computes and stores Rayleigh phase-slowness curves for several modes over a fixed array of
 * pulsation samples, in one mode-major table of Value entries, each a value plus a validity flag.
 * Calculate sweeps each mode from the last sample down to the first with a RootSolver on the given
 * secular function, and bounds each higher mode by the curve found for the mode before it. When a
 * sweep detects a skipped root, it shrinks the solver's precision and step and reruns that mode.
 * SetGroupSlowness can then rewrite the table in place as group slowness, and optional ellipticity
 * storage is filled during the same sweep.
 */
using System;

namespace Dormeto.Geophysics
{
    internal sealed class Dispersion
    {
        private readonly int _modeCount;
        /// <summary>
        /// Pulsation samples, kept as the caller's array reference without a copy.
        /// </summary>
        private readonly double[] _x;

        /// <summary>
        /// Entry for mode m and sample i sits at m * _x.Length + i.
        /// </summary>
        private readonly Value[] _v;

        /// <summary>
        /// Same layout of <see cref="_v"/> (mode-major): stores the
        /// ellipticity <c>Y</c> at each converged Rayleigh (mode, ω).
        /// Only allocated when ellipticity output is requested
        /// (see <see cref="EnableEllipticity"/>).
        /// </summary>
        private Value[] _ell;
        /// <summary>
        /// Optional message sink; when null, messages are skipped but the same control flow still
        /// runs.
        /// </summary>
        public Action<string> Log { get; set; }

        /// <summary>
        /// Passed to the root solver at the start of each mode and also used as the tolerance for
        /// detecting a jump between neighbouring samples.
        /// </summary>
        private double _precision = 1E-7;

        public Dispersion(int nModes, double[] x)
        {
            _modeCount = nModes;
            _x = x;
            _v = new Value[nModes * x.Length];
        }

        public int ModeCount => _modeCount;

        public int XCount => _x.Length;

        public double OmegaAt(int i) => _x[i];

        public void SetPrecision(double p) => _precision = p;

        private Span<Value> Mode(int iMode) => _v.AsSpan(iMode * _x.Length, _x.Length);

        public bool IsValid(int iMode, int iSample)
            => _v[iMode * _x.Length + iSample].Valid;

        public double Slowness(int iMode, int iSample)
            => _v[iMode * _x.Length + iSample].Val;

        // Invalid (non-converged) entries -> 0. Group slownesses can
        // legitimately be negative, so a 'Val > 0' test cannot be
        // used here; validity is tracked with an explicit flag.
        public double SlownessOrZero(int iMode, int iSample)
        {
            ref Value v = ref _v[iMode * _x.Length + iSample];
            return v.Valid ? v.Val : 0.0;
        }

        /// <summary>
        /// Turns on Rayleigh-ellipticity storage for the subsequent
        /// <see cref="Calculate"/> runs. Opt-in: the storage takes
        /// O(modes x samples) memory and is only allocated when requested.
        /// </summary>
        public void EnableEllipticity()
        {
            // Repeated calls keep the existing table and its values.
            if (_ell == null)
            {
                _ell = new Value[_modeCount * _x.Length];
            }
        }

        private Span<Value> EllMode(int iMode)
            => _ell.AsSpan(iMode * _x.Length, _x.Length);

        /// <summary>
        /// Ellipticity (Y) accessor: same invalid -> 0 convention as
        /// <see cref="SlownessOrZero"/>, and 0 as well while ellipticity
        /// storage is disabled.
        /// </summary>
        public double EllipticityOrZero(int iMode, int iSample)
        {
            if (_ell == null)
            {
                return 0.0;
            }

            ref Value v = ref _ell[iMode * _x.Length + iSample];
            return v.Valid ? v.Val : 0.0;
        }

        /// <summary>
        /// Computes the Rayleigh phase-slowness dispersion curves for every
        /// mode by root searching the secular function over the pulsation
        /// samples, from the highest down to the lowest.
        /// </summary>
        public bool Calculate(RayleighSecular waveModel)
        {
            int iMode = 0;

            int n = _x.Length;
            // Two buffers swapped at each mode, so after the swap nextMode holds the previous
            // mode's slowness per sample, which bounds the current mode from above.
            double[] lastMode = new double[n], nextMode = new double[n];
            SeismicModel model = waveModel.Model;
            RootSolver rootFind = new RootSolver(waveModel);
            // Lower bound of every downward root search and the marker written for samples where a
            // higher mode has ended.
            double deepSlow = model.MinSlowS;
            double stepMin = 0, stepMax = 0, minSlow = model.MaxSlowR, maxSlow = 0;
            // A model reporting velocity inversion makes any jump between samples end the sweep as
            // a split instead of being checked with a finer scan.
            bool reverseVelocity = model.CheckVelocityInversion() == -1;

            // Polarity is set with the pulsation fixed at 0.05 and at slowness MaxSlowR, before
            // the mode loop starts.
            waveModel.Omega = 0.05;
            rootFind.SetPolarity(model.MaxSlowR);
            int iStart = n - 1;

            while (iMode < _modeCount)
            {
                rootFind.SetPrecision(_precision);

                if (iMode == 0)
                {
                    stepMax = model.MaxSlowR;
                    // Step relative to the upper bound, e.g. MaxSlowR 0.01 and MaxSlowS 0.009 give
                    // 0.25 * 0.001 / 0.01 = 0.025.
                    rootFind.SetRelativeStep(0.25 * (model.MaxSlowR - model.MaxSlowS) / stepMax);
                }
                else
                {
                    double[] tempMode = lastMode;
                    lastMode = nextMode;
                    nextMode = tempMode;

                    stepMax = nextMode[iStart];
                    // Higher modes start from the previous mode's slowness at the first swept
                    // sample, and the step is also scaled by 2π divided by that pulsation.
                    rootFind.SetRelativeStep(0.5 *
                        (model.MaxSlowR - model.MaxSlowS) /
                        stepMax *
                        (2 * Math.PI / OmegaAt(iStart)));

                    // Flipped once per additional mode, so each mode searches with the opposite
                    // sign setting to the mode before it.
                    rootFind.InversePolarity();
                }

                var vSamples = Mode(iMode);
                bool hasEll = _ell != null;
                // Default empty span when ellipticity is disabled; it is only indexed when hasEll
                // is true.
                var vEll = hasEll ? EllMode(iMode) : default;
                bool splitMode;

                do
                {
                    splitMode = false;
                    // The first sample of each sweep starts its search at the upper bound.
                    stepMin = stepMax;
                    for (int i = iStart; i >= 0; --i)
                    {
                        waveModel.Omega = OmegaAt(i);

                        if (iMode > 0)
                        {
                            stepMax = nextMode[i];
                            // Each sample's upper bound is the previous mode's slowness there, and
                            // the start point is clamped so it never lies above it.
                            if (stepMin > stepMax) stepMin = stepMax;
                        }

                        // When a root is found, the refined Lower value becomes this sample's
                        // slowness.
                        if (rootFind.SearchDown(stepMin, deepSlow, stepMax))
                        {
                            rootFind.Neville();
                            maxSlow = rootFind.Lower;
                        }
                        else
                        {
                            // If the fundamental mode loses its root, the sweep stops and is
                            // retried with a finer step.
                            if (iMode == 0)
                            {
                                splitMode = true;
                                if (Log == null) break;

                                Log(
                                    $"Split fundamental mode branch for i = {iMode}. " +
                                    $"Increase fine scan sampling to {rootFind.SearchStep * .1}");
                                break;
                            }

                            // A higher mode that loses its root ends here: all remaining samples
                            // are marked invalid and set to deepSlow, which then becomes the next
                            // mode's upper bound at those samples.
                            for (int j = i; j >= 0; --j)
                            {
                                vSamples[j].SetValid(false);
                                lastMode[j] = deepSlow;
                            }

                            if (hasEll)
                            {
                                for (int j = i; j >= 0; --j)
                                {
                                    vEll[j].SetValid(false);
                                }
                            }

                            stepMin = deepSlow;
                            break;
                        }

                        if (hasEll)
                        {
                            // Ellipticity is evaluated at the midpoint between Upper and the
                            // accepted root.
                            waveModel.Y(0.5 * (rootFind.Upper + maxSlow));
                            vEll[i].SetValue(waveModel.Ellipticity);
                            vEll[i].SetValid(true);
                        }

                        double secondRootSlow = rootFind.Upper;

                        // stepMin now holds the previous sample's root, so this test fires when
                        // the root jumped upward by more than the precision.
                        if (i < iStart &&
                            maxSlow - stepMin > _precision)
                        {
                            if (reverseVelocity)
                            {
                                splitMode = true;
                                if (Log == null) break;
                                Log(
                                    $"Reverse velocity phenomena can be found for mode = {iMode}: " +
                                    $"set fine scan sampling to {rootFind.SearchStep * .1}");
                                break;
                            }

                            // The previous pulsation is rescanned with a tenfold finer step
                            // between the last Upper value and the upper bound; a root found there
                            // means one was skipped, and the step is restored to its old size on
                            // both paths.
                            waveModel.Omega = OmegaAt(i + 1);
                            rootFind.SetRelativeStep(rootFind.SearchStep * .1);

                            if (rootFind.SearchUp(minSlow, iMode > 0 ? nextMode[i + 1] : stepMax))
                            {
                                if (Log != null) Log(
                                    $"Split fundamental mode branch for i = {iMode}; " +
                                    $"cannot compute phase velocity at omega = {OmegaAt(i) / (2 * Math.PI)}\n");
                                splitMode = true;
                                rootFind.SetRelativeStep(rootFind.SearchStep * 10);
                                break;
                            }

                            rootFind.SetRelativeStep(rootFind.SearchStep * 10);
                        }

                        // Upper becomes the lower limit of the next jump check, and the accepted
                        // root becomes the start point of the next sample's search.
                        minSlow = secondRootSlow;
                        stepMin = maxSlow;
                        lastMode[i] = stepMin;
                        vSamples[i].SetValue(stepMin);
                        vSamples[i].SetValid(true);
                    }

                    if (stepMin > deepSlow)
                    {
                        stepMin = rootFind.Upper;
                    }

                    if (!splitMode)
                    {
                        // Without a split, a final upward search decides the outcome: false means
                        // the mode is complete, and true falls through to the refinement path.
                        if (!rootFind.SearchUp(stepMin, stepMax))
                        {
                            break;
                        }
                    }

                    // Refinement stops once the relative step drops below 1E-3; every remaining
                    // mode's slowness is then marked invalid and false is returned.
                    if (rootFind.SearchStep < 1E-3)
                    {
                        if (Log != null) Log(
                            $"Dispersion curve could not be computed (step size too small) for mode = {iMode}");

                        for (; iMode < _modeCount; ++iMode)
                        {
                            var vs = Mode(iMode);
                            for (int i = iStart; i >= 0; --i)
                            {
                                vs[i].SetValid(false);
                            }
                        }

                        return false;
                    }

                    // Precision and step are each divided by ten before the whole sweep is rerun
                    // from the last sample.
                    rootFind.SetPrecision(rootFind.Precision * .1);
                    rootFind.SetRelativeStep(rootFind.SearchStep * .1);

                    if (!splitMode)
                    {
                        if (Log != null) Log(
                            $"Split fundamental mode branch for i = {iMode}. " +
                            $"Increase fine scan sampling to {rootFind.SearchStep}");
                    }

                    if (iMode > 0)
                    {
                        // Restores the starting upper bound, which the sweep changed sample by
                        // sample.
                        stepMax = nextMode[iStart];
                    }
                }
                while (true);

                ++iMode;
            }

            return true;
        }

        /// <summary>
        /// Derives the group slowness 1/U(ω) from the phase-slowness
        /// table via the central-difference derivative
        /// 1/U = k + dk/dω·ω, along ω at fixed mode.
        /// Must be called after <see cref="Calculate"/>.
        /// </summary>
        public void SetGroupSlowness()
        {
            int n = XCount - 1;
            // Results are kept in a separate buffer and copied back afterwards, because updating
            // in place would feed already converted values into the neighbours' differences.
            var newValue = new Value[XCount];

            for (int iMode = 0; iMode < _modeCount; ++iMode)
            {
                var vSamples = Mode(iMode);

                for (int i = 1; i < n; ++i)
                {
                    // A value is produced only when the sample and both of its neighbours
                    // converged.
                    if (vSamples[i - 1].Valid &&
                        vSamples[i].Valid &&
                        vSamples[i + 1].Valid)
                    {
                        double localSlow = vSamples[i].Val;
                        // Averages the backward and forward slopes, e.g. slownesses 0.004, 0.005,
                        // 0.0055 at ω 10, 20, 30 give (0.0001 + 0.00005) / 2 = 0.000075, and times
                        // 20 plus 0.005 this yields 0.0065.
                        double localGroup =
                            0.5 * ((localSlow - vSamples[i - 1].Val) /
                                (OmegaAt(i) - OmegaAt(i - 1)) +
                                (vSamples[i + 1].Val - localSlow) /
                                (OmegaAt(i + 1) - OmegaAt(i)));

                        localGroup *= OmegaAt(i);
                        newValue[i] = (Value)(localSlow + localGroup);
                    }
                    else
                    {
                        newValue[i].SetValid(false);
                    }
                }

                // The first and last samples have no two-sided difference, so they are always
                // marked invalid.
                vSamples[0].SetValid(false);

                for (int i = 1; i < n; ++i)
                {
                    vSamples[i] = newValue[i];
                }

                vSamples[n].SetValid(false);
            }
        }

    }
}
