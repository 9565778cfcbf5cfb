/*
 * Checks Rayleigh-wave dispersion and ellipticity against known results: a half-space, a soft
 * layer over a stiffer half-space, and the quarter-wavelength resonance of a soft soil. MaswEngine
 * is called directly with layer arrays and an angular-frequency grid. Its slowness output holds
 * one block of omega.Length values per mode, with zero where a mode does not exist. The cHV tests
 * build a two-layer model, run Ellitticita and compare its stored curve with the peak frequency
 * and with gpell.exe output on the same grid.
 */
using System;
using System.Diagnostics;
using System.Globalization;
using System.Threading;
using Dormeto.Geophysics;
using HVInversion;
using Xunit;
using static EasyHVSR.Tests.Strumenti;

namespace EasyHVSR.Tests
{
    public class RayleighTests
    {
        private static double[] Vp(double[] vs, double nu)
        {
            double[] vp = new double[vs.Length];
            // Vp from Vs and Poisson's ratio: for 0.25 the factor is sqrt(1.5/0.5) = sqrt(3), so
            // Vs 1000 gives 1732.05; a ratio of 0.5 divides by zero.
            for (int i = 0; i < vs.Length; i++) vp[i] = vs[i] * Math.Sqrt(2 * (1 - nu) / (1 - 2 * nu));
            return vp;
        }

        /// <summary>A cHV whose model is a layer h thick over a half-space (Vs, Poisson, density).</summary>
        private static cHV DueStrati(double h, double vs1, double v1, double rho1, double vs2, double v2, double rho2)
        {
            cHV hv = new cHV();
            hv.Stratigrafia.AggiungiStrato();
            hv.Stratigrafia.AggiungiStrato();
            cLayer[] s = hv.Stratigrafia.Strati;
            s[0].H = h; s[0].Vs = vs1; s[0].v = v1; s[0].Rho = rho1;
            // The second layer is the half-space, so its thickness is left unset.
            s[1].Vs = vs2; s[1].v = v2; s[1].Rho = rho2;
            return hv;
        }

        [Fact]
        public void HalfSpaceHasOnlyTheRayleighVelocityAtEveryFrequency()
        {
            double[] omega = MaswEngine.LogFrequencyOmega(1, 100, 30);
            // Vp 1732.05 over Vs 1000 is Poisson 0.25, for which the Rayleigh velocity is about
            // 0.9194 Vs, independent of frequency.
            double[] s = MaswEngine.RayleighSlowness(1, new double[0], new[] { 1732.05 }, new[] { 1000.0 }, new[] { 2000.0 }, omega, 3);

            for (int i = 0; i < omega.Length; i++)
            {
                Assert.Equal(0.91940, 1 / s[i] / 1000, 4);
                // Indices omega.Length + i and 2 * omega.Length + i are the second and third mode
                // blocks, which a half-space must leave at zero.
                Assert.Equal(0.0, s[omega.Length + i]);
                Assert.Equal(0.0, s[2 * omega.Length + i]);
            }
        }

        [Fact]
        public void SoftLayerVelocityRisesFromItsRayleighVelocityToTheHalfSpaceOne()
        {
            double[] omega = MaswEngine.LogFrequencyOmega(1, 100, 60);
            double[] vs = { 200, 400 };
            double[] s = MaswEngine.RayleighSlowness(2, new[] { 10.0 }, Vp(vs, 0.25), vs, new[] { 2000.0, 2000.0 }, omega, 2);

            // The last of the 60 samples must carry the top layer's Rayleigh velocity, 183.88 m/s,
            // to the nearest unit.
            Assert.Equal(0.9194 * 200, 1 / s[59], 0);
            // The first sample must lie within 5% below the half-space Rayleigh velocity, 367.76
            // m/s.
            Assert.InRange(1 / s[0], 0.95 * 0.9194 * 400, 0.9194 * 400);
            for (int i = 1; i < omega.Length; i++)
            {
                // Slowness may not fall from one sample to the next, allowing a relative rounding
                // slack of 1E-6.
                Assert.True(s[i] >= s[i - 1] * (1 - 1E-6));
                // Where the first higher mode exists it is faster than the fundamental.
                if (s[omega.Length + i] != 0) Assert.True(s[omega.Length + i] < s[i]);
            }
        }

