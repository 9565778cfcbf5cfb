/*
 * Computes discrete Fourier transforms of sampled signals, keeping the samples, the spectrum and
 * the rebuilt signal in one mutable Trasformata object together with their time and frequency
 * steps. Constructors fill Campioni and derive d_f = 1/(n_t·d_t) and d_w = 2π·d_f. The static DFT
 * and FFT methods read Campioni and write e_FT scaled by d_t, and the IDFT and IFFT methods read
 * e_FT and write e_IFT scaled by d_f, so e_FT must be filled, by a forward call or directly,
 * before an inverse one. The static methods take the object by ref and, besides returning the
 * array, overwrite its steps, n_t and result fields. The FFT paths first zero-pad to a power of
 * two, then run a bit-reversal permutation and iterative butterfly stages; weights can scale
 * either each output sample or each spectrum bin.
 */
using System;
using NumeriComplessi;
using System.Collections.Generic;

namespace Fourier
{
    /// <summary>
    /// Classe Trasformata: Trasformata di Fourier per segnali discretizzati
    /// </summary>
    public class Trasformata
    {
        #region Variabili
        /// <summary>
        /// Frequency step between spectrum bins; bin i stands for frequency i·d_f, and inverse
        /// transforms multiply their sums by it.
        /// </summary>
        public double d_f;
        /// <summary>
        /// Angular frequency step, kept equal to 2π·d_f wherever d_f is set together with it.
        /// </summary>
        public double d_w;

        /// <summary>
        /// Time step between samples; forward transforms multiply their sums by it, so a DFT then
        /// IDFT pair carries d_t·d_f = 1/n_t when d_f = 1/(n_t·d_t).
        /// </summary>
        public double d_t;
        public double T;

        /// <summary>
        /// Number of samples or bins the transforms use; the parameterless constructor leaves it at
        /// -1, which the DFT and IDFT methods treat as "take the length of the input array".
        /// </summary>
        public int n_t;
        public int n_f;

        public double F_Min;
        public double F_Max;
        public double F_delta;

        /// <summary>
        /// Time-domain input of DFT and FFT; the FFT methods may replace it with a zero-padded copy
        /// whose length is a power of two.
        /// </summary>
        public Complesso[] Campioni;  
       
        /// <summary>
        /// Matrice contente i campioni
        /// Si assioma di rappresentare nello spazio un vettore per riga
        /// </summary>
        public Complesso[][] nCampioni;
        public int n_r;
        public int n_c;

        /// <summary>
        /// Spectrum produced by DFT and FFT and read by every IDFT and IFFT overload.
        /// </summary>
        public Complesso[] e_FT;
        public Complesso[][] e_DDFT;
        /// <summary>
        /// Signal rebuilt by the IDFT and IFFT overloads; its length is n_t, e_FT.Length or the
        /// number of time steps requested, depending on the overload.
        /// </summary>
        public Complesso[] e_IFT;
        public Complesso[][] e_IDDFT;

        /// <summary>
        /// Upper Bound
        /// </summary>
        public double Banda_UB;
        /// <summary>
        /// Lower Bound
        /// </summary>
        public double Banda_LB;
        /// <summary>
        /// Pass-band mask with one entry per bin: 1 keeps the bin, 0 drops it; constructors that
        /// receive a length fill it with ones.
        /// </summary>
        public double[] Banda;

        #endregion

        #region Inizializzatori
        public Trasformata()
        {
            // With both steps at 1 the product d_t·d_f is 1, and d_w is 2π·1 to match d_f.
            d_f = 1;
            d_t = 1;
            d_w = 2 * Math.PI;
            // n_t = -1 is the sentinel the DFT and IDFT methods check before reading a length from
            // Campioni or e_FT; Campioni and Banda stay null here.
            n_t = -1;
            // Both band limits stay -1 until ImpostaBandaPassante assigns them.
            Banda_LB = -1;
            Banda_UB = -1;
        }

        public Trasformata(double dt, int ndt)
        {
            n_t = ndt;
            // Non-positive counts and steps are replaced by 1 so the division for d_f never has a
            // zero or negative denominator.
            if (n_t <= 0)
                n_t = 1;

            d_t = dt;
            if (d_t <= 0)
                d_t = 1;

            // Example: dt = 0.5 and ndt = 8 give d_f = 1/(8·0.5) = 0.25 and d_w = 2π·0.25 = π/2.
            d_f = 1 / (n_t * d_t);
            d_w = 2 * Math.PI * d_f;

            Banda_LB = -1;
            Banda_UB = -1;

            // No samples are stored by this constructor; only the mask is sized to n_t, so
            // Campioni must be set before a forward transform.
            Banda = new double[n_t];
            for (int i = 0; i < n_t; i++)
                Banda[i] = 1;
        }

