using System;

namespace NumeriComplessi
{
    /// <summary>
    /// Complex number (real part Re, imaginary part Im) used by the Fourier transforms and the spectra.
    /// </summary>
    [Serializable]
    public struct Complesso
    {
        public double Re;
        public double Im;

        public Complesso(double re, double im)
        {
            Re = re;
            Im = im;
        }

        /// <summary>Imaginary unit.</summary>
        public static Complesso i
        {
            get { return new Complesso(0, 1); }
        }

        /// <summary>Modulus.</summary>
        public double Abs
        {
            get { return Math.Sqrt(Re * Re + Im * Im); }
        }

        /// <summary>Sets this number to r·e^(i·theta) and returns it.</summary>
        public Complesso ComplessoPolare(double r, double theta)
        {
            Re = r * Math.Cos(theta);
            Im = r * Math.Sin(theta);
            return this;
        }

        public static Complesso Exp(Complesso z)
        {
            // e^(a+ib) = e^a·(cos b + i·sin b), so z = (0, π) gives about (−1, 0).
            double m = Math.Exp(z.Re);
            return new Complesso(m * Math.Cos(z.Im), m * Math.Sin(z.Im));
        }

        public static Complesso[] FromDoubleArray(double[] valori)
        {
            // Null in gives null out, and an empty array gives an empty result.
            if (valori == null) return null;
            Complesso[] c = new Complesso[valori.Length];
            for (int k = 0; k < valori.Length; k++) c[k] = valori[k];
            return c;
        }

        /// <summary>Moduli of the numbers (what every reader of a stored spectrum uses).</summary>
        public static double[] ToDoubleArray(ref Complesso[] valori)
        {
            // The phase is dropped, so (3, 4) becomes 5. The ref parameter is only read.
            if (valori == null) return null;
            double[] d = new double[valori.Length];
            for (int k = 0; k < valori.Length; k++) d[k] = valori[k].Abs;
            return d;
        }

        public static implicit operator Complesso(double d)
        {
            return new Complesso(d, 0);
        }

        public static Complesso operator +(Complesso a, Complesso b)
        {
            return new Complesso(a.Re + b.Re, a.Im + b.Im);
        }

        public static Complesso operator -(Complesso a, Complesso b)
        {
            return new Complesso(a.Re - b.Re, a.Im - b.Im);
        }

        public static Complesso operator *(Complesso a, Complesso b)
        {
            return new Complesso(a.Re * b.Re - a.Im * b.Im, a.Re * b.Im + a.Im * b.Re);
        }

        public static Complesso operator /(Complesso a, Complesso b)
        {
            // Multiplies by the conjugate and divides by d = |b|². For (1, 2)/(3, 4), d = 25,
            // giving (11/25, 2/25) = (0.44, 0.08). With b = 0 the double division gives NaN or
            // infinite parts and does not throw.
            double d = b.Re * b.Re + b.Im * b.Im;
            return new Complesso((a.Re * b.Re + a.Im * b.Im) / d, (a.Im * b.Re - a.Re * b.Im) / d);
        }
    }
}
