using System;

namespace Dormeto.Geophysics
{
    /// <summary>
    /// High-level entry points for the Rayleigh-wave dispersion
    /// computation, backed by <see cref="Dispersion"/> /
    /// <c>RootSolver</c>.
    /// </summary>
    public static class MaswEngine
    {
        /// <summary>
        /// Entry point for a layered model expressed as
        /// per-layer arrays: <c>h</c> has <c>nLayers-1</c> entries,
        /// the other arrays have <c>nLayers</c> entries from the top
        /// down. Returns the slowness table flattened mode-major:
        /// <c>[iMode][iSample]</c> at index
        /// <c>iMode * omega.Length + iSample</c> (0 where not converged).
        /// </summary>
        public static double[] RayleighSlowness(
            int nLayers, double[] h, double[] vp, double[] vs,
            double[] rho, double[] omega, int nModes,
            bool groupSlowness = false)
        {
            // vp, vs and rho each need at least nLayers entries. Velocities become slownesses, so
            // a zero velocity gives infinity.
            var model = new SeismicModel(nLayers);
            for (int i = 0; i < nLayers; ++i)
            {
                model.SetSlowP(i, 1.0 / vp[i]);
                model.SetSlowS(i, 1.0 / vs[i]);
                model.SetRho(i, rho[i]);
            }

            // The bottom layer gets no thickness, so h needs only nLayers-1 entries.
            for (int i = 0; i < nLayers - 1; ++i)
            {
                model.SetH(i, h[i]);
            }

            return RayleighSlowness(model, omega, nModes, groupSlowness);
        }

        /// <summary>
        /// Same as the array overload of <c>RayleighSlowness</c>, also
        /// returning the Rayleigh ellipticity <c>Y(ω)</c> per converged
        /// (mode, frequency) sample (same mode-major layout; 0 where not
        /// converged).
        /// </summary>
        public static (double[] Slowness, double[] Ellipticity) RayleighSlownessAndEllipticity(
            int nLayers, double[] h, double[] vp, double[] vs,
            double[] rho, double[] omega, int nModes,
            bool groupSlowness = false)
        {
            var model = new SeismicModel(nLayers);
            for (int i = 0; i < nLayers; ++i)
            {
                model.SetSlowP(i, 1.0 / vp[i]);
                model.SetSlowS(i, 1.0 / vs[i]);
                model.SetRho(i, rho[i]);
            }

            for (int i = 0; i < nLayers - 1; ++i)
            {
                model.SetH(i, h[i]);
            }

            return RayleighSlownessAndEllipticity(model, omega, nModes, groupSlowness);
        }

        public static (double[] Slowness, double[] Ellipticity) RayleighSlownessAndEllipticity(
            SeismicModel model, double[] omega, int nModes,
            bool groupSlowness = false)
        {
            model.InitCalculation();

            var rayl = new RayleighSecular(model);
            var disp = new Dispersion(nModes, omega);
            // Must come before Calculate, or no ellipticity is recorded and every entry reads 0.
            disp.EnableEllipticity();
            // Samples that fail to converge, including those of a failed run, stay invalid and
            // read as 0 below.
            disp.Calculate(rayl);

            // Only slowness is converted here. Ellipticity stays per sample, so its first and last
            // samples can be non-zero while the group slowness there is 0.
            if (groupSlowness)
            {
                disp.SetGroupSlowness();
            }

            var slowness = new double[nModes * omega.Length];
            var ellipticity = new double[nModes * omega.Length];
            int k = 0;

            for (int iMode = 0; iMode < nModes; ++iMode)
            {
                for (int iOmega = 0; iOmega < omega.Length; ++iOmega)
                {
                    slowness[k] = disp.SlownessOrZero(iMode, iOmega);
                    ellipticity[k] = disp.EllipticityOrZero(iMode, iOmega);
                    k++;
                }
            }

            return (slowness, ellipticity);
        }

        /// <summary>
        /// The model-object twin of <see cref="RayleighSlowness(int, double[], double[], double[], double[], double[], int, bool)"/>.
        /// </summary>
        public static double[] RayleighSlowness(
            SeismicModel model, double[] omega, int nModes,
            bool groupSlowness = false)
        {
            model.InitCalculation();

            var rayl = new RayleighSecular(model);
            var disp = new Dispersion(nModes, omega);
            disp.Calculate(rayl);

            if (groupSlowness)
            {
                disp.SetGroupSlowness();
            }

            var slowness = new double[nModes * omega.Length];
            int k = 0;

            for (int iMode = 0; iMode < nModes; ++iMode)
            {
                for (int iOmega = 0; iOmega < omega.Length; ++iOmega)
                {
                    slowness[k++] = disp.SlownessOrZero(iMode, iOmega);
                }
            }

            return slowness;
        }

        /// <summary>
        /// Log-spaced pulsations (rad/s) for the given frequency band
        /// (<c>exp(linspace(log(minHz), log(maxHz), n))</c>*2π).
        /// </summary>
        public static double[] LogFrequencyOmega(double minHz, double maxHz, int nSamples)
        {
            // nSamples 0 yields an empty array; a negative count throws.
            var omega = new double[nSamples];
            const double twoPi = 2 * Math.PI;

            // A single sample would make the step divide by zero, so it takes minHz alone.
            if (nSamples == 1)
            {
                omega[0] = twoPi * minHz;
                return omega;
            }

            // minHz and maxHz must be positive for Math.Log to be finite. Example: 1 to 100 Hz
            // with 3 samples gives 1, 10 and 100 Hz, that is 2π, 20π and 200π rad/s.
            var startLog = Math.Log(minHz);
            var step = (Math.Log(maxHz) - startLog) / (nSamples - 1);

            for (int i = 0; i < nSamples; ++i)
            {
                omega[i] = twoPi * Math.Exp(startLog + i * step);
            }

            return omega;
        }
    }
}
