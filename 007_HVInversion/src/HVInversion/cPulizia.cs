/*
 * Screens recording windows and smooths amplitude spectra. EliminaTransienti keeps a trace only
 * if, on all three components, every short-block mean of absolute amplitude stays within a ratio
 * band of the enclosing long-window mean. RiduciSaturazione keeps only windows whose peaks stay at
 * or below a fraction of the whole recording's peaks. Four smoothing routines share one signature
 * and turn a trace's _Spettro into values at f_min + j·f_delta. ImpostaLisciamento stores one of
 * them in the static Lisciamento delegate, which is null until set and is shared by every caller.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using NumeriComplessi;

namespace HVInversion
{
    public class cPulizia
    {
        /// <summary>
        /// Static, so the choice made by ImpostaLisciamento applies process-wide.
        /// </summary>
        public static TipoLisciamento Lisciamento;
        /// <summary>
        /// Returns null when ShortPeriod &gt; LongPeriod, the array is null, or LongPeriod exceeds
        /// the first trace's recording time. Otherwise returns the accepted original elements in
        /// input order. The first trace's V sampling frequency is used for every trace.
        /// </summary>
        public static sRedordings[] EliminaTransienti(sRedordings[] Tracc, double ShortPeriod, double LongPeriod, double UpperBound, double LowerBound, bool Residuo)
        {
            if (ShortPeriod > LongPeriod) return null;
            if (Tracc == null) return null;
            if (LongPeriod > Tracc[0][eDirezioniTracce.V].TempoRegistrazione) return null;
            int i, j, t0, t1, t2, finestra1, finestra2;
            double f, mediaBreve0, mediaBreveY, finestra1x, finestra1y, finestra1z, finestra2x, finestra2y, finestra2z;
            bool OK;
            List<sRedordings> Selezionate = new List<sRedordings>();
            f = Tracc[0][eDirezioniTracce.V].FrequenzaCampionamento;
            // Window lengths in samples: at f = 100 Hz, LongPeriod 10 s and ShortPeriod 1 s give
            // finestra2 = 1000 and finestra1 = 100.
            finestra2 = (int)(LongPeriod * f);
            finestra1 = (int)(ShortPeriod * f);
            sRedordings[] TracceAssolute = new sRedordings[Tracc.Length];
            for (i = 0; i < Tracc.Length; i++)
            {
                TracceAssolute[i]._Registrazioni = new sTraccia[3];
                TracceAssolute[i]._Registrazioni[0].Traccia = new double[Tracc[i]._Registrazioni[0].Traccia.Length];
                TracceAssolute[i]._Registrazioni[1].Traccia = new double[Tracc[i]._Registrazioni[1].Traccia.Length];
                TracceAssolute[i]._Registrazioni[2].Traccia = new double[Tracc[i]._Registrazioni[2].Traccia.Length];
                // Absolute values let the means measure amplitude regardless of sign. The loop
                // runs to the V length, so all three components are read up to that length.
                for (j = 0; j < Tracc[i][eDirezioniTracce.V].Traccia.Length; j++)
                {
                    TracceAssolute[i][eDirezioniTracce.NS].Traccia[j] = Math.Abs(Tracc[i][eDirezioniTracce.NS][j]);
                    TracceAssolute[i][eDirezioniTracce.EO].Traccia[j] = Math.Abs(Tracc[i][eDirezioniTracce.EO][j]);
                    TracceAssolute[i][eDirezioniTracce.V].Traccia[j] = Math.Abs(Tracc[i][eDirezioniTracce.V][j]);
                }
                // OK is set once per trace and never reset. Once any block fails, later windows
                // cannot restore it, and the trace is dropped.
                OK = true;
                // Long windows start at 0, finestra2, 2·finestra2 and so on while a full window
                // plus one sample fits. For 3500 samples and finestra2 = 1000 they start at 0,
                // 1000 and 2000, leaving samples 3000–3499 for the Residuo section after the loop.
                for (j = 0; j + finestra2 < TracceAssolute[i][eDirezioniTracce.NS].Traccia.Length; j += finestra2)
                {
                    // mediaBreve0, mediaBreveY and finestra1z hold the long-window means of NS, EO
                    // and V respectively.
                    mediaBreve0 = 0;
                    mediaBreveY = 0;
                    finestra1z = 0;
                    for (t0 = 0; t0 < finestra2; t0++)
                    {
                        mediaBreve0 += TracceAssolute[i][eDirezioniTracce.NS].Traccia[j + t0];
                        mediaBreveY += TracceAssolute[i][eDirezioniTracce.EO].Traccia[j + t0];
                        finestra1z += TracceAssolute[i][eDirezioniTracce.V].Traccia[j + t0];
                    }
                    mediaBreve0 /= finestra2;
                    mediaBreveY /= finestra2;
                    finestra1z /= finestra2;
                    // Short blocks must end strictly before the long window does. With 1000/100,
                    // blocks start at 0…800 and the loop exits with t0 = 900.
                    for (t0 = 0; t0 + finestra1 < finestra2; t0 += finestra1)
                    {
                        finestra1x = 0;
                        finestra1y = 0;
                        finestra2z = 0;
                        for (t1 = 0; t1 < finestra1; t1++)
                        {
                            finestra1x += TracceAssolute[i][eDirezioniTracce.NS].Traccia[j + t0 + t1];
                            finestra1y += TracceAssolute[i][eDirezioniTracce.EO].Traccia[j + t0 + t1];
                            finestra2z += TracceAssolute[i][eDirezioniTracce.V].Traccia[j + t0 + t1];
                        }
                        finestra1x = finestra1x / (finestra1);
                        finestra1y = finestra1y / (finestra1);
                        finestra2z /= finestra1;
                        // A block fails when, on any component, its mean divided by the long mean
                        // is above UpperBound or below LowerBound. An all-zero long window gives
                        // 0/0 = NaN, and every comparison with NaN is false, so such a block
                        // passes.
                        if (finestra1x / (mediaBreve0) > UpperBound || finestra1x / (mediaBreve0) < LowerBound || finestra1y / (mediaBreveY) > UpperBound || finestra1y / (mediaBreveY) < LowerBound || finestra2z / finestra1z > UpperBound || finestra2z / finestra1z < LowerBound)
                        {
                            OK = false;
                            // This break leaves only the short-block loop. The long-window loop
                            // goes on, but with OK false no further test can change the outcome.
                            break;
                        }
                    }
                    // With Residuo, the samples from t0 to the long window's end (100 in the
                    // example) form one last, shorter block averaged over its own length. Without
                    // Residuo they are never tested.
                    if (OK & Residuo)
                    {
                        if (t0 < finestra2)
                        {
                            finestra1x = 0;
                            finestra1y = 0;
                            finestra2z = 0;
                            for (t1 = 0; t1 < finestra2 - t0; t1++)
                            {
                                finestra1x += TracceAssolute[i][eDirezioniTracce.NS].Traccia[j + t0 + t1];
                                finestra1y += TracceAssolute[i][eDirezioniTracce.EO].Traccia[j + t0 + t1];
                                finestra2z += TracceAssolute[i][eDirezioniTracce.V].Traccia[j + t0 + t1];
                            }
                            finestra1x = (finestra1x) / (finestra2 - t0);
                            finestra1y = (finestra1y) / (finestra2 - t0);
                            finestra2z = finestra2z / (finestra2 - t0);
                            if (finestra1x / (mediaBreve0) > UpperBound || finestra1x / (mediaBreve0) < LowerBound || finestra1y / (mediaBreveY) > UpperBound || finestra1y / (mediaBreveY) < LowerBound || finestra2z / finestra1z > UpperBound || finestra2z / finestra1z < LowerBound)
                            {
                                OK = false;
                                // This break leaves the long-window loop with j at the failing
                                // window. The trailing section below is then skipped because OK is
                                // false.
                                break;
                            }
                        }
                    }
                }
                // After the loop, j is the first start at which a full window plus one sample no
                // longer fits, so the remaining length − j samples (1 to finestra2) become a final
                // long window with its own means. With exactly 3000 samples and finestra2 = 1000,
                // that is the full window 2000–2999.
                if (OK & Residuo)
                {
                    if (j < TracceAssolute[i][eDirezioniTracce.NS].Traccia.Length)
                    {
                        mediaBreve0 = 0;
                        mediaBreveY = 0;
                        finestra1z = 0;
                        for (t0 = j; t0 < TracceAssolute[i][eDirezioniTracce.NS].Traccia.Length; t0++)
                        {
                            mediaBreve0 += TracceAssolute[i][eDirezioniTracce.NS].Traccia[t0];
                            mediaBreveY += TracceAssolute[i][eDirezioniTracce.EO].Traccia[t0];
                            finestra1z += TracceAssolute[i][eDirezioniTracce.V].Traccia[t0];
                        }
                        mediaBreve0 /= (TracceAssolute[i][eDirezioniTracce.NS].Traccia.Length - j);
                        mediaBreveY /= (TracceAssolute[i][eDirezioniTracce.EO].Traccia.Length - j);
                        finestra1z /= (TracceAssolute[i][eDirezioniTracce.V].Traccia.Length - j);
                        // Same short-block and leftover-block test as above, with indices offset
                        // by j.
                        for (t0 = 0; t0 + finestra1 < TracceAssolute[i][eDirezioniTracce.NS].Traccia.Length - j; t0 += finestra1)
                        {
                            finestra1x = 0;
                            finestra1y = 0;
                            finestra2z = 0;
                            for (t1 = 0; t1 < finestra1; t1++)
                            {
                                finestra1x += TracceAssolute[i][eDirezioniTracce.NS].Traccia[j + t0 + t1];
                                finestra1y += TracceAssolute[i][eDirezioniTracce.EO].Traccia[j + t0 + t1];
                                finestra2z += TracceAssolute[i][eDirezioniTracce.V].Traccia[j + t0 + t1];
                            }
                            finestra1x = (finestra1x) / (finestra1);
                            finestra1y = (finestra1y) / (finestra1);
                            finestra2z /= finestra1;
                            if (finestra1x / (mediaBreve0) > UpperBound || finestra1x / (mediaBreve0) < LowerBound || finestra1y / (mediaBreveY) > UpperBound || finestra1y / (mediaBreveY) < LowerBound || finestra2z / finestra1z > UpperBound || finestra2z / finestra1z < LowerBound)
                            {
                                OK = false;
                                break;
                            }
                        }
                        if (OK & Residuo)
                        {
                            if (t0 < TracceAssolute[i][eDirezioniTracce.NS].Traccia.Length - j)
                            {
                                finestra1x = 0;
                                finestra1y = 0;
                                finestra2z = 0;
                                for (t1 = 0; t1 < TracceAssolute[i][eDirezioniTracce.NS].Traccia.Length - j - t0; t1++)
                                {
                                    finestra1x += TracceAssolute[i][eDirezioniTracce.NS].Traccia[j + t0 + t1];
                                    finestra1y += TracceAssolute[i][eDirezioniTracce.EO].Traccia[j + t0 + t1];
                                    finestra2z += TracceAssolute[i][eDirezioniTracce.V].Traccia[j + t0 + t1];
                                }
                                finestra1x = (finestra1x) / (TracceAssolute[i][eDirezioniTracce.NS].Traccia.Length - j - t0);
                                finestra1y = (finestra1y) / (TracceAssolute[i][eDirezioniTracce.NS].Traccia.Length - j - t0);
                                finestra2z /= (TracceAssolute[i][eDirezioniTracce.NS].Traccia.Length - j - t0);
                                if (finestra1x / (mediaBreve0) > UpperBound || finestra1x / (mediaBreve0) < LowerBound || finestra1y / (mediaBreveY) > UpperBound || finestra1y / (mediaBreveY) < LowerBound || finestra2z / finestra1z > UpperBound || finestra2z / finestra1z < LowerBound)
                                {
                                    // No break is needed, as this is the last test for the trace.
                                    OK = false;
                                }
                            }
                        }
                    }
                }
                // Adds the caller's element, not the absolute-value copy.
                if (OK) Selezionate.Add(Tracc[i]);
            }
            return Selezionate.ToArray();
        }


        /// <summary>
        /// Gain must lie in (0, 1]. Other values return null, and exactly 1 returns the same
        /// Finestre array without any check. Tracce and Finestre are passed by ref but never
        /// reassigned.
        /// </summary>
        public static sRedordings[] RiduciSaturazione(ref sRedordings Tracce, ref sRedordings[] Finestre, double Gain)
        {
            if (Gain > 1 || Gain < 0 || Gain == 0)
            {
                return null;
            }
            if (Gain == 1)
                return Finestre;
            double NSMax, EOMax, VMax;
            List<sRedordings> R = new List<sRedordings>();
            // Thresholds are Gain times each component's largest signed sample over the whole
            // recording, so negative peaks play no part. With an NS maximum of 2.0 and Gain 0.8,
            // the NS threshold is 1.6.
            NSMax = Tracce[eDirezioniTracce.NS].Traccia.Max();
            EOMax = Tracce[eDirezioniTracce.EO].Traccia.Max();
            VMax = Tracce[eDirezioniTracce.V].Traccia.Max();
            NSMax *= Gain;
            EOMax *= Gain;
            VMax *= Gain;
            for (int w = 0; w < Finestre.Length; w++)
            {
                // A window is kept only if its maximum on every component is at or below the
                // matching threshold. In the example, a window with an NS peak of 1.7 is dropped.
                // Kept windows stay in input order.
                if (Finestre[w][eDirezioniTracce.NS].Traccia.Max() <= NSMax)
                    if (Finestre[w][eDirezioniTracce.EO].Traccia.Max() <= EOMax)
                        if (Finestre[w][eDirezioniTracce.V].Traccia.Max() <= VMax)
                            R.Add(Finestre[w]);
            }

            return R.ToArray();
        }

        /// <summary>
        /// An enum value not listed here leaves the delegate unchanged.
        /// </summary>
        public static void ImpostaLisciamento(eTipoLisciamento tipo)
        {
            switch (tipo)
            {
                case eTipoLisciamento.Triangolare:
                    Lisciamento = LisciamentoTriangolare;
                    break;
                case eTipoLisciamento.Konno:
                    Lisciamento = LisciamentoKonno;
                    break;
                case eTipoLisciamento.Lineare:
                    Lisciamento = LisciamentoLineare;
                    break;
                case eTipoLisciamento.Media_Mobile:
                    Lisciamento = LisciamentoMobile;
                    break;
            }
        }

        /// <summary>
        /// For each output frequency fut = f_min + j·f_delta, takes the spectrum magnitudes in
        /// [fut(1 − Lisciamento), fut(1 + Lisciamento)]. It weights them triangularly, 1 at fut
        /// falling linearly to 0 at the band edges, and divides by the weight sum. Returns null for
        /// a reversed or too narrow range, a non-positive step, Lisciamento outside [0, 1] or a
        /// negative konno; konno is only validated.
        /// </summary>
        private static double[] LisciamentoTriangolare(ref sTraccia Traccia, double Lisciamento, double f_max, double f_min, double f_delta, double konno = 0, double taper = 0)
        {
            taper = 0;
            if (f_max < f_min || f_max - f_min < f_delta || f_delta <= 0 || Lisciamento < 0 || Lisciamento > 1 || konno < 0) return null;
            double f1, f2, f3, f4, fut, deno, peso;
            int j;
            // The point count is truncated, and the grid starts at f_min. f_min 0.5, f_max 20 and
            // f_delta 0.5 give 39 points from 0.5 to 19.5, so f_max itself is not produced.
            int leng = (int)((f_max - f_min) / f_delta);
            int i, p;
            double[] L = new double[leng];
            double df;
            // df is the bin spacing, sampling frequency divided by spectrum length: 8192 bins at
            // 100 Hz give about 0.0122 Hz.
            df = 1 / ((double)Traccia._Spettro.Length / Traccia.FrequenzaCampionamento);
            double delta = (f_max - f_min) / 2 * taper + f_min;
            double delta1 = f_max - (f_max - f_min) / 2 * taper, finestra = 1;
            for (j = 0; j < leng; j++)
            {
                fut = j * f_delta + f_min;
                f2 = fut - fut * Lisciamento;
                // A lower edge below one bin is pulled to 0 Hz. The upper edge is capped at df
                // times half the spectrum length, the Nyquist frequency.
                if (f2 < df)
                    f2 = 0;
                f3 = fut + fut * Lisciamento;
                if (f3 > df * Traccia._Spettro.Length / 2)
                    f3 = df * Traccia._Spettro.Length / 2;

                f1 = f2;
                p = 0;
                // f1 walks the band in df steps starting at f2 itself rather than at a bin centre,
                // while i starts at the bin at or below f2. Each step reads _Spettro[i] and
                // advances both.
                i = (int)(f1 / df);
                L[j] = 0;
                deno = 0;
                while (f1 >= f2 && f1 < f3)
                {
                    // Example: fut = 2 Hz with Lisciamento 0.1 gives a 1.8–2.2 Hz band, and a step
                    // at 1.9 Hz gets weight 1 − 0.1/0.2 = 0.5.
                    if (f1 < fut)
                        peso = 1 - ((fut - f1) / (fut - f2));
                    else
                        peso = 1 - ((f1 - fut) / (f3 - fut));
                    switch (taper == 0)
                    {
                        case true:
                            finestra = 1;
                            break;
                        case false:
                            if (f1 <= delta)
                                finestra = (0.5 * (1 + Math.Cos(Math.PI * (f1 / delta - 1))));
                            else if (f1 <= delta1)
                                finestra = (1);
                            else
                                finestra = (0.5 * (1 + Math.Cos(Math.PI * (f1 / delta - 2 / taper + 1))));
                            break;
                    }

                    // A step within 1e-9 Hz of fut is given exactly weight 1.
                    if (Math.Abs(f1 - fut) < 1E-09)
                    {
                        peso = 1;
                    }

                    deno += peso;

                    L[j] += peso * Traccia._Spettro[i].Abs * finestra;
                    i++;
                    f1 += df;
                    p++;
                }
                // An empty band leaves deno at 0. This happens with Lisciamento 0 or fut = 0,
                // where f2 = f3 and the loop never runs. Using 1 makes that point 0 instead of
                // NaN.
                if (deno == 0)
                {
                    deno = 1;
                }
                L[j] /= deno;
            }
            return L;
        }

        /// <summary>
        /// Linearly interpolates the magnitude between the first bin whose frequency exceeds f and
        /// the bin before it. Returns 0 when f is at or above the last bin's frequency.
        /// </summary>
        private static double ValoreInterpolato(NumeriComplessi.Complesso[] FFT, double df, double f)
        {
            {
                for (int i = 0; i < FFT.Length; i++)
                {
                    if (df * i > f)
                    {
                        double f1 = (i - 1) * df;
                        double f1z = FFT[i - 1].Abs;
                        double f2 = (i) * df;
                        double f2z = FFT[i].Abs;
                        return Interpola(f1, f1z, f2, f2z, f);
                    }
                }
                return 0;
            }
        }

        /// <summary>
        /// Works in two passes. First it smooths at every bin frequency up to f_max into LS,
        /// weighting the bins L1..L2 around each one. Then it resamples LS onto f_min + k·f_delta
        /// by linear interpolation between neighbouring bins. Bins whose band cannot be located
        /// stay 0 in LS.
        /// </summary>
        private static double[] LisciamentoTriangolare2(ref sTraccia Traccia, double Lisciamento, double f_max, double f_min, double f_delta, double konno = 0, double taper = 0)
        {
            taper = 0;
            if (f_max < f_min || f_max - f_min < f_delta || f_delta <= 0 || Lisciamento < 0 || Lisciamento > 1 || konno < 0) return null;
            double f1, f2, f3, f4, fut, deno, peso;
            int leng = (int)((f_max - f_min) / f_delta);
            int i, p;
            double[] L = new double[leng];
            double[] LS = new double[Traccia._Spettro.Length];
            double df;
            df = 1 / ((double)Traccia._Spettro.Length / Traccia.FrequenzaCampionamento);
            double delta = (f_max - f_min) / 2 * taper + f_min;
            double delta1 = f_max - (f_max - f_min) / 2 * taper, finestra = 1;
            for (i = 0; i < Traccia._Spettro.Length; i++)
            {
                fut = i * df;
                if (fut > f_max)
                    continue;
                f2 = fut - fut * Lisciamento;
                if (f2 < df)
                    f2 = 0;
                f3 = fut + fut * Lisciamento;
                if (f3 > df * Traccia._Spettro.Length / 2)
                    f3 = df * Traccia._Spettro.Length / 2;
                int L1 = -1, L2 = -1;
                // L1 becomes the last bin at or below f2 and L2 the last bin at or below f3. If f3
                // lies beyond every bin, L2 stays −1 and the bin is skipped.
                for (int h = 0; h < Traccia._Spettro.Length; h++)
                {
                    if (h * df > f2 && L1 == -1)
                        L1 = h - 1;
                    if (h * df > f3 && L2 == -1)
                    {
                        L2 = h - 1;
                        break;
                    }
                }
                if (L1 == -1 || L2 <= L1)
                    continue;
                deno = 0;
                for (int j = L1; j <= L2; j++)
                {
                    if (j * df < ((L1 + L2) * df) / 2)
                        peso = 1 - ((fut - j * df) / (fut - L1 * df));
                    else
                        peso = 1 - ((j * df - fut) / (L2 * df - fut));
                    if (j * df == L2 * df)
                        peso = 1;
                    switch (taper == 0)
                    {
                        case true:
                            finestra = 1;
                            break;
                        case false:
                            if (j * df <= delta)
                                finestra = (0.5 * (1 + Math.Cos(Math.PI * ((j * df) / delta - 1))));
                            else if (j * df <= delta1)
                                finestra = (1);
                            else
                                finestra = (0.5 * (1 + Math.Cos(Math.PI * ((j * df) / delta - 2 / taper + 1))));
                            break;
                    }
                    deno += peso;
                    LS[i] += peso * Traccia._Spettro[j].Abs * finestra;
                }
            }

            // f_x is rounded to four decimals after each step so that repeated additions of
            // f_delta stay on the intended grid.
            double f_x = f_min, x11, y11, x12, y12, px;
            p = 0;
            while (f_x < f_max)
            {
                x11 = -1;
                y11 = -1;
                x12 = -1;
                y12 = -1;
                for (i = 0; i < Traccia._Spettro.Length; i++)
                {
                    if (i * df > f_x && x11 == -1)
                    {
                        x11 = (i - 1) * df;
                        y11 = LS[i - 1];
                        x12 = i * df;
                        y12 = LS[i];
                        break;
                    }
                }
                if (x11 != -1 && x12 != -1)
                {
                    // Draws the line through the two bins that bracket f_x.
                    L[p] = Interpola(x11, y11, x12, y12, f_x);
                }
                f_x += f_delta;
                f_x = Math.Round(f_x, 4);
                p++;

            }

            return L;
        }

        /// <summary>
        /// Straight line through (x1, y1) and (x2, y2) evaluated at x: (1, 2) and (3, 6) give 4 at
        /// x = 2. x1 == x2 makes m infinite or NaN.
        /// </summary>
        private static double Interpola(double x1, double y1, double x2, double y2, double x)
        {
            double m;
            m = (y2 - y1) / (x2 - x1);
            return m * (x - x1) + y1;
        }

        /// <summary>
        /// Walks the band exactly like LisciamentoTriangolare. Each step is weighted by the
        /// Konno–Ohmachi form [sin(b·log10(f/fc)) / (b·log10(f/fc))]^4 with b = konno, written here
        /// as log10((f1/fut)^konno).
        /// </summary>
        private static double[] LisciamentoKonno(ref sTraccia Traccia, double Lisciamento, double f_max, double f_min, double f_delta, double konno = 0, double taper = 0)
        {
            taper = 0;
            if (f_max < f_min || f_max - f_min < f_delta || f_delta <= 0 || Lisciamento < 0 || Lisciamento > 1 || konno < 0) return null;
            double f1, f2, f3, f4, fut, deno, peso;
            int j;
            int leng = (int)((f_max - f_min) / f_delta);
            int clength = Traccia._Spettro.Length / 2;
            int i, p;
            double[] L = new double[leng];
            double df;
            df = 1 / ((double)Traccia._Spettro.Length / Traccia.FrequenzaCampionamento);
            double delta = (f_max - f_min) / 2 * taper + f_min;
            double delta1 = f_max - (f_max - f_min) / 2 * taper, finestra = 1;
            for (j = 0; j < leng; j++)
            {
                fut = j * f_delta + f_min;
                f2 = fut - fut * Lisciamento;
                if (f2 < df)
                    f2 = 0;
                f3 = fut + fut * Lisciamento;
                if (f3 > df * Traccia._Spettro.Length / 2)
                    f3 = df * Traccia._Spettro.Length / 2;

                f1 = f2;
                p = 0;
                i = (int)(f1 / df);
                L[j] = 0;
                deno = 0;
                while (f1 >= f2 && f1 < f3)
                {
                    // Example: konno 40 and f1/fut = 1.1 give 40·log10(1.1) ≈ 1.656, sin ≈ 0.996,
                    // ratio ≈ 0.602 and weight ≈ 0.13.
                    peso = Math.Pow(Math.Sin(Math.Log10(Math.Pow(f1 / fut, konno))) / Math.Log10(Math.Pow(f1 / fut, konno)), 4);
                    // NaN appears at f1 = fut (0/0) and at f1 = 0. The first gets weight 1, and
                    // the second gets 0 when konno > 0. With konno 0 every step is 0/0, so all
                    // weights are 1 and the point is a plain mean over the band.
                    if (double.IsNaN(peso))
                        peso = (f1 <= 0 && konno > 0) ? 0 : 1;
                    switch (taper == 0)
                    {
                        case true:
                            finestra = 1;
                            break;
                        case false:
                            if (f1 <= delta)
                                finestra = (0.5 * (1 + Math.Cos(Math.PI * (f1 / delta - 1))));
                            else if (f1 <= delta1)
                                finestra = (1);
                            else
                                finestra = (0.5 * (1 + Math.Cos(Math.PI * (f1 / delta - 2 / taper + 1))));
                            break;
                    }
                    if (Math.Abs(f1 - fut) < 1E-09)
                    {
                        peso = 1;
                    }
                    deno += peso;

                    L[j] += peso * Traccia._Spettro[i].Abs * finestra;

                    i++;
                    f1 += df;
                    p++;
                }
                if (deno == 0)
                    deno = 1;
                L[j] /= deno;
            }
            return L;
        }

        /// <summary>
        /// Uses the same triangular weights as LisciamentoTriangolare, but the half-width is a
        /// fixed Lisciamento·(f_max − f_min) Hz rather than a fraction of fut. f_min 0.5, f_max 20
        /// and Lisciamento 0.05 give ±0.975 Hz around every point.
        /// </summary>
        private static double[] LisciamentoLineare(ref sTraccia Traccia, double Lisciamento, double f_max, double f_min, double f_delta, double konno = 0, double taper = 0)
        {
            taper = 0;
            if (f_max < f_min || f_max - f_min < f_delta || f_delta <= 0 || Lisciamento < 0 || Lisciamento > 1 || konno < 0) return null;
            double f1, f2, f3, f4, fut, deno, peso;
            int j;
            int leng = (int)((f_max - f_min) / f_delta);
            int i, p;
            double[] L = new double[leng];
            double df;
            df = 1 / ((double)Traccia._Spettro.Length / Traccia.FrequenzaCampionamento);
            double delta = (f_max - f_min) / 2 * taper + f_min;
            double delta1 = f_max - (f_max - f_min) / 2 * taper, finestra = 1;
            for (j = 0; j < leng; j++)
            {
                fut = j * f_delta + f_min;
                f2 = fut - Lisciamento * (f_max - f_min);
                if (f2 < df)
                    f2 = 0;
                f3 = fut + Lisciamento * (f_max - f_min);
                if (f3 > df * Traccia._Spettro.Length / 2)
                    f3 = df * Traccia._Spettro.Length / 2;

                f1 = f2;
                p = 0;
                i = (int)(f1 / df);
                L[j] = 0;
                deno = 0;
                while (f1 >= f2 && f1 < f3)
                {
                    if (f1 < fut)
                        peso = 1 - ((fut - f1) / (fut - f2));
                    else
                        peso = 1 - ((f1 - fut) / (f3 - fut));

                    switch (taper == 0)
                    {
                        case true:
                            finestra = 1;
                            break;
                        case false:
                            if (f1 <= delta)
                                finestra = (0.5 * (1 + Math.Cos(Math.PI * (f1 / delta - 1))));
                            else if (f1 <= delta1)
                                finestra = (1);
                            else
                                finestra = (0.5 * (1 + Math.Cos(Math.PI * (f1 / delta - 2 / taper + 1))));
                            break;
                    }
                    if (Math.Abs(f1 - fut) < 1E-09)
                    {
                        peso = 1;
                    }
                    deno += peso;
                    L[j] += peso * Traccia._Spettro[i].Abs * finestra;

                    i++;
                    f1 += df;
                    p++;
                }
                if (deno == 0)
                    deno = 1;
                L[j] /= deno;
            }
            return L;
        }

        /// <summary>
        /// Plain moving average: every bin in [fut(1 − Lisciamento), fut(1 + Lisciamento)] counts
        /// equally, with the same edge clipping as the weighted routines.
        /// </summary>
        private static double[] LisciamentoMobile(ref sTraccia Traccia, double Lisciamento, double f_max, double f_min, double f_delta, double konno = 0, double taper = 0)
        {
            taper = 0;
            if (f_max < f_min || f_max - f_min < f_delta || f_delta <= 0 || Lisciamento < 0 || Lisciamento > 1 || konno < 0) return null;
            double f1, f2, f3, f4;
            int leng = (int)((f_max - f_min) / f_delta);
            int j;
            int i, p;
            double[] L = new double[leng];
            double df;
            df = 1 / ((double)Traccia._Spettro.Length / Traccia.FrequenzaCampionamento);
            double fut;
            double delta = (f_max - f_min) / 2 * taper + f_min;
            double delta1 = f_max - (f_max - f_min) / 2 * taper, finestra = 1;
            for (j = 0; j < leng; j++)
            {
                fut = j * f_delta + f_min;
                f2 = fut * (1 - Lisciamento);
                if (f2 < df)
                    f2 = 0;
                f3 = fut * (1 + Lisciamento);
                if (f3 > df * Traccia._Spettro.Length / 2)
                    f3 = df * Traccia._Spettro.Length / 2;

                f1 = f2;
                p = 0;
                i = (int)(f1 / df);
                L[j] = 0;
                while (f1 >= f2 && f1 < f3)
                {
                    switch (taper == 0)
                    {
                        case true:
                            finestra = 1;
                            break;
                        case false:
                            if (f1 <= delta)
                                finestra = (0.5 * (1 + Math.Cos(Math.PI * (f1 / delta - 1))));
                            else if (f1 <= delta1)
                                finestra = (1);
                            else
                                finestra = (0.5 * (1 + Math.Cos(Math.PI * (f1 / delta - 2 / taper + 1))));
                            break;
                    }

                    L[j] += Traccia._Spettro[i].Abs * finestra;

                    i++;
                    f1 += df;
                    p++;
                }
                // p counts the bins summed. An empty band leaves p = 0 and the point at 0.
                if (p > 0)
                    L[j] /= p;
            }

            return L;
        }
    }
}