        public Trasformata(double[] campioni)
        {
            // Each double is turned into a Complesso through the assignment, so the object owns a
            // new array independent of the caller's.
            Campioni = new Complesso[campioni.Length];
            for (int i = 0; i < campioni.Length; i++)
                Campioni[i] = campioni[i];
            n_t = Campioni.Length;

            d_t = 1;
            // n_t·d_t is a double, so an empty input gives 1/0.0, which is positive infinity for
            // d_f and d_w instead of an exception.
            d_f = 1 / (n_t * d_t);
            d_w = 2 * Math.PI * d_f;

            Banda_LB = -1;
            Banda_UB = -1;

            Banda = new double[n_t];
            for (int i = 0; i < n_t; i++)
                Banda[i] = 1;
        }

        public Trasformata(double[] campioni, double dt)
        {
            Campioni = new Complesso[campioni.Length];
            for (int i = 0; i < campioni.Length; i++)
                Campioni[i] = campioni[i];
            n_t = Campioni.Length;
            // For an empty array n_t is raised to 1 so d_f stays finite, while Campioni keeps
            // length 0.
            if (n_t <= 0)
                n_t = 1;

            d_t = dt;
            if (d_t <= 0)
                d_t = 1;

            d_f = 1 / (n_t * d_t);
            d_w = 2 * Math.PI * d_f;

            Banda_LB = -1;
            Banda_UB = -1;

            Banda = new double[n_t];
            for (int i = 0; i < n_t; i++)
                Banda[i] = 1;
        }

        public Trasformata(Complesso[] campioni)
        {
            // The array reference itself is stored, so later writes through it are shared with the
            // caller until an FFT replaces Campioni with a padded copy.
            Campioni = campioni;
            n_t = Campioni.Length;

            d_t = 1;
            d_f = 1 / (n_t * d_t);
            d_w = 2 * Math.PI * d_f;

            Banda_LB = -1;
            Banda_UB = -1;

            Banda = new double[n_t];
            for (int i = 0; i < n_t; i++)
                Banda[i] = 1;
        }

        public Trasformata(Complesso[] campioni, double dt)
        {
            Campioni = campioni;
            n_t = Campioni.Length;
            if (n_t <= 0)
                n_t = 1;

            d_t = dt;
            if (d_t <= 0)
                d_t = 1;

            d_f = 1 / (n_t * d_t);
            d_w = 2 * Math.PI * d_f;

            Banda_LB = -1;
            Banda_UB = -1;

            Banda = new double[n_t];
            for (int i = 0; i < n_t; i++)
                Banda[i] = 1;
        }
        #endregion

        #region Metodi Propri
        public void ImpostaBandaPassante(double LB, double UB)
        {
            // The mask is rebuilt at the current n_t, so it follows the length in force when this
            // is called.
            Banda = new double[n_t];
            Banda_LB = LB;
            Banda_UB = UB;

            for (int i = 0; i < n_t; i++)
                Banda[i] = (i * d_f < LB || i * d_f > UB) ? 0 : 1;
        }
        #endregion

        #region Metodi statici specifici per le operazioni
        #region DFT
        /// <summary>
        /// Direct O(n²) transform using the object's current d_t and n_t, with the positive angle
        /// sign.
        /// </summary>
        public static Complesso[] DFT(ref Trasformata trasf)
        {
            // Only the -1 sentinel is replaced here; any other n_t, set by a constructor or an
            // earlier call, fixes the output length.
            if (trasf.n_t < 0)
                trasf.n_t = trasf.Campioni.Length;

            Complesso cost = 0;

            trasf.e_FT = new Complesso[trasf.n_t];
            for (int i = 0; i < trasf.e_FT.Length; i++)
            {
                trasf.e_FT[i] = 0;
                for (int j = 0; j < trasf.Campioni.Length; j++)
                    trasf.e_FT[i] += trasf.Campioni[j] * cost.ComplessoPolare(1, 2 * Math.PI * i * j / trasf.e_FT.Length);
                // Scaling by d_t makes the sum approximate the continuous transform integral, with
                // d_t as the width of each sample.
                trasf.e_FT[i] *= trasf.d_t;
            }

            return trasf.e_FT;
        }

        public static Complesso[] DFT(double dt, ref Trasformata trasf)
        {
            // A non-positive step returns null before any field is changed.
            if (dt <= 0)
                return null;
            trasf.d_t = dt;

            if (trasf.n_t < 0)
                trasf.n_t = trasf.Campioni.Length;

            // d_f is derived from the new step so a later IDFT with the same object uses the
            // matching frequency spacing.
            trasf.d_f = 1 / (trasf.d_t * trasf.n_t);

            Complesso cost = 0;

            trasf.e_FT = new Complesso[trasf.n_t];
            for (int i = 0; i < trasf.n_t; i++)
            {
                trasf.e_FT[i] = 0;
                for (int j = 0; j < trasf.Campioni.Length; j++)
                    trasf.e_FT[i] += trasf.Campioni[j] * cost.ComplessoPolare(1, 2 * Math.PI * i * j / trasf.e_FT.Length);
                trasf.e_FT[i] *= trasf.d_t;
            }

            return trasf.e_FT;
        }