        [Fact]
        public void EllipticityOfSoftLayerPeaksAtTheQuarterWavelengthFrequency()
        {
            // A soft soil (Poisson 0.4) 20 m thick over rock: Vs/4h = 2.5 Hz.
            double[] vs = { 200, 1000 };
            double[] vp = { Vp(vs, 0.4)[0], Vp(vs, 0.25)[1] };
            double[] omega = new double[97];
            // 97 frequencies from 0.5 Hz in steps of 0.15 Hz, up to 14.9 Hz, with 2.5 Hz at index
            // 13.
            for (int i = 0; i < omega.Length; i++) omega[i] = 2 * Math.PI * (0.5 + 0.15 * i);

            var r = MaswEngine.RayleighSlownessAndEllipticity(2, new[] { 20.0 }, vp, vs, new[] { 1800.0, 2200.0 }, omega, 1);

            int peak = 0;
            // Strict > keeps the first index of the largest absolute ellipticity.
            for (int i = 1; i < omega.Length; i++) if (Math.Abs(r.Ellipticity[i]) > Math.Abs(r.Ellipticity[peak])) peak = i;
            Assert.InRange(omega[peak] / (2 * Math.PI), 2.2, 2.8);
            Assert.True(Math.Abs(r.Ellipticity[peak]) > 10);
        }

        [Fact]
        public void SyntheticCurveOfSoftLayerPeaksAtTheQuarterWavelengthFrequency()
        {
            // The program's culture, then a plain comma-decimal one: gpell reads and writes points.
            foreach (Action cultura in new Action[] { CulturaDelProgramma, () => Thread.CurrentThread.CurrentCulture = new CultureInfo("it-IT") })
            {
                cultura();

                cHV hv = DueStrati(20, 200, 0.4, 1.8, 1000, 0.25, 2.2);

                // Phase velocities come from MaswEngine, the ellipticity from gpell.exe.
                Assert.True(hv.Ellitticita());

                int nf = hv.Stratigrafia._Ellitticita.GetLength(1), peak = 0;
                for (int i = 1; i < nf; i++)
                {
                    // Index 0 is not checked; each other fundamental-mode value must lie between
                    // 180 and 1000 m/s.
                    Assert.InRange(hv.Stratigrafia._Modi[0, i], 0.9 * 200, 1000);
                    if (hv.Stratigrafia._Ellitticita[0, i] > hv.Stratigrafia._Ellitticita[0, peak]) peak = i;
                }

                // Peak index becomes frequency as f_min + peak * f_delta.
                Assert.InRange(hv.StatoOggetto.f_min + peak * hv.StatoOggetto.f_delta, 2.2, 2.8);
            }
        }

        [Fact]
        public void SyntheticCurveSampleHoldsGpellValueAtTheProgramsFrequency()
        {
            Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture;
            cHV hv = DueStrati(25, 200, 0.35, 1.8, 800, 0.3, 2.1);
            cLayer[] s = hv.Stratigrafia.Strati;
            Assert.True(hv.Ellitticita());

            // gpell on the program's own grid: 96 points from 0.5 Hz every 0.15 Hz.
            Process p = new Process();
            // 0.5 + 95 * 0.15 = 14.75, so -n 96 reproduces the stored grid.
            p.StartInfo = new ProcessStartInfo("gpell.exe", "-min 0.5 -max 14.75 -s frequency -n 96 -R 1")
            { UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true };
            p.Start();
            // The layer count goes first, then one line per layer: thickness, Vp, Vs, density
            // times 1000.
            p.StandardInput.WriteLine(2);
            for (int i = 0; i < 2; i++)
                p.StandardInput.WriteLine("{0:0.0} {1:0.0000} {2:0.0000} {3:0.0000}", s[i].H, Vp(new[] { s[i].Vs }, s[i].v)[0], s[i].Vs, s[i].Rho * 1000);
            p.StandardInput.Close();
            string line;
            int checkedSamples = 0;
            while ((line = p.StandardOutput.ReadLine()) != null)
            {
                if (line.StartsWith("#")) continue;
                string[] f = line.Split(' ');
                // Maps a frequency back to its grid index: 2.0 Hz gives (2.0 - 0.5) / 0.15 = 10;
                // rounding absorbs printed digits.
                int j = (int)Math.Round((double.Parse(f[0]) - 0.5) / 0.15);
                Assert.Equal(double.Parse(f[1]), hv.Stratigrafia._Ellitticita[0, j], 6);
                checkedSamples++;
            }
            p.WaitForExit();
            Assert.Equal(96, hv.Stratigrafia._Ellitticita.GetLength(1));
            // At least 91 of the 96 samples must have been matched.
            Assert.True(checkedSamples > 90);
        }
    }
}
