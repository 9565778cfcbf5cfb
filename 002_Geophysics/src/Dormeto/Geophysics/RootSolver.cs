using System;

namespace Dormeto.Geophysics
{
    /// <summary>
    /// Finds the roots of the Rayleigh secular function over the slowness at the model's current
    /// pulsation: a scan with a step relative to the slowness brackets a sign change, and
    /// <see cref="Neville"/> narrows the bracket to the relative precision. The polarity is the
    /// sign the function has on the slow side of the root being searched.
    /// </summary>
    internal sealed class RootSolver
    {
        private readonly RayleighSecular _wave;
        private double _polarity = 1.0;
        private double _precision = 1E-7;
        private double _step = 0.05;
        private double _lower, _upper, _yLower, _yUpper;

        // The last three evaluations, for the inverse interpolation.
        private readonly double[] _xs = new double[3];
        private readonly double[] _ys = new double[3];
        private readonly double[] _p = new double[3];

        public RootSolver(RayleighSecular wave)
        {
            _wave = wave;
        }

        /// <summary>
        /// Relative precision of the refined root: the bracket ends differ by at most this
        /// fraction of the slowness.
        /// </summary>
        public double Precision => _precision;

        /// <summary>
        /// Scan step as a fraction of the current slowness.
        /// </summary>
        public double SearchStep => _step;

        /// <summary>
        /// Faster (smaller slowness) end of the last bracket.
        /// </summary>
        public double Lower => _lower;

        /// <summary>
        /// Slower (larger slowness) end of the last bracket.
        /// </summary>
        public double Upper => _upper;

        public void SetPrecision(double p) => _precision = p;

        public void SetRelativeStep(double step) => _step = step;

        /// <summary>
        /// Takes the polarity from the sign of the secular function at a slowness above every
        /// root, at the current pulsation.
        /// </summary>
        public void SetPolarity(double slowness) => _polarity = _wave.Y(slowness) < 0 ? -1.0 : 1.0;

        public void InversePolarity() => _polarity = -_polarity;

        /// <summary>
        /// Scans from start down to min for the first root. If start already lies below a root
        /// (the function does not have the polarity's sign there), the root is searched up to max
        /// instead. Returns false when no root is bracketed within the bounds.
        /// </summary>
        public bool SearchDown(double start, double min, double max)
        {
            double x = start, y = _wave.Y(x);
            if (y == 0.0)
            {
                return Bracket(x, y, x, y);
            }

            if (y * _polarity < 0.0)
            {
                while (x < max)
                {
                    double x2 = Math.Min(x * (1.0 + _step), max), y2 = _wave.Y(x2);
                    if (y2 * _polarity >= 0.0) return Bracket(x, y, x2, y2);
                    x = x2;
                    y = y2;
                }

                return false;
            }

            while (x > min)
            {
                double x2 = Math.Max(x * (1.0 - _step), min), y2 = _wave.Y(x2);
                if (y2 * _polarity <= 0.0) return Bracket(x2, y2, x, y);
                x = x2;
                y = y2;
            }

            return false;
        }

        /// <summary>
        /// Scans from start up to max for any sign change of the secular function. Returns true,
        /// with the bracket set, when one is found.
        /// </summary>
        public bool SearchUp(double start, double max)
        {
            double x = start, y = _wave.Y(x);
            while (x < max)
            {
                double x2 = Math.Min(x * (1.0 + _step), max), y2 = _wave.Y(x2);
                if (y2 == 0.0 || y * y2 < 0.0) return Bracket(x, y, x2, y2);
                x = x2;
                y = y2;
            }

            return false;
        }

        /// <summary>
        /// Narrows the bracket [Lower, Upper] around its root by inverse interpolation through the
        /// last three evaluations (Neville's scheme), falling back to bisection when the estimate
        /// leaves the bracket or the bracket stops halving.
        /// </summary>
        public void Neville()
        {
            double a = _lower, fa = _yLower, b = _upper, fb = _yUpper;
            _xs[0] = a; _ys[0] = fa;
            _xs[1] = b; _ys[1] = fb;
            int np = 2;
            double last = b, width1 = double.MaxValue, width2 = double.MaxValue;

            for (int iter = 0; iter < 200 && fa != 0.0 && fb != 0.0; iter++)
            {
                double width = b - a;
                double tol = _precision * Math.Abs(b);
                if (width <= tol) break;

                double x = Interpolate(np);
                if (double.IsNaN(x) || x <= a || x >= b || width > 0.5 * width2)
                {
                    x = 0.5 * (a + b);
                }
                else if (Math.Abs(x - last) < 0.5 * tol)
                {
                    // Converged on one side: step just across the root to close the bracket.
                    x = last == a ? a + tol : b - tol;
                }

                x = Math.Max(a + 0.25 * tol, Math.Min(b - 0.25 * tol, x));
                double fx = _wave.Y(x);

                width2 = width1;
                width1 = width;
                if (fx == 0.0)
                {
                    a = b = x;
                    fa = fb = 0.0;
                    break;
                }

                if ((fx < 0.0) == (fa < 0.0))
                {
                    a = x;
                    fa = fx;
                }
                else
                {
                    b = x;
                    fb = fx;
                }

                last = x;
                if (np < 3)
                {
                    np++;
                }
                else
                {
                    _xs[0] = _xs[1]; _ys[0] = _ys[1];
                    _xs[1] = _xs[2]; _ys[1] = _ys[2];
                }

                _xs[np - 1] = x;
                _ys[np - 1] = fx;
            }

            Bracket(a, fa, b, fb);
        }

        /// <summary>
        /// Value at y = 0 of the polynomial x(y) through the stored points.
        /// </summary>
        private double Interpolate(int np)
        {
            for (int i = 0; i < np; i++) _p[i] = _xs[i];
            for (int m = 1; m < np; m++)
            {
                for (int i = 0; i < np - m; i++)
                {
                    _p[i] = (_ys[i] * _p[i + 1] - _ys[i + m] * _p[i]) / (_ys[i] - _ys[i + m]);
                }
            }

            return _p[0];
        }

        private bool Bracket(double lower, double yLower, double upper, double yUpper)
        {
            _lower = lower;
            _yLower = yLower;
            _upper = upper;
            _yUpper = yUpper;
            return true;
        }
    }
}