        public static Complesso[] DFT(double dt, ref Trasformata trasf, SegnoEsponenziale segno)
        {
            if (dt <= 0)
                return null;
            trasf.d_t = dt;

            if (trasf.n_t < 0)
                trasf.n_t = trasf.Campioni.Length;

            trasf.d_f = 1 / (trasf.d_t * trasf.n_t);

            Complesso cost = 0;
            // Negativo flips the sign of the angle; any other value keeps it positive as in the
            // overloads without segno.
            double segn = (segno == SegnoEsponenziale.Negativo) ? -1 : 1;

            trasf.e_FT = new Complesso[trasf.n_t];
            for (int i = 0; i < trasf.n_t; i++)
            {
                trasf.e_FT[i] = 0;
                for (int j = 0; j < trasf.Campioni.Length; j++)
                    trasf.e_FT[i] += trasf.Campioni[j] * cost.ComplessoPolare(1, segn * 2 * Math.PI * i * j / trasf.e_FT.Length);
                trasf.e_FT[i] *= trasf.d_t;
            }

            return trasf.e_FT;
        }
        #endregion

        #region IDFT
        public static Complesso[] IDFT(ref Trasformata trasf)
        {
            // Returns null when no spectrum exists yet, so a forward transform or a direct
            // assignment to e_FT has to come first.
            if (trasf.e_FT == null)
                return null;

            if (trasf.n_t < 0)
                trasf.n_t = trasf.e_FT.Length;

            // The output has as many samples as there are bins.
            trasf.e_IFT = new Complesso[trasf.e_FT.Length];
            for (int i = 0; i < trasf.e_IFT.Length; i++)
            {
                trasf.e_IFT[i] = 0;
                for (int j = 0; j < trasf.e_FT.Length; j++)
                    trasf.e_IFT[i] += trasf.e_FT[j] / Complesso.Exp(Complesso.i * 2 * Math.PI * i * j / trasf.e_FT.Length);
                // Multiplying by d_f completes the pair with the forward d_t scaling; example: 8
                // bins with d_t = 0.5 and d_f = 0.25 give a total factor 0.125 = 1/8.
                trasf.e_IFT[i] *= trasf.d_f;
            }

            return trasf.e_IFT;
        }

        public static Complesso[] IDFT(double df, ref Trasformata trasf)
        {
            if (df <= 0)
                return null;
            if (trasf.e_FT == null)
                return null;

            // The given df overrides any spacing a forward call derived, and d_w is recomputed
            // from it.
            trasf.d_f = df;
            trasf.d_w = 2 * Math.PI * trasf.d_f;
            if (trasf.n_t < 0)
                trasf.n_t = trasf.e_FT.Length;

            // Output length here is n_t, while the sum runs over e_FT.Length bins and the angle
            // divides by n_t.
            trasf.e_IFT = new Complesso[trasf.n_t];
            for (int i = 0; i < trasf.e_IFT.Length; i++)
            {
                trasf.e_IFT[i] = 0;
                for (int j = 0; j < trasf.e_FT.Length; j++)
                    trasf.e_IFT[i] += trasf.e_FT[j] / Complesso.Exp(2 * Math.PI * i * j / trasf.n_t * Complesso.i);
                trasf.e_IFT[i] *= trasf.d_f;
            }

            return trasf.e_IFT;
        }

        public static Complesso[] IDFT(double df, ref Trasformata trasf, SegnoEsponenziale segno)
        {
            if (df <= 0)
                return null;
            if (trasf.e_FT == null)
                return null;

            trasf.d_f = df;
            trasf.d_w = 2 * Math.PI * trasf.d_f;
            if (trasf.n_t < 0)
                trasf.n_t = trasf.e_FT.Length;

            // Negativo makes the angle negative before the division by the exponential; any other
            // value keeps it positive.
            double segn = (segno == SegnoEsponenziale.Negativo) ? -1 : 1;

            trasf.e_IFT = new Complesso[trasf.n_t];
            for (int i = 0; i < trasf.e_IFT.Length; i++)
            {
                trasf.e_IFT[i] = 0;
                for (int j = 0; j < trasf.e_FT.Length; j++)
                    trasf.e_IFT[i] += trasf.e_FT[j] / Complesso.Exp(segn * 2 * Math.PI * i * j / trasf.n_t * Complesso.i);
                trasf.e_IFT[i] *= trasf.d_f;
            }

            return trasf.e_IFT;
        }

