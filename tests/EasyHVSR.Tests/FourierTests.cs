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
            for (int k = 0; k < n; k++) x[k] = Math.Sin(2 * Math.PI * 5 * k / n);
            Trasformata t = new Trasformata(x, dt);
            Complesso[] spettro = Trasformata.FFT(dt, ref t);
            int picco = 0;
            for (int k = 1; k < n / 2; k++) if (spettro[k].Abs > spettro[picco].Abs) picco = k;
            Assert.Equal(5, picco);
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
    }
}
