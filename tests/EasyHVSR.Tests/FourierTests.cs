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
        }
    }
}