        public static Complesso[] IDFT(double df, ref Trasformata trasf, double t_min, double t_max, double t_passo)
        {
            if (df <= 0)
                return null;
            // The range must be non-empty and at least one step wide, otherwise null is returned.
            if (t_max <= t_min || t_passo > t_max - t_min)
                return null;

            trasf.d_f = df;
            trasf.d_w = 2 * Math.PI * trasf.d_f;
            if (trasf.n_t < 0)
                trasf.n_t = trasf.e_FT.Length;

            // Example: t_min = 0, t_max = 1, t_passo = 0.3 give (int)(3.33) = 3 outputs.
            trasf.e_IFT = new Complesso[(int)((t_max - t_min) / t_passo)];

            // Output k is evaluated at time k·t_passo; t_min enters only through the number of
            // outputs.
            for (int k = 0; k < trasf.e_IFT.Length && k * t_passo < t_max - t_min; k++)
            {
                trasf.e_IFT[k] = 0;
                for (int i = 0; i < trasf.n_t; i++)
                    trasf.e_IFT[k] += trasf.e_FT[i] / Complesso.Exp(Complesso.i * 2 * Math.PI * k * t_passo * i * trasf.d_f);

                trasf.e_IFT[k] *= trasf.d_f;
            }
            return trasf.e_IFT;
        }

        /// <summary>
        /// Evaluates the inverse sum at a single time t instead of building an array; it does not
        /// write e_IFT.
        /// </summary>
        public static Complesso IDFT(double df, ref Trasformata trasf, double t)
        {
            if (df <= 0)
                return 0;
            // t = 0 and negative times return 0 rather than the sum.
            if (t <= 0)
                return 0;

            trasf.d_f = df;
            trasf.d_w = 2 * Math.PI * trasf.d_f;

            Complesso Ret = 0;
            // Sums n_t bins, so e_FT must hold at least n_t entries.
            for (int i = 0; i < trasf.n_t; i++)
                Ret += trasf.e_FT[i] / Complesso.Exp(2 * Math.PI * i * trasf.d_f * t * Complesso.i);

            return Ret * trasf.d_f;
        }

        public static Complesso[] IDFT(double df, ref Trasformata trasf, Complesso W)
        {
            if (df <= 0)
                return null;

            trasf.d_f = df;
            trasf.d_w = 2 * Math.PI * trasf.d_f;

            trasf.e_IFT = new Complesso[trasf.n_t];
            for (int i = 0; i < trasf.n_t; i++)
            {
                trasf.e_IFT[i] = 0;
                for (int j = 0; j < trasf.e_FT.Length; j++)
                    trasf.e_IFT[i] += trasf.e_FT[j] / Complesso.Exp(Complesso.i * 2 * Math.PI * i * j / trasf.e_FT.Length);
                // A single complex weight scales every output sample together with d_f.
                trasf.e_IFT[i] *= trasf.d_f * W;
            }

            return trasf.e_IFT;
        }

        public static Complesso[] IDFT(double df, ref Trasformata trasf, ref Complesso[] W, TipoPeso tipo)
        {
            if (df <= 0)
                return null;
            // Fewer weights than n_t makes the call return null before any field changes.
            if (W.Length < trasf.n_t)
                return null;

            trasf.d_f = df;
            trasf.d_w = 2 * Math.PI * trasf.d_f;

            trasf.e_IFT = new Complesso[trasf.n_t];

            // Tempo weights each output sample i by |W[i]| after summing; the other kind weights
            // each bin j by |W[j]| inside the sum.
            if (tipo == TipoPeso.Tempo)
            {
                for (int i = 0; i < trasf.n_t; i++)
                {
                    trasf.e_IFT[i] = 0;
                    for (int j = 0; j < trasf.e_FT.Length; j++)
                        trasf.e_IFT[i] += trasf.e_FT[j] / Complesso.Exp(Complesso.i * 2 * Math.PI * i * j / trasf.e_FT.Length);
                    // Only the modulus of the weight is used, so its phase has no effect.
                    trasf.e_IFT[i] *= trasf.d_f * W[i].Abs;
                }
            }
            else
            {
                for (int i = 0; i < trasf.n_t; i++)
                {
                    trasf.e_IFT[i] = 0;
                    for (int j = 0; j < trasf.e_FT.Length; j++)
                        trasf.e_IFT[i] += trasf.e_FT[j] * W[j].Abs / Complesso.Exp(Complesso.i * 2 * Math.PI * i * j / trasf.e_FT.Length);
                    trasf.e_IFT[i] *= trasf.d_f;
                }
            }

            return trasf.e_IFT;
        }

        public static Complesso[] IDFT(double df, ref Trasformata trasf, ref Complesso[] W, TipoPeso tipo, SegnoEsponenziale segno)
        {
            if (df <= 0)
                return null;
            if (W.Length < trasf.n_t)
                return null;

            trasf.d_f = df;
            trasf.d_w = 2 * Math.PI * trasf.d_f;

            // The sign multiplies the whole exponent, including Complesso.i, before the division.
            double segn = (segno.Equals(SegnoEsponenziale.Negativo)) ? -1 : 1;

            trasf.e_IFT = new Complesso[trasf.n_t];

            if (tipo == TipoPeso.Tempo)
            {
                for (int i = 0; i < trasf.n_t; i++)
                {
                    trasf.e_IFT[i] = 0;
                    for (int j = 0; j < trasf.e_FT.Length; j++)
                        trasf.e_IFT[i] += trasf.e_FT[j] / Complesso.Exp(segn * Complesso.i * 2 * Math.PI * i * j / trasf.e_FT.Length);
                    trasf.e_IFT[i] *= trasf.d_f * W[i].Abs;
                }
            }
            else
            {
                for (int i = 0; i < trasf.n_t; i++)
                {
                    trasf.e_IFT[i] = 0;
                    for (int j = 0; j < trasf.e_FT.Length; j++)
                        trasf.e_IFT[i] += trasf.e_FT[j] * W[j].Abs / Complesso.Exp(segn * Complesso.i * 2 * Math.PI * i * j / trasf.e_FT.Length);
                    trasf.e_IFT[i] *= trasf.d_f;
                }
            }

            return trasf.e_IFT;
        }

