using System;

namespace Dormeto.Geophysics
{
    /// <summary>
    /// Secular function of Rayleigh waves for a stack of elastic layers over a half-space, at the
    /// pulsation <see cref="Omega"/>, as a function of the phase slowness. It propagates the six
    /// 2x2 minors (compound vector) of the two solutions that decay in the half-space up to the
    /// free surface, where the stress-stress minor is the secular function. Each layer's compound
    /// propagator is written with its growing exponentials factored out, so high frequencies and
    /// thick layers neither overflow nor cancel. Quantities are made dimensionless with the fastest
    /// S velocity and the half-space density.
    /// </summary>
    internal sealed class RayleighSecular
    {
        private readonly SeismicModel _model;
        private readonly double _vRef;
        private readonly double _rhoRef;

        // Compound vector (minors of rows 01, 02, 03, 12, 13, 23 of the displacement-stress
        // matrix u_x, u_z, tau_xz, tau_zz) and the work matrices of one layer.
        private readonly double[] _m = new double[6];
        private readonly double[] _mNew = new double[6];
        private readonly double[,] _a = new double[4, 4];
        private readonly double[,] _pa = new double[4, 4];
        private readonly double[,] _pb = new double[4, 4];
        private readonly double[,] _apa = new double[4, 4];
        private readonly double[,] _apb = new double[4, 4];

        private static readonly int[] Row1 = { 0, 0, 0, 1, 1, 2 };
        private static readonly int[] Row2 = { 1, 2, 3, 2, 3, 3 };

        public RayleighSecular(SeismicModel model)
        {
            // The model must have been through InitCalculation (MinSlowS is the reference).
            _model = model;
            _vRef = 1.0 / model.MinSlowS;
            _rhoRef = model.Rho(model.LayerCount - 1);
        }

        public SeismicModel Model => _model;

        /// <summary>
        /// Angular frequency (rad/s) at which <see cref="Y"/> is evaluated.
        /// </summary>
        public double Omega { get; set; }

        /// <summary>
        /// Ellipticity u_x/u_z at the surface left by the last call to <see cref="Y"/>; it is the
        /// mode's H/V where that slowness is a root.
        /// </summary>
        public double Ellipticity { get; private set; }

        /// <summary>
        /// Secular function at the given phase slowness (s/m) and at <see cref="Omega"/>: zero on a
        /// Rayleigh mode. The value is scaled by a positive factor, so only its sign and its roots
        /// are meaningful.
        /// </summary>
        public double Y(double slowness)
        {
            int n = _model.LayerCount;
            double p = slowness * _vRef;
            double p2 = p * p;

            // Half-space: the P and S solutions decaying with depth, (p, qa, -2 mu p qa, g) and
            // (qb, p, g, -2 mu p qb), with g = rho - 2 mu p^2.
            int iHalf = n - 1;
            double sp = _model.SlowP(iHalf) * _vRef, ss = _model.SlowS(iHalf) * _vRef;
            double rho = _model.Rho(iHalf) / _rhoRef;
            double mu = rho / (ss * ss);
            double qa = Math.Sqrt(Math.Max(p2 - sp * sp, 0.0));
            double qb = Math.Sqrt(Math.Max(p2 - ss * ss, 0.0));
            double g = rho - 2.0 * mu * p2;
            _m[0] = p2 - qa * qb;
            _m[1] = p * g + 2.0 * mu * p * qa * qb;
            _m[2] = -qb * rho;
            _m[3] = qa * rho;
            _m[4] = -p * (2.0 * mu * qa * qb + g);
            _m[5] = 4.0 * mu * mu * p2 * qa * qb - g * g;
            Normalize(_m);

            for (int i = n - 2; i >= 0; i--)
            {
                PropagateUp(i, p);
            }

            // Free surface: both stresses vanish. The surface motion is the combination of the
            // two solutions that cancels one stress row, so u_x/u_z is a ratio of minors taken
            // with either stress row; the better conditioned one is used.
            if (_m[1] * _m[1] + _m[3] * _m[3] >= _m[2] * _m[2] + _m[4] * _m[4])
            {
                Ellipticity = _m[1] / _m[3];
            }
            else
            {
                Ellipticity = _m[2] / _m[4];
            }

            return _m[5];
        }

