/*
 * Code-behind for the main ribbon form, covering the list of analysis windows cut from a
 * three-channel recording, the H/V chart and edits to the layered model grid. AggiungiFinestra
 * copies a stretch of samples from the input traces into a new window. It Fourier-transforms and
 * smooths each channel, keeps the window array ordered by start time, then reruns the spectral
 * analysis through Buffer.AnalisiSpettrale. AggiornaGraficoHV plots the resulting mean H/V curve,
 * its ± standard deviation band and any model ellipticity curves from the same Buffer. The
 * remaining methods toggle a window's selection or write one grid cell into a layer of
 * Buffer.Stratigrafia, and each successful change sets Modifica.
 */
using C1.Win.Ribbon;
using FileStandard;
using FinestraMessaggi;
using Dormeto.Geophysics;
using Dormeto.Translation;
using HVInversion;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Easy_HVSR
{
    /// <summary>
    /// Main form
    /// </summary>
    public partial class FMain : C1RibbonForm
    {
        #region procedure pubbliche

        /// <summary>
        /// Aggiunta di una finestra di lavoro alla attuale elenco
        /// </summary>
        /// <param name="ti">tempo di inizio finestra</param>
        public void AggiungiFinestra(double ti)
        {
            // Builds a window starting at ti seconds and inserts it into Buffer._Windows before
            // the first window whose start is at or after ti. Every branch then rebuilds the
            // spectra through AnalisiSpettrale and refreshes the controls; the user can cancel
            // when the overlap with a neighbour exceeds the configured limit.
            int indice;

            // Without zero padding a window must fit inside the recording, so ti may not be later
            // than the recording duration minus the window length _LongPeriod.
            if (ti > Buffer._TracceInput._Registrazioni[0].TempoRegistrazione - Buffer._LongPeriod &&
                !Buffer.StatoOggetto.Padding)
            {
                cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5215,
                        "Impossibile aggiungere la finestra di selezione perchè andrebbe oltre i limiti temporali della registrazione.\nPer consentire questa selezione è necessario impostare lo Zero Padding."),
                    ClassTranslate.Translate().Lr(5165, "Messaggio di Errore"), MessageBoxButtons.OK);
                return;
            }

            // Exact duplicate start times are refused before any position is computed.
            if (Buffer._Windows != null)
            {
                for (indice = 0; indice < Buffer._Windows.Length; indice++)
                {
                    if (Buffer._Windows[indice].TempoIniziale == ti)
                    {
                        cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5216, "Finestra temporale già presente."),
                            ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
                        return;
                    }
                }
            }

            // Finds the insertion point: index becomes the position of the first window starting
            // at or after ti, or the array length when ti is later than every start.
            int index = 0;
            indice = 0;
            if (Buffer._Windows != null)
            {
                for (indice = 0; indice < Buffer._Windows.Length; indice++)
                {
                    if (Buffer._Windows[indice].TempoIniziale >= ti)
                    {
                        break;
                    }
                }

                index = indice;
            }

            // indice now points to the window just before the insertion point; when ti precedes
            // every window it stays 0, so the checks below look at the first window.
            if (indice != 0)
            {
                indice -= 1;
            }


            if (Buffer._Windows != null)
            {
                // After the step back, indice can equal the length only when _Windows is an empty,
                // non-null array; that case goes to the append branch below.
                if ((indice != Buffer._Windows.Length))
                {
                    if (Buffer._Windows[indice].TempoIniziale == ti)
                    {
                        cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5217, "Finestra temporale già presente."),
                            ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
                        return;
                    }
                    else if (Math.Abs((Buffer._Windows[indice].TempoIniziale - ti) / Buffer._Windows[indice]._Registrazioni[0].TempoRegistrazione) < (1.0 - Buffer._Overlap))
                    {
                        // Overlap is the start-time gap as a fraction of the neighbour's duration.
                        // With a 20 s window and _Overlap 0.5, a neighbour at 10 s and ti = 15 s
                        // give 5/20 = 0.25 < 0.5, so the user is asked, with 100 − 25 = 75% shown.
                        if (cMessageBox.ShowForm(string.Format(ClassTranslate.Translate().Lr(5218,
                                    "La nuova finestra si sovrappone su quella precedente del {0:f0}%.\nAggiungerla ugualmente?"),
                                100.0 - Math.Abs((ti - Buffer._Windows[indice].TempoIniziale) /
                                    Buffer._Windows[indice]._Registrazioni[0].TempoRegistrazione * 100.0)),
                                ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.YesNo) ==
                            DialogResult.No)
                        {
                            return;
                        }
                    }

                    // Checks the following window: the new window's end ti + _LongPeriod must not
                    // pass its start by more than _Overlap of a window length. With _LongPeriod
                    // 20, ti 15 and the next start at 20, (35 − 20)/20 = 0.75 > 0.5 asks the user.
                    if ((indice + 1 < Buffer._Windows.Length) && ((ti + Buffer._LongPeriod) > (Buffer._Windows[indice + 1].TempoIniziale)) && (((ti + Buffer._LongPeriod) - (Buffer._Windows[indice + 1].TempoIniziale)) / (Buffer._LongPeriod)) > Buffer._Overlap)
                    {
                        if (cMessageBox.ShowForm(string.Format(ClassTranslate.Translate().Lr(5219,
                    "La nuova finestra si sovrappone su quella successiva del {0:f0}%.\nAggiungerla ugualmente?"),
                    ((ti + Buffer._Windows[indice + 1]._Registrazioni[0].TempoRegistrazione - Buffer._Windows[indice + 1].TempoIniziale)) / (Buffer._Windows[indice + 1]._Registrazioni[0].TempoRegistrazione) * 100.0),
                    ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.YesNo) ==
                DialogResult.No)
                        {
                            return;
                        }
                    }

                    // Works on a list copy so the insertion can happen at index; the array is
                    // replaced only after the new window is fully processed.
                    List<sRedordings> r = new List<sRedordings>();
                    r.AddRange(Buffer._Windows);

                    // Without padding, a window that would run past the recording is shortened to
                    // the samples left; otherwise it is a full _LongPeriod long.
                    int length;
                    if (!Buffer.StatoOggetto.Padding &&
                        (ti + Buffer._LongPeriod > Buffer._TracceInput._Registrazioni[0].TempoRegistrazione))
                    {
                        length = (int)((Buffer._TracceInput._Registrazioni[0].TempoRegistrazione - ti) *
                                   Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento);
                    }
                    else
                    {
                        length = (int)(Buffer._LongPeriod * Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento);
                    }

                    // New arrays are zero-filled, so any part of the window beyond the end of the
                    // trace stays at zero, which is the zero padding.
                    double[] tr0 = new double[length];
                    double[] tr1 = new double[length];
                    double[] tr2 = new double[length];

                    // First sample of the window: with 100 Hz sampling and ti = 12.5 s copying
                    // starts at sample 1250, and a 20 s window takes 2000 samples.
                    indice = (int)(ti * Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento);

                    int ij;
                    for (ij = 0;
                        (indice < Buffer._TracceInput._Registrazioni[0].Traccia.Length) && (ij < length);
                        indice++, ij++)
                    {
                        tr0[ij] = Buffer._TracceInput._Registrazioni[0].Traccia[indice];
                        tr1[ij] = Buffer._TracceInput._Registrazioni[1].Traccia[indice];
                        tr2[ij] = Buffer._TracceInput._Registrazioni[2].Traccia[indice];
                    }

                    // All three channels are built with channel 0's sampling frequency; the copy
                    // loop above also bounds itself by channel 0's trace length.
                    sTraccia t0 = sTraccia.NuovaTraccia(
                        Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento, tr0);
                    sTraccia t1 = sTraccia.NuovaTraccia(
                        Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento, tr1);
                    sTraccia t2 = sTraccia.NuovaTraccia(
                        Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento, tr2);
                    // Inserting at index keeps _Windows sorted by TempoIniziale, which the
                    // insertion-point search depends on next time.
                    r.Insert(index, sRedordings.NuovaRegistrazione(ref t0, ref t1, ref t2, ti));

                    // The spectrum has to exist before the smoothing step reads it from the
                    // recording passed by ref.
                    r[index]._Registrazioni[0].TrasformataFourier(false, 0.05);
                    r[index]._Registrazioni[1].TrasformataFourier(false, 0.05);
                    r[index]._Registrazioni[2].TrasformataFourier(false, 0.05);

                    // The smoothing delegate receives the settings from StatoOggetto (frequency
                    // range and step, smoothing value, Konno coefficient), and its real array
                    // replaces _Spettro as complex values.
                    r[index]._Registrazioni[0]._Spettro = NumeriComplessi.Complesso.FromDoubleArray(cPulizia.Lisciamento(ref r[index]._Registrazioni[0], Buffer.StatoOggetto.Lisciamento, Buffer.StatoOggetto.f_max, Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta, Buffer.StatoOggetto.CoeffKonno, 0.0));
                    r[index]._Registrazioni[1]._Spettro = NumeriComplessi.Complesso.FromDoubleArray(cPulizia.Lisciamento(ref r[index]._Registrazioni[1], Buffer.StatoOggetto.Lisciamento, Buffer.StatoOggetto.f_max, Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta, Buffer.StatoOggetto.CoeffKonno, 0.0));
                    r[index]._Registrazioni[2]._Spettro = NumeriComplessi.Complesso.FromDoubleArray(cPulizia.Lisciamento(ref r[index]._Registrazioni[2], Buffer.StatoOggetto.Lisciamento, Buffer.StatoOggetto.f_max, Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta, Buffer.StatoOggetto.CoeffKonno, 0.0));
                    // The new array is stored before ImpostaInterruzioneHV and AnalisiSpettrale,
                    // so the analysis runs over all windows including the new one.
                    Buffer._Windows = r.ToArray();
                    ImpostaInterruzioneHV();

                    // When the analysis fails because cHV.Interrompi was raised and a backup
                    // exists, Buffer is restored from a clone of that backup with the window
                    // selection cleared. The backup is dropped and the flag reset; a failure
                    // without interruption leaves Buffer as it is and Modifica unchanged.
                    if (!Buffer.AnalisiSpettrale(Buffer.StatoOggetto.f_max, Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta, Buffer.StatoOggetto.Lisciamento,
                            true, true))
                    {
                        if (cHV.Interrompi && (Buffer.buffer != null))
                        {
                            Buffer = Buffer.buffer.Clona();
                            Buffer.AzzeraSelezioneFinestre();
                            Buffer.buffer = null;
                            cHV.Interrompi = false;
                        }
                    }
                    else
                    {
                        Modifica = true;
                    }

                    // Refreshes the controls whether the analysis succeeded or not.
                    AggiornaContenutoControlli(true);
                }
                else
                {
                    // Reached only for an empty, non-null window array; the window is appended and
                    // index is 0, so r[index] is the new window.
                    List<sRedordings> r = new List<sRedordings>();
                    r.AddRange(Buffer._Windows);

                    int length;
                    if (!Buffer.StatoOggetto.Padding &&
                        (ti + Buffer._LongPeriod > Buffer._TracceInput._Registrazioni[0].TempoRegistrazione))
                    {
                        length = (int)((Buffer._TracceInput._Registrazioni[0].TempoRegistrazione - ti) *
                                   Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento);
                    }
                    else
                    {
                        length = (int)(Buffer._LongPeriod * Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento);
                    }

                    double[] tr0 = new double[length];
                    double[] tr1 = new double[length];
                    double[] tr2 = new double[length];

                    indice = (int)(ti * Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento);

                    int ij;
                    for (ij = 0;
                        (indice < Buffer._TracceInput._Registrazioni[0].Traccia.Length) && (ij < length);
                        indice++, ij++)
                    {
                        tr0[ij] = Buffer._TracceInput._Registrazioni[0].Traccia[indice];
                        tr1[ij] = Buffer._TracceInput._Registrazioni[1].Traccia[indice];
                        tr2[ij] = Buffer._TracceInput._Registrazioni[2].Traccia[indice];
                    }

                    sTraccia t0 = sTraccia.NuovaTraccia(
                        Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento, tr0);
                    sTraccia t1 = sTraccia.NuovaTraccia(
                        Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento, tr1);
                    sTraccia t2 = sTraccia.NuovaTraccia(
                        Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento, tr2);
                    // Append instead of insert: the list holds no other windows, so position 0 is
                    // both end and start.
                    r.Add(sRedordings.NuovaRegistrazione(ref t0, ref t1, ref t2, ti));

                    r[index]._Registrazioni[0].TrasformataFourier(false, 0.05);
                    r[index]._Registrazioni[1].TrasformataFourier(false, 0.05);
                    r[index]._Registrazioni[2].TrasformataFourier(false, 0.05);

                    r[index]._Registrazioni[0]._Spettro = NumeriComplessi.Complesso.FromDoubleArray(cPulizia.Lisciamento(ref r[index]._Registrazioni[0], Buffer.StatoOggetto.Lisciamento, Buffer.StatoOggetto.f_max, Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta, Buffer.StatoOggetto.CoeffKonno, 0.0));
                    r[index]._Registrazioni[1]._Spettro = NumeriComplessi.Complesso.FromDoubleArray(cPulizia.Lisciamento(ref r[index]._Registrazioni[1], Buffer.StatoOggetto.Lisciamento, Buffer.StatoOggetto.f_max, Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta, Buffer.StatoOggetto.CoeffKonno, 0.0));
                    r[index]._Registrazioni[2]._Spettro = NumeriComplessi.Complesso.FromDoubleArray(cPulizia.Lisciamento(ref r[index]._Registrazioni[2], Buffer.StatoOggetto.Lisciamento, Buffer.StatoOggetto.f_max, Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta, Buffer.StatoOggetto.CoeffKonno, 0.0));
                    Buffer._Windows = r.ToArray();
                    ImpostaInterruzioneHV();

                    if (!Buffer.AnalisiSpettrale(Buffer.StatoOggetto.f_max, Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta, Buffer.StatoOggetto.Lisciamento,
                            true, true))
                    {
                        if (cHV.Interrompi && (Buffer.buffer != null))
                        {
                            Buffer = Buffer.buffer.Clona();
                            Buffer.AzzeraSelezioneFinestre();
                            Buffer.buffer = null;
                            cHV.Interrompi = false;
                        }
                    }
                    else
                    {
                        Modifica = true;
                    }

                    AggiornaContenutoControlli(true);
                }
            }
            else
            {
                // First window of the project: there are no neighbours to check and the length is
                // always a full _LongPeriod, with unread samples left at zero.
                List<sRedordings> r = new List<sRedordings>();
                int length;

                length = (int)(Buffer._LongPeriod * Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento);
                double[] tr0 = new double[length];
                double[] tr1 = new double[length];
                double[] tr2 = new double[length];
                indice = (int)(ti * Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento);

                int ij;
                for (ij = 0;
                    (indice < Buffer._TracceInput._Registrazioni[0].Traccia.Length) && (ij < length);
                    indice++, ij++)
                {
                    tr0[ij] = Buffer._TracceInput._Registrazioni[0].Traccia[indice];
                    tr1[ij] = Buffer._TracceInput._Registrazioni[1].Traccia[indice];
                    tr2[ij] = Buffer._TracceInput._Registrazioni[2].Traccia[indice];
                }

                sTraccia t0 = sTraccia.NuovaTraccia(
                    Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento, tr0);
                sTraccia t1 = sTraccia.NuovaTraccia(
                    Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento, tr1);
                sTraccia t2 = sTraccia.NuovaTraccia(
                    Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento, tr2);
                r.Add(sRedordings.NuovaRegistrazione(ref t0, ref t1, ref t2, ti));

                r[index]._Registrazioni[0].TrasformataFourier(false, 0.05);
                r[index]._Registrazioni[1].TrasformataFourier(false, 0.05);
                r[index]._Registrazioni[2].TrasformataFourier(false, 0.05);

                // Only this first-window branch installs the smoothing function from
                // TipoLisciamento when it is not yet set; the other branches assume an earlier
                // window already did so.
                if (cPulizia.Lisciamento == null)
                {
                    cPulizia.ImpostaLisciamento(Buffer.StatoOggetto.TipoLisciamento);
                }

                r[index]._Registrazioni[0]._Spettro = NumeriComplessi.Complesso.FromDoubleArray(cPulizia.Lisciamento(ref r[index]._Registrazioni[0], Buffer.StatoOggetto.Lisciamento, Buffer.StatoOggetto.f_max, Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta, Buffer.StatoOggetto.CoeffKonno, 0.0));
                r[index]._Registrazioni[1]._Spettro = NumeriComplessi.Complesso.FromDoubleArray(cPulizia.Lisciamento(ref r[index]._Registrazioni[1], Buffer.StatoOggetto.Lisciamento, Buffer.StatoOggetto.f_max, Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta, Buffer.StatoOggetto.CoeffKonno, 0.0));
                r[index]._Registrazioni[2]._Spettro = NumeriComplessi.Complesso.FromDoubleArray(cPulizia.Lisciamento(ref r[index]._Registrazioni[2], Buffer.StatoOggetto.Lisciamento, Buffer.StatoOggetto.f_max, Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta, Buffer.StatoOggetto.CoeffKonno, 0.0));
                Buffer._Windows = r.ToArray();
                ImpostaInterruzioneHV();

                if (!Buffer.AnalisiSpettrale(Buffer.StatoOggetto.f_max, Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta, Buffer.StatoOggetto.Lisciamento,
                        true, true))
                {
                    if (cHV.Interrompi && (Buffer.buffer != null))
                    {
                        Buffer = Buffer.buffer.Clona();
                        Buffer.AzzeraSelezioneFinestre();
                        Buffer.buffer = null;
                        cHV.Interrompi = false;
                    }
                }
                else
                {
                    Modifica = true;
                }

                AggiornaContenutoControlli(true);
            }
        }

        /// <summary>
        /// Aggiorna i controlli grafici con il contenuto del progetto per la scheda dei risultati numerici
        /// </summary>
        public void AggiornaGraficoHV()
        {
            double[] x;
            double[] y;
            double[] z;
            int ij;
            double dltaX;
            double yMaxHV;
            double _ellipMax;
            double grafpun;

            // The f0 marker is removed first so it does not survive an early return below.
            ChartHV.ClearVerticalMarker();

            // With several models the chart is drawn by a separate routine and none of the code
            // below runs.
            if (xp.PiuModelli)
            {
                AggiornaGraficoHVConModelli();

                return;
            }

            ChartHV.ChartGroups.Group0.ChartData.SeriesList.Clear();

            // Without an averaged H/V curve the chart is left empty.
            if (Buffer._HVA == null)
            {
                return;
            }

            ChartHV.ChartArea.AxisX.IsLogarithmic = true;
            ChartHV.ChartArea.AxisX.UnitMajor = 0.5;

            // Series 0 is the mean H/V; series 1 and 2 are the upper and lower bounds, drawn in
            // the confidence colour and kept out of the legend.
            ChartHV.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
            ChartHV.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
            ChartHV.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();

            ChartHV.ChartGroups.Group0.ChartData.SeriesList[0].SymbolStyle.Shape = SymbolShapeEnum.None;
            ChartHV.ChartGroups.Group0.ChartData.SeriesList[1].SymbolStyle.Shape = SymbolShapeEnum.None;
            ChartHV.ChartGroups.Group0.ChartData.SeriesList[2].SymbolStyle.Shape = SymbolShapeEnum.None;

            ChartHV.ChartGroups.Group0.ChartData.SeriesList[0].LineStyle.Color = Configurazione.ColoreHV;
            ChartHV.ChartGroups.Group0.ChartData.SeriesList[1].LineStyle.Color =
                Configurazione.ColoreIntervalloFiducia;
            ChartHV.ChartGroups.Group0.ChartData.SeriesList[2].LineStyle.Color =
                Configurazione.ColoreIntervalloFiducia;

            ChartHV.ChartGroups.Group0.ChartData.SeriesList[0].LineStyle.Thickness = 2;
            ChartHV.ChartGroups.Group0.ChartData.SeriesList[1].LineStyle.Thickness = 2;
            ChartHV.ChartGroups.Group0.ChartData.SeriesList[2].LineStyle.Thickness = 2;

            ChartHV.ChartGroups.Group0.ChartData.SeriesList[0].Label = "H/V " + ClassTranslate.Translate().Lr(5220, "medio");
            ChartHV.ChartGroups.Group0.ChartData.SeriesList[1].LegendEntry = false;
            ChartHV.ChartGroups.Group0.ChartData.SeriesList[2].LegendEntry = false;
            ChartHV.Legend.Style.BackColor = ChartHV.ChartArea.Style.BackColor;
            // Keeps the legend 30 px from the right edge of the chart area and 20 px from the top.
            ChartHV.Legend.Location = new Point(ChartHV.ChartArea.Size.Width - ChartHV.Legend.Size.Width - 30, 20);

            ChartHV.ChartArea.AxisX.GridMinor.Visible = true;
            ChartHV.ChartArea.AxisY.Text = " ";

            x = new double[Buffer._HVA.Length];
            y = new double[Buffer._HVA.Length];
            z = new double[Buffer._HVA.Length];
            dltaX = Buffer.StatoOggetto.f_delta;

            // Frequencies are rebuilt from the grid: with f_min 0.5 Hz and f_delta 0.1 Hz, point 3
            // is at 0.8 Hz. _StdDev must be at least as long as _HVA.
            for (ij = 0; ij < x.Length; ij++)
            {
                x[ij] = ((double)ij * dltaX) + Buffer.StatoOggetto.f_min;
                y[ij] = Buffer._HVA[ij] + Buffer._StdDev[ij];
                z[ij] = Buffer._HVA[ij] - Buffer._StdDev[ij];
            }

            ChartHV.ChartGroups.Group0.ChartData.SeriesList[0].X.CopyDataIn(x);
            ChartHV.ChartGroups.Group0.ChartData.SeriesList[0].Y.CopyDataIn(Buffer._HVA);
            ChartHV.ChartGroups.Group0.ChartData.SeriesList[1].X.CopyDataIn(x);
            ChartHV.ChartGroups.Group0.ChartData.SeriesList[1].Y.CopyDataIn(y);
            ChartHV.ChartGroups.Group0.ChartData.SeriesList[2].X.CopyDataIn(x);
            ChartHV.ChartGroups.Group0.ChartData.SeriesList[2].Y.CopyDataIn(z);

            // Peak of the H/V curve, used to scale normalised ellipticity curves.
            yMaxHV = Buffer._HVA.Max();

            if (Buffer.Stratigrafia._Ellitticita != null)
            {
                // Ellipticity is recomputed only when its row count no longer matches the number
                // of modes. If that recomputation fails the method returns, and the axis limits
                // and f0 marker are not set.
                if ((Buffer.Stratigrafia._Ellitticita.GetLength(0) != Buffer.Stratigrafia.nModi) &&
                    (!Buffer.Ellitticita()))
                {
                    return;
                }

                // One buffer is reused for every mode, and each mode's curve is plotted against
                // the H/V frequencies in x.
                y = new double[Buffer.Stratigrafia._Ellitticita.GetLength(1)];

                for (int ik = 0; ik < Buffer.Stratigrafia.nModi; ik++)
                {
                    ChartDataSeries2D series;
                    series = ChartHV.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
                    series.SymbolStyle.Shape = SymbolShapeEnum.None;
                    series.LineStyle.Color = Configurazione.ColoreEllitticita;
                    series.LineStyle.Thickness = 2;
                    series.Label = ClassTranslate.Translate().Lr(5221, "Ellitticità modo ") + (ik + 1).ToString();

                    for (ij = 0; ij < Buffer.Stratigrafia._Ellitticita.GetLength(1); ij++)
                    {
                        y[ij] = Buffer.Stratigrafia._Ellitticita[ik, ij];
                    }

                    // Normalisation scales a mode so its peak matches the H/V peak: with an H/V
                    // peak of 4 and an ellipticity peak of 20, every value is multiplied by 0.2.
                    if (xp.NormalizzaEllitticita)
                    {
                        _ellipMax = y.Max();
                        grafpun = yMaxHV / _ellipMax;
                        for (ij = 0; ij < Buffer.Stratigrafia._Ellitticita.GetLength(1); ij++)
                        {
                            y[ij] = grafpun * y[ij];
                        }
                    }

                    series.X.CopyDataIn(x);
                    series.Y.CopyDataIn(y);
                }
            }

            // Peaks used to limit the Y axis: the fundamental mode (row 0) only for ellipticity,
            // and the H/V curve skipping NaN values.
            double maxEllip = 0;
            double maxHv = 0;

            if (Buffer.Stratigrafia._Ellitticita != null)
            {
                for (int j = 0; j < Buffer.Stratigrafia._Ellitticita.GetLength(1); j++)
                {
                    if (Buffer.Stratigrafia._Ellitticita[0, j] > maxEllip)
                    {
                        maxEllip = Buffer.Stratigrafia._Ellitticita[0, j];
                    }
                }
            }

            if (Buffer._HVA != null)
            {
                foreach (var hvA in Buffer._HVA)
                {
                    if (!double.IsNaN(hvA) && hvA > maxHv)
                        maxHv = hvA;
                }
            }

            // Unnormalised ellipticity can dwarf the H/V curve, so when its peak exceeds five
            // times the H/V peak the Y axis is capped at 1.5 × the H/V peak. With H/V 3 and
            // ellipticity 40 > 15, the cap is 4.5; otherwise the range is automatic.
            if (!xp.NormalizzaEllitticita && maxHv > 0 &&  maxEllip > 5 * maxHv)
            {
                ChartHV.ChartArea.AxisY.Max = 1.5 * maxHv;
            }
            else
            {
                ChartHV.ChartArea.AxisY.ResetRange();
            }

            // The X axis spans exactly the analysed frequency band.
            ChartHV.ChartArea.AxisX.Min = Buffer.StatoOggetto.f_min;
            ChartHV.ChartArea.AxisX.Max = Buffer.StatoOggetto.f_max;

            ChartHV.ChartArea.AxisX.Text = ClassTranslate.Translate().Lr(2561, "Frequenza") + " [Hz]";

            impostaVisibilitaCurveHV();

            // Marks the H/V peak frequency f0 with a red vertical line and its value in Hz.
            ChartHV.SetVerticalMarker(Buffer.f0, Buffer.f0.ToString() + @" Hz", Color.Red);
        }

        /// <summary>
        /// Esclude o reintegro una finestra di lavoro dall'elenco di quelle valide
        /// </summary>
        /// <param name="indice"></param>
        public void EscludiIncludiFinestra(int indice)
        {
            // Out-of-range indices are ignored without a message; _Windows must not be null here
            // because its Length is read.
            if ((indice >= 0) && (indice < Buffer._Windows.Length))
            {
                // Only the selection flag flips; the averaged spectra are not recomputed in this
                // method.
                Buffer._Windows[indice].FinestraSelezionata = !Buffer._Windows[indice].FinestraSelezionata;
                Modifica = true;
            }
        }

        /// <summary>
        /// Caricala griglia del modello con un valore passato per parametro
        /// </summary>
        /// <param name="nr">numero riga</param>
        /// <param name="nc">numero colonna</param>
        /// <param name="value">valore</param>
        public void CaricaDatoModello(int nr, int nc, double value)
        {
            int i;

            // nr is the 1-based grid row, converted to a layer index.
            i = nr - 1;

            // Writes nothing when there is no model or the row has no matching layer.
            if ((Buffer.Stratigrafia == null) || (Buffer.Stratigrafia.Strati == null) || (Buffer.Stratigrafia.Strati.Length == 0) || (i < 0) || (i > Buffer.Stratigrafia.Strati.Length - 1))
            {
                return;
            }

            switch (nc)
            {
                // Columns 1, 2 and 3 hold the lower bound, the value and the upper bound of the
                // layer thickness, each raised to at least 0.1.
                case 1:
                    if (value < 0.1) value = 0.1;
                    Buffer.Stratigrafia.Strati[i].setLB(eTipoParametroStrato.Spessore, value);
                    Modifica = true;
                    break;

                case 2:
                    if (value < 0.1) value = 0.1;
                    Buffer.Stratigrafia.Strati[i].H = value;
                    Modifica = true;
                    break;

                case 3:
                    if (value < 0.1) value = 0.1;
                    Buffer.Stratigrafia.Strati[i].setUB(eTipoParametroStrato.Spessore, value);
                    Modifica = true;
                    break;

                // Unit weight must be between 15 and 30 inclusive; out-of-range values show a
                // message and leave the layer unchanged.
                case 5:
                    if (value < 15.0)
                    {
                        cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5224, "Valore del peso per unità di volume dello strato") + " " + nr.ToString() + " " + ClassTranslate.Translate().Lr(5223, "troppo basso."),
                            ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
                        return;
                    }
                    else if (value > 30.0)
                    {
                        cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5225, "Valore del peso per unità di volume dello strato") + " " + nr.ToString() + " " + ClassTranslate.Translate().Lr(5222, "troppo alto."),
                            ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
                        return;
                    }
                    // Density is unit weight divided by 9.81, the gravitational acceleration;
                    // 19.62 is stored as 2.0.
                    Buffer.Stratigrafia.Strati[i].Rho = value / 9.81;
                    Modifica = true;
                    break;

                case 6:
                    // Poisson's ratio is accepted from 0 to 0.5 inclusive.
                    if (value < 0.0)
                    {
                        cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5226, "Valore del coefficiente di Poisson dello strato") + " " + nr.ToString() + " " + ClassTranslate.Translate().Lr(5223, "troppo basso."),
                            ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
                        return;
                    }
                    else if (value > 0.5)
                    {
                        cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5227, "Valore del coefficiente di Poisson dello strato") + " " + nr.ToString() + " " + ClassTranslate.Translate().Lr(5222, "troppo alto."),
                            ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
                        return;
                    }
                    Buffer.Stratigrafia.Strati[i].v = value;
                    Modifica = true;
                    break;

                // Columns 7, 8 and 9 hold the lower bound, the value and the upper bound of Vs,
                // stored without any range check.
                case 7:
                    Buffer.Stratigrafia.Strati[i].setLB(eTipoParametroStrato.Vs, value);
                    Modifica = true;
                    break;

                case 8:
                    Buffer.Stratigrafia.Strati[i].Vs = value;
                    Modifica = true;
                    break;

                case 9:
                    Buffer.Stratigrafia.Strati[i].setUB(eTipoParametroStrato.Vs, value);
                    Modifica = true;
                    break;

                // Column 4 holds a boolean and is written by the bool overload.
                case 4:
                    break;

                default:
                    break;
            }
        }

        /// <summary>
        /// Caricala griglia del modello con un valore passato per parametro
        /// </summary>
        /// <param name="nr">numero riga</param>
        /// <param name="nc">numero colonna</param>
        /// <param name="value">valore</param>
        public void CaricaDatoModello(int nr, int nc, bool value)
        {
            int i;

            // Same row rule and guard as the numeric overload.
            i = nr - 1;

            if ((Buffer.Stratigrafia == null) || (Buffer.Stratigrafia.Strati == null) || (Buffer.Stratigrafia.Strati.Length == 0) || (i < 0) || (i > Buffer.Stratigrafia.Strati.Length - 1))
            {
                return;
            }

            // Column 4 sets the thickness constraint flag and column 10 the Vs flag; any other
            // column is ignored.
            if (nc == 4)
            {
                Buffer.Stratigrafia.Strati[i].setVincolo(eTipoParametroStrato.Spessore, value);
                Modifica = true;
            }
            else if (nc == 10)
            {
                Buffer.Stratigrafia.Strati[i].setVincolo(eTipoParametroStrato.Vs, value);
                Modifica = true;
            }
        }

        #endregion
    }
}