        /// <summary>
        /// Here the weights are used as complex values and not by magnitude. Tempo indexes them by
        /// output sample k, and the other kind by spectrum bin i. W needs an entry for each index it
        /// is read at, or the call returns null.
        /// </summary>
        public static Complesso[] IDFT(double df, ref Trasformata trasf, ref Complesso[] W, TipoPeso tipo, double t_min, double t_max, double t_passo)
        {
            if (df <= 0)
                return null;
            if (t_max <= t_min || t_passo > t_max - t_min)
                return null;
            if (W.Length < trasf.n_t)
                return null;
            // Example: a range of 1 with step 0.25 gives 4 outputs, and Tempo then needs at least
            // 4 weights as well as n_t.
            int campioni = (int)((t_max - t_min) / t_passo);
            if (tipo == TipoPeso.Tempo && W.Length < campioni)
                return null;

            trasf.d_f = df;
            trasf.d_w = 2 * Math.PI * trasf.d_f;
            if (trasf.n_t < 0)
                trasf.n_t = trasf.e_FT.Length;

            trasf.e_IFT = new Complesso[campioni];

            if (tipo == TipoPeso.Tempo)
            {
                for (int k = 0; k < trasf.e_IFT.Length && k * t_passo < t_max - t_min; k++)
                {
                    trasf.e_IFT[k] = 0;
                    for (int i = 0; i < trasf.n_t; i++)
                        trasf.e_IFT[k] += trasf.e_FT[i] / Complesso.Exp(Complesso.i * 2 * Math.PI * k * t_passo * i * trasf.d_f);
                    // The complex weight of output k multiplies the sum together with d_f.
                    trasf.e_IFT[k] *= trasf.d_f * W[k];
                }
            }
            else
            {
                for (int k = 0; k < trasf.e_IFT.Length && k * t_passo < t_max - t_min; k++)
                {
                    trasf.e_IFT[k] = 0;
                    for (int i = 0; i < trasf.n_t; i++)
                        trasf.e_IFT[k] += trasf.e_FT[i] * W[i] / Complesso.Exp(Complesso.i * 2 * Math.PI * k * t_passo * i * trasf.d_f);
                    trasf.e_IFT[k] *= trasf.d_f;
                }
            }

            return trasf.e_IFT;
        }
        #endregion

        #region FFT
        /// <summary>
        /// Shared radix-2 core: n_t must already equal the length of the array being transformed
        /// and be a power of two; it writes e_FT for Trasformata and e_IFT for Inversa but does not
        /// scale the result.
        /// </summary>
        private static void FFT(ref Trasformata trasf, VersoFFT Verso, SegnoEsponenziale segno)
        {
            int m1 = trasf.n_t - 1;
            int i, l;
            int k, j;
            int[] P = new int[trasf.n_t];
            double segn;
            string e_b;
            Complesso p_br;
            
            string br;
            int m, m2;

            br = Convert.ToString(m1, 2);
            m1 = br.Length;

            // m1 becomes log2(n_t), the number of bits each index needs in the bit-reversal below;
            // the value computed just above is replaced.
            m1 = (int)(Math.Log(trasf.n_t) / Math.Log(2));

            // Builds the bit-reversal table: index i is written in binary, its digits reversed,
            // then padded with zeros to m1 digits; example n_t = 8: 1 → "1" → "100" → 4, 3 → "11"
            // → "110" → 6, 6 → "110" → "011" → 3; P[0] stays 0.
            for (i = 1; i < trasf.n_t; ++i)
            {
                if (P[i] == 0)
                {
                    br = Convert.ToString(i, 2);
                    e_b = "";

                    for (m2 = br.Length - 1; m2 >= 0; m2--)
                        e_b += br[m2].ToString();
                    for (m2 = br.Length; m2 < m1; m2++)
                        e_b += "0";

                    P[i] = Convert.ToInt32(e_b, 2);
                }
            }

            Complesso[] e_FT_grezzo;
            Complesso w;

            // The direction only picks the source and target arrays; the sign comes from the segno
            // argument in both cases.
            if (Verso == VersoFFT.Trasformata)
            {
                trasf.e_FT = new Complesso[trasf.Campioni.Length];
                e_FT_grezzo = trasf.e_FT;

                if (segno.Equals(SegnoEsponenziale.Negativo))
                    segn = -1;
                else
                    segn = 1;

                // Loading the input in bit-reversed order lets the butterflies below work in place
                // and leave the result in natural order.
                for (i = 0; i < e_FT_grezzo.Length; i++)
                    e_FT_grezzo[i] = trasf.Campioni[P[i]];
            }
            else
            {
                trasf.e_IFT = new Complesso[trasf.e_FT.Length];
                e_FT_grezzo = trasf.e_IFT;

                if (segno.Equals(SegnoEsponenziale.Negativo))
                    segn = -1;
                else
                    segn = 1;

                for (i = 0; i < e_FT_grezzo.Length; i++)
                    e_FT_grezzo[i] = trasf.e_FT[P[i]];
            }
            w = 0;

            // Stages double the block size: l = 1, 2, 4, … with k = 2l, so there are log2(n_t)
            // stages; example n_t = 8 runs blocks of 2, 4 and 8.
            for (l = 1; trasf.n_t > l; l = k)
            {

                k = l * 2;
                for (j = 0; j < l; ++j)
                {
                    // In a block of size k the factor for offset j corresponds to angle
                    // segn·2π·j/k; example k = 4, j = 1 gives segn·π/2.
                    w.ComplessoPolare(1, segn * 2 * Math.PI * j / k);

                    for (i = j; i < trasf.n_t; i += k)
                    {
                        // Each butterfly pairs element i with element i + l from the other half of
                        // the same block.
                        m = i + l;
                        p_br = e_FT_grezzo[m] * w;

                        // Element m is written before element i so both results use the old value
                        // at i.
                        e_FT_grezzo[m] = e_FT_grezzo[i] - p_br;
                        e_FT_grezzo[i] = e_FT_grezzo[i] + p_br;

                    }
                }
            }
        }

