using System;
using System.Globalization;
using System.Threading;
using Dormeto.Geophysics;
using HVInversion;
using Xunit;

namespace EasyHVSR.Tests
{
    public class RayleighTests
    {
        private static double[] Vp(double[] vs, double nu)
        {
            double[] vp = new double[vs.Length];
            for (int i = 0; i < vs.Length; i++) vp[i] = vs[i] * Math.Sqrt(2 * (1 - nu) / (1 - 2 * nu));
            return vp;
        }

        [Fact]
        public void HalfSpaceHasOnlyTheRayleighVelocityAtEveryFrequency()
        {
            double[] omega = MaswEngine.LogFrequencyOmega(1, 100, 30);
            double[] s = MaswEngine.RayleighSlowness(1, new double[0], new[] { 1732.05 }, new[] { 1000.0 }, new[] { 2000.0 }, omega, 3);

            for (int i = 0; i < omega.Length; i++)
            {
                Assert.Equal(0.91940, 1 / s[i] / 1000, 4);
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

            Assert.Equal(0.9194 * 200, 1 / s[59], 0);
            Assert.InRange(1 / s[0], 0.95 * 0.9194 * 400, 0.9194 * 400);
            for (int i = 1; i < omega.Length; i++)
            {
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
            for (int i = 0; i < omega.Length; i++) omega[i] = 2 * Math.PI * (0.5 + 0.15 * i);

            var r = MaswEngine.RayleighSlownessAndEllipticity(2, new[] { 20.0 }, vp, vs, new[] { 1800.0, 2200.0 }, omega, 1);

            int peak = 0;
            for (int i = 1; i < omega.Length; i++) if (Math.Abs(r.Ellipticity[i]) > Math.Abs(r.Ellipticity[peak])) peak = i;
            Assert.InRange(omega[peak] / (2 * Math.PI), 2.2, 2.8);
            Assert.True(Math.Abs(r.Ellipticity[peak]) > 10);
        }

        [Fact]
        public void SyntheticCurveOfSoftLayerPeaksAtTheQuarterWavelengthFrequency()
        {
            // The program's own number format (FMain_Load): Italian with a decimal point.
            CultureInfo ci = (CultureInfo)new CultureInfo("it-IT").Clone();
            ci.NumberFormat.NumberDecimalSeparator = ".";
            ci.NumberFormat.NumberGroupSeparator = ",";
            Thread.CurrentThread.CurrentCulture = ci;

            cHV hv = new cHV();
            hv.Stratigrafia.AggiungiStrato();
            hv.Stratigrafia.AggiungiStrato();
            cLayer[] s = hv.Stratigrafia.Strati;
            s[0].H = 20; s[0].Vs = 200; s[0].v = 0.4; s[0].Rho = 1.8;
            s[1].Vs = 1000; s[1].v = 0.25; s[1].Rho = 2.2;

            // Phase velocities come from MaswEngine, the ellipticity from gpell.exe.
            Assert.True(hv.Ellitticita());

            int nf = hv.Stratigrafia._Ellitticita.GetLength(1), peak = 0;
            for (int i = 1; i < nf; i++)
            {
                Assert.InRange(hv.Stratigrafia._Modi[0, i], 0.9 * 200, 1000);
                if (hv.Stratigrafia._Ellitticita[0, i] > hv.Stratigrafia._Ellitticita[0, peak]) peak = i;
            }

            Assert.InRange(hv.StatoOggetto.f_min + peak * hv.StatoOggetto.f_delta, 2.2, 2.8);
        }
    }
}
