/*
 * Checks the Trasformata transforms on small real signals: a sine through FFT and back through
 * IFFT, the time step kept across a round trip, IDFT evaluated at one instant, and the null the
 * weighted-range IDFT returns when the weights do not match its output times.
 */
using System;
using Fourier;
using NumeriComplessi;
using Xunit;

namespace EasyHVSR.Tests
{
    public class FourierTests
    {
        [Fact]
        public void FftOfSinePeaksAtItsBinAndIfftGivesSamplesBack()
        {
            int n = 64;
            double dt = 1.0 / 64;
            double[] x = new double[n];
            // Exactly 5 cycles fit in 64 samples, so all the energy falls in bin 5 with no leakage
            // into its neighbours.
            for (int k = 0; k < n; k++) x[k] = Math.Sin(2 * Math.PI * 5 * k / n);
            Trasformata t = new Trasformata(x, dt);
            Complesso[] spettro = Trasformata.FFT(dt, ref t);
            int picco = 0;
            // Only the first half is scanned, since for real input the upper bins mirror the lower
            // ones.
            for (int k = 1; k < n / 2; k++) if (spettro[k].Abs > spettro[picco].Abs) picco = k;
            Assert.Equal(5, picco);
            // The plain DFT of a unit sine gives n/2 = 32 at its bin; with dt = 1/64 the expected
            // 0.5 means the spectrum comes out scaled by dt.
            Assert.Equal(n * dt / 2, spettro[5].Abs, 9);
            Complesso[] campioni = Trasformata.IFFT(t.d_f, ref t);
            for (int k = 0; k < n; k++) Assert.Equal(x[k], campioni[k].Re, 9);
        }

        [Fact]
        public void IfftKeepsTheTimeStep()
        {
            double dt = 0.01;
            Trasformata t = new Trasformata(new double[] { 1, 2, 3, 4, 5, 6, 7, 8 }, dt);
            Trasformata.FFT(dt, ref t);
            Trasformata.IFFT(t.d_f, ref t);
            Assert.Equal(dt, t.d_t, 12);
        }

        [Fact]
        public void IdftAtOneTimeGivesTheSampleThere()
        {
            double dt = 0.01;
            double[] x = { 1, 2, 3, 4, 5, 6, 7, 8 };
            Trasformata t = new Trasformata(x, dt);
            Trasformata.DFT(dt, ref t);
            Assert.Equal(x[3], Trasformata.IDFT(t.d_f, ref t, 3 * dt).Re, 9);
        }

        [Fact]
        public void IdftOverATimeRangeNeedsATimeWeightForEachOutputSample()
        {
            Trasformata t = new Trasformata(new double[] { 1, 2, 3, 4 }, 0.01);
            Trasformata.DFT(0.01, ref t);
            Complesso[] w = { 1, 1, 1, 1 };
            // Going from 0 to 1 s in steps of 0.125 s gives more output times than the four
            // weights supplied.
            Assert.Null(Trasformata.IDFT(t.d_f, ref t, ref w, TipoPeso.Tempo, 0, 1, 0.125));
        }
    }
}