        /// <summary>
        /// Zero-pads to the next power of two because the FFT core only handles such lengths;
        /// example 5 samples: log2 5 ≈ 2.32, so n = 3 and three zeros bring the length to 8.
        /// </summary>
        private static Complesso[] ModificaVettore(ref Complesso[] vet)
        {
            List<Complesso> LC = new List<Complesso>();
            LC.AddRange(vet);

            int n = LC.Count;
            double x = Math.Log(n, 2);

            // A length already a power of two, including 1, makes log2 whole and the same array is
            // returned unchanged.
            if (x != Math.Truncate(x))
            {
                n = (int)(Math.Truncate(x)) + 1;

                x = Math.Pow(2, n);
                while (LC.Count < x)
                    LC.Add(0);
            }
            else
            {
                // An empty array also lands here, because Math.Log(0, 2) is negative infinity and
                // truncating it keeps it equal.
                return vet;
            }

            return LC.ToArray();
        }

        public static Complesso[] FFT(ref Trasformata trasf)
        {
            if (trasf.Campioni == null)
                return null;

            // The padded copy replaces Campioni, so the object keeps the longer array for later
            // calls.
            trasf.Campioni = ModificaVettore(ref trasf.Campioni);

            // n_t and d_f follow the padded length; example 5 samples at d_t = 1 become 8 and d_f
            // = 0.125.
            trasf.n_t = trasf.Campioni.Length;
            trasf.d_f = 1 / (trasf.n_t * trasf.d_t);

            // The forward FFT uses the positive sign, like the DFT overloads without segno.
            FFT(ref trasf, VersoFFT.Trasformata, SegnoEsponenziale.Positivo);
            // The same d_t scaling as the DFT keeps both forward paths on one convention.
            for (int i = 0; i < trasf.e_FT.Length; i++)
                trasf.e_FT[i] *= trasf.d_t;

            return trasf.e_FT;
        }

        public static Complesso[] FFT(double dt, ref Trasformata trasf)
        {
            if (dt <= 0 || trasf.Campioni == null)
                return null;

            // Padding happens before d_t is set so the derived d_f uses the final length.
            trasf.Campioni = ModificaVettore(ref trasf.Campioni);

            trasf.n_t = trasf.Campioni.Length;

            trasf.d_t = dt;
            trasf.d_f = 1 / (trasf.d_t * trasf.n_t);
            trasf.d_w = 2 * Math.PI * trasf.d_f;

            FFT(ref trasf, VersoFFT.Trasformata, SegnoEsponenziale.Positivo);
            for (int i = 0; i < trasf.e_FT.Length; i++)
                trasf.e_FT[i] *= trasf.d_t;

            return trasf.e_FT;
        }
        public static Complesso[] FFT(double dt, ref Trasformata trasf, SegnoEsponenziale segno)
        {
            if (dt <= 0 || trasf.Campioni == null)
                return null;

            trasf.Campioni = ModificaVettore(ref trasf.Campioni);

            trasf.n_t = trasf.Campioni.Length;

            trasf.d_t = dt;
            trasf.d_f = 1 / (trasf.d_t * trasf.n_t);
            trasf.d_w = 2 * Math.PI * trasf.d_f;

            FFT(ref trasf, VersoFFT.Trasformata, segno);
            for (int i = 0; i < trasf.e_FT.Length; i++)
                trasf.e_FT[i] *= trasf.d_t;

            return trasf.e_FT;
        }