        /// <summary>
        /// Carries the compound vector from the bottom to the top of layer i through the
        /// compound of exp(-A H), A being the layer's system matrix in dimensionless depth
        /// omega z / vRef. With the projectors Pa, Pb on its P and S eigenspaces,
        /// exp(-A H) = ca Pa - sa A Pa + cb Pb - sb A Pb, whose compound is
        /// C2(Pa) + C2(Pb) + the mixed products of the P and S parts.
        /// </summary>
        private void PropagateUp(int i, double p)
        {
            double sp = _model.SlowP(i) * _vRef, ss = _model.SlowS(i) * _vRef;
            double rho = _model.Rho(i) / _rhoRef;
            double mu = rho / (ss * ss);
            double l2m = rho / (sp * sp);
            double lambda = l2m - 2.0 * mu;
            double zeta = 4.0 * mu * (lambda + mu) / l2m;
            double h = Omega * _model.GetThickness(i) / _vRef;
            double qa2 = p * p - sp * sp, qb2 = p * p - ss * ss;

            Array.Clear(_a, 0, 16);
            _a[0, 1] = p;
            _a[0, 2] = 1.0 / mu;
            _a[1, 0] = -p * lambda / l2m;
            _a[1, 3] = 1.0 / l2m;
            _a[2, 0] = p * p * zeta - rho;
            _a[2, 3] = p * lambda / l2m;
            _a[3, 1] = -rho;
            _a[3, 2] = -p;

            // Pa = (A^2 - qb2 I) / (qa2 - qb2), Pb = I - Pa.
            double den = qa2 - qb2;
            for (int r = 0; r < 4; r++)
            {
                for (int c = 0; c < 4; c++)
                {
                    double a2 = 0.0;
                    for (int k = 0; k < 4; k++) a2 += _a[r, k] * _a[k, c];
                    if (r == c) a2 -= qb2;
                    _pa[r, c] = a2 / den;
                    _pb[r, c] = (r == c ? 1.0 : 0.0) - _pa[r, c];
                }
            }

            for (int r = 0; r < 4; r++)
            {
                for (int c = 0; c < 4; c++)
                {
                    double s = 0.0;
                    for (int k = 0; k < 4; k++) s += _a[r, k] * _pa[k, c];
                    _apa[r, c] = s;
                    _apb[r, c] = _a[r, c] - s;
                }
            }

            Coefficients(qa2, h, out double ca, out double sa, out double ga);
            Coefficients(qb2, h, out double cb, out double sb, out double gb);
            double g = ga * gb;

            for (int r = 0; r < 6; r++)
            {
                int i1 = Row1[r], i2 = Row2[r];
                double sum = 0.0;
                for (int c = 0; c < 6; c++)
                {
                    int k1 = Row1[c], k2 = Row2[c];
                    double d = g * (Minor(_pa, i1, i2, k1, k2) + Minor(_pb, i1, i2, k1, k2))
                        + ca * cb * Mixed(_pa, _pb, i1, i2, k1, k2)
                        - ca * sb * Mixed(_pa, _apb, i1, i2, k1, k2)
                        - sa * cb * Mixed(_apa, _pb, i1, i2, k1, k2)
                        + sa * sb * Mixed(_apa, _apb, i1, i2, k1, k2);
                    sum += d * _m[c];
                }

                _mNew[r] = sum;
            }

            Array.Copy(_mNew, _m, 6);
            Normalize(_m);
        }

        /// <summary>
        /// cosh(qH) and sinh(qH)/q for q^2 of either sign, both multiplied by the factor
        /// g = exp(-qH) (1 when q is imaginary) that keeps them bounded.
        /// </summary>
        private static void Coefficients(double q2, double h, out double c, out double s, out double g)
        {
            if (q2 > 0.0)
            {
                double q = Math.Sqrt(q2), x = q * h;
                g = Math.Exp(-x);
                double e2 = g * g;
                c = 0.5 * (1.0 + e2);
                s = x < 1E-4 ? h * (1.0 - x + 2.0 * x * x / 3.0) : (1.0 - e2) / (2.0 * q);
            }
            else
            {
                double q = Math.Sqrt(-q2), x = q * h;
                g = 1.0;
                c = Math.Cos(x);
                s = x < 1E-4 ? h * (1.0 - x * x / 6.0) : Math.Sin(x) / q;
            }
        }

        private static double Minor(double[,] m, int i1, int i2, int k1, int k2)
            => m[i1, k1] * m[i2, k2] - m[i1, k2] * m[i2, k1];

        private static double Mixed(double[,] m, double[,] n, int i1, int i2, int k1, int k2)
            => m[i1, k1] * n[i2, k2] - m[i1, k2] * n[i2, k1]
             + n[i1, k1] * m[i2, k2] - n[i1, k2] * m[i2, k1];

        private static void Normalize(double[] v)
        {
            double s = 0.0;
            for (int i = 0; i < v.Length; i++) s += v[i] * v[i];
            s = Math.Sqrt(s);
            if (s > 0.0)
            {
                for (int i = 0; i < v.Length; i++) v[i] /= s;
            }
        }
    }
}