        public static Complesso[] IFFT(ref Trasformata trasf)
        {
            if (trasf.e_FT == null)
                return null;

            // The spectrum is padded to a power of two and n_t follows it, so the output can be
            // longer than the original spectrum.
            trasf.e_FT = ModificaVettore(ref trasf.e_FT);

            trasf.n_t = trasf.e_FT.Length;

            // The inverse uses the negative sign, opposite to the default forward FFT, and keeps
            // whatever d_f the object already holds.
            FFT(ref trasf, VersoFFT.Inversa, SegnoEsponenziale.Negativo);
            for (int i = 0; i < trasf.e_IFT.Length; i++)
                trasf.e_IFT[i] *= trasf.d_f;

            return trasf.e_IFT;
        }

        public static Complesso[] IFFT(double df, ref Trasformata trasf)
        {
            if (df <= 0 || trasf.e_FT == null)
                return null;

            trasf.e_FT = ModificaVettore(ref trasf.e_FT);

            trasf.n_t = trasf.e_FT.Length;

            trasf.d_f = df;
            // d_t is derived back from the given df; example df = 0.25 with 8 bins gives d_t =
            // 1/(0.25·8) = 0.5.
            trasf.d_t = 1 / (trasf.d_f * trasf.n_t);
            trasf.d_w = 2 * Math.PI * trasf.d_f;

            FFT(ref trasf, VersoFFT.Inversa, SegnoEsponenziale.Negativo);
            for (int i = 0; i < trasf.e_IFT.Length; i++)
                trasf.e_IFT[i] *= trasf.d_f;

            return trasf.e_IFT;
        }

        public static Complesso[] IFFT(double df, ref Trasformata trasf, Complesso W)
        {
            if (df <= 0 || trasf.e_FT == null)
                return null;

            trasf.e_FT = ModificaVettore(ref trasf.e_FT);

            trasf.n_t = trasf.e_FT.Length;

            trasf.d_f = df;
            trasf.d_t = 1 / (trasf.d_f * trasf.n_t);
            trasf.d_w = 2 * Math.PI * trasf.d_f;

            FFT(ref trasf, VersoFFT.Inversa, SegnoEsponenziale.Negativo);
            for (int i = 0; i < trasf.e_IFT.Length; i++)
                trasf.e_IFT[i] *= trasf.d_f * W;

            return trasf.e_IFT;
        }

        public static Complesso[] IFFT(double df, ref Trasformata trasf, Complesso[] W, TipoPeso tipo)
        {
            if (df <= 0 || trasf.e_FT == null)
                return null;

            trasf.e_FT = ModificaVettore(ref trasf.e_FT);

            trasf.n_t = trasf.e_FT.Length;
            // Missing weights are filled with 1, so bins or samples beyond W are left unscaled; W
            // is a by-value parameter, so only the local reference sees the longer array.
            if (trasf.n_t > W.Length)
            {
                List<Complesso> LC = new List<Complesso>();
                LC.AddRange(W);

                while (LC.Count < trasf.n_t)
                    LC.Add(1);

                W = LC.ToArray();
            }

            trasf.d_f = df;
            trasf.d_t = 1 / (trasf.d_f * trasf.n_t);
            trasf.d_w = 2 * Math.PI * trasf.d_f;

            if (tipo == TipoPeso.Tempo)
            {
                // In the time case the plain inverse FFT runs first and each output sample i is
                // then scaled by d_f·|W[i]|.
                FFT(ref trasf, VersoFFT.Inversa, SegnoEsponenziale.Negativo);
                for (int i = 0; i < trasf.e_IFT.Length; i++)
                    trasf.e_IFT[i] *= trasf.d_f * W[i].Abs;
            }
            else
            {
                /*
                 * In qs ermine, impongo un filtro peso in ingresso alla trasformata, 
                 * che non e' possibile fare direttamente con lo FFT, perche'
                 * necessito dei parametri all' interno in elaborazione
                 */

                int i, l;
                int k, j;
                int[] P = new int[trasf.n_t];
                double segn;

                int m1 = trasf.n_t - 1;
                int m;
                string br, e_b;

                br = Convert.ToString(m1, 2);
                m1 = br.Length;

                // Same bit-reversal table as in the shared core; it is rebuilt here because the
                // weights must be applied while the permuted buffer is filled.
                m1 = (int)(Math.Log(trasf.n_t) / Math.Log(2));

                for (i = 1; i < trasf.n_t; ++i)
                {
                    if (P[i] == 0)
                    {
                        br = Convert.ToString(i, 2);
                        e_b = "";

                        for (int m2 = br.Length - 1; m2 >= 0; m2--)
                            e_b += br[m2].ToString();
                        for (int m2 = br.Length; m2 < m1; m2++)
                            e_b += "0";

                        P[i] = Convert.ToInt32(e_b, 2);
                    }
                }

                Complesso[] e_FT_grezzo = new Complesso[trasf.n_t];
                // e_IFT and the working buffer are the same array, so the butterflies below write
                // the result straight into e_IFT.
                trasf.e_IFT = e_FT_grezzo;

                // The sign is fixed to negative here, matching the Tempo branch of this overload.
                segn = -1;

                for (i = 0; i < e_FT_grezzo.Length; i++)
                    e_FT_grezzo[i] = trasf.e_FT[P[i]] * W[P[i]].Abs;

                Complesso w = 0;
                Complesso p_br;

                for (l = 1; trasf.n_t > l; l = k)
                {
                    k = l * 2;
                    for (j = 0; j < l; ++j)
                    {
                        w.ComplessoPolare(1, segn * 2 * Math.PI * j / k);

                        for (i = j; i < trasf.n_t; i += k)
                        {
                            m = i + l;
                            p_br = e_FT_grezzo[m] * w;

                            e_FT_grezzo[m] = e_FT_grezzo[i] - p_br;
                            e_FT_grezzo[i] = e_FT_grezzo[i] + p_br;
                        }
                    }
                }

                // Only d_f is applied at the end, because the weights were already used on the
                // bins.
                for (i = 0; i < trasf.e_IFT.Length; i++)
                    trasf.e_IFT[i] *= trasf.d_f;
            }

            return trasf.e_IFT;
        }

        public static Complesso[] IFFT(double df, ref Trasformata trasf, Complesso[] W, TipoPeso tipo, SegnoEsponenziale segno)
        {
            if (df <= 0 || trasf.e_FT == null)
                return null;

            trasf.e_FT = ModificaVettore(ref trasf.e_FT);

            trasf.n_t = trasf.e_FT.Length;
            if (trasf.n_t > W.Length)
            {
                List<Complesso> LC = new List<Complesso>();
                LC.AddRange(W);

                while (LC.Count < trasf.n_t)
                    LC.Add(1);

                W = LC.ToArray();
            }

            trasf.d_f = df;
            trasf.d_t = 1 / (trasf.d_f * trasf.n_t);
            trasf.d_w = 2 * Math.PI * trasf.d_f;

            if (tipo == TipoPeso.Tempo)
            {
                // Unlike the four-argument overload, the caller's sign reaches the core FFT here.
                FFT(ref trasf, VersoFFT.Inversa, segno);
                for (int i = 0; i < trasf.e_IFT.Length; i++)
                    trasf.e_IFT[i] *= trasf.d_f * W[i].Abs;
            }
            else
            {
                /*
                 * In qs ermine, impongo un filtro peso in ingresso alla trasformata, 
                 * che non e' possibile fare direttamente con lo FFT, perche'
                 * necessito dei parametri all' interno in elaborazione
                 */

                int i, l;
                int k, j;
                int[] P = new int[trasf.n_t];
                double segn;

                int m1 = trasf.n_t - 1;
                int m;
                string br, e_b;

                br = Convert.ToString(m1, 2);
                m1 = br.Length;

                m1 = (int)(Math.Log(trasf.n_t) / Math.Log(2));

                for (i = 1; i < trasf.n_t; ++i)
                {
                    if (P[i] == 0)
                    {
                        br = Convert.ToString(i, 2);
                        e_b = "";

                        for (int m2 = br.Length - 1; m2 >= 0; m2--)
                            e_b += br[m2].ToString();
                        for (int m2 = br.Length; m2 < m1; m2++)
                            e_b += "0";

                        P[i] = Convert.ToInt32(e_b, 2);
                    }
                }

                Complesso[] e_FT_grezzo = new Complesso[trasf.n_t];
                trasf.e_IFT = e_FT_grezzo;

                // The caller's sign replaces the fixed negative one used by the four-argument
                // overload.
                if (segno.Equals(SegnoEsponenziale.Negativo))
                    segn = -1;
                else
                    segn = 1;

                for (i = 0; i < e_FT_grezzo.Length; i++)
                    e_FT_grezzo[i] = trasf.e_FT[P[i]] * W[P[i]].Abs;

                Complesso w = 0;
                Complesso p_br;

                for (l = 1; trasf.n_t > l; l = k)
                {
                    k = l * 2;
                    for (j = 0; j < l; ++j)
                    {
                        w.ComplessoPolare(1, segn * 2 * Math.PI * j / k);

                        for (i = j; i < trasf.n_t; i += k)
                        {
                            m = i + l;
                            p_br = e_FT_grezzo[m] * w;

                            e_FT_grezzo[m] = e_FT_grezzo[i] - p_br;
                            e_FT_grezzo[i] = e_FT_grezzo[i] + p_br;
                        }
                    }
                }

                // Scaling by d_f last keeps this branch on the same convention as the Tempo branch
                // and the other inverses.
                for (i = 0; i < trasf.e_IFT.Length; i++)
                    trasf.e_IFT[i] *= trasf.d_f;
            }

            return trasf.e_IFT;
        }
        #endregion
        #endregion

    }
}
