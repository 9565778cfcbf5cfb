/*
 * Loads three-component traces from a text import, derives their time axis and zoom scale,
 * outlines the analysis windows on the three trace charts, and redraws the averaged-spectrum chart
 * together with the stationarity and directionality heat maps. The import path stores the samples
 * and sampling rate in Buffer._TracceInput. It then calls GeneraVettoreTempiTracce,
 * AggiornaZoomTracce and the form's refresh methods in that order, so xp.TempiTracce and the zoom
 * settings are set before the controls and trace charts are refreshed.
 * AggiornaConfigurazioneSpettrale reads the spectra, window list and frequency grid already held
 * in Buffer, and builds heat maps whose frequency axis is log10 of frequency.
 * EtichetteFrequenzaHeatmap, PassoNice and FormattaFrequenzaAsse supply that axis's labels, keyed
 * by the same log10 values. Recording indices 0, 1 and 2 are paired with the NS, EO and V/UD
 * charts and zoom bars throughout.
 */
using System;
using System.Collections.Generic;
using C1.Win.Ribbon;
using C1.Win.SuperTooltip;
using Dormeto.Translation;
using C1.Win.FlexGrid;
using System.Drawing;
using FinestraMessaggi;
using HVInversion;
using System.Windows.Forms;
using System.Xml.Serialization;
using System.Linq;

using System.Runtime.InteropServices.ComTypes;

using System.Drawing.Imaging;

using C1.Win.Chart;
using C1.Win.Command;
using C1.Win.Input;
using System.Net.Mail;

using Dormeto.Updater;
using System.Text.Json.Serialization;
using System.Text.Json;
using C1.Win.Themes;
using FileStandard;
using ProgressForm;
using Microsoft.VisualBasic.Devices;
using System.Runtime.Serialization.Formatters.Binary;

namespace Easy_HVSR
{
    public partial class FMain
    {

        #region Area HorzSplitterTracce

        /// <summary>
        /// Sets one zoom configuration per component from the largest absolute sample found across
        /// all three traces, so the NS, EO and V zoom bars start from a common full-scale value.
        /// Every trace is indexed up to the length of trace 0, so traces 1 and 2 are expected to
        /// have at least that many samples.
        /// </summary>
        void AggiornaZoomTracce()
        {
            // The whole update is skipped unless channel 0 holds samples; channels 1 and 2 are not
            // checked here.
            if (Buffer != null && Buffer._TracceInput._Registrazioni!=null&&  Buffer._TracceInput._Registrazioni[0].Traccia != null && Buffer._TracceInput._Registrazioni[0].Traccia.Length != 0)
            {
                cProgetto.sConfigurazioneProgetto.ZoomChart Z = new cProgetto.sConfigurazioneProgetto.ZoomChart();
                                Inserimento = true;
                // m starts at double.MinValue so the first absolute sample always replaces it;
                // after the loop it holds the peak absolute amplitude over all three channels.
                double m = double.MinValue;
                for (int i = 0; i < Buffer._TracceInput._Registrazioni[0].Traccia.Length; i++)
                {
                    double
                  c = Math.Abs(Buffer._TracceInput._Registrazioni[0].Traccia[i]);
                    if (c > m) m = c;
                      c = Math.Abs(Buffer._TracceInput._Registrazioni[1].Traccia[i]);
                    if (c > m) m = c;
                      c = Math.Abs(Buffer._TracceInput._Registrazioni[2].Traccia[i]);
                    if (c > m) m = c;
                }
                Z.Max =  m;
                  
                   
                if (Math.Abs(Buffer._TracceInput._Registrazioni[0].Traccia.Min()) > Z.Max) Z.Max = Math.Abs(Buffer._TracceInput._Registrazioni[0].Traccia.Min());
                Z.Amplificazione = 1;
                // Amplificazione is the power of ten that lifts Z.Max to at least 100, so the
                // integer zoom bar keeps resolution for small amplitudes: for m = 3.2 it goes 1,
                // 10, 100, giving 320 as the bar maximum. Peaks already at or above 100 keep a
                // factor of 1.
                if (Z.Max < 100)
                {
                    while (Z.Max * Z.Amplificazione < 100)
                    {
                         Z.Amplificazione *= 10;
                    }
                }
                Z.Min = 0;
                Z.Level = Z.Max;
                xp.ZoomGraficoNS = Z;
                // The bar's integer units are amplitude times Amplificazione, truncated to int.
                this.ZoomBarChartNS.Maximum = (int)(Z.Max * Z.Amplificazione);
                this.ZoomBarChartNS.Minimum = 0;
                this.ZoomBarChartNS.Value = (int)(Z.Level * Z.Amplificazione);

              
                 // Z is reset from m before each component, so EO and V start from the shared peak
                 // rather than from the previous channel's result.
                 Z.Max = m;
                 
                     
                if (Math.Abs(Buffer._TracceInput._Registrazioni[1].Traccia.Min()) > Z.Max) Z.Max = Math.Abs(Buffer._TracceInput._Registrazioni[1].Traccia.Min());
                Z.Amplificazione = 1;
                if (Z.Max < 100)
                {
                    while (Z.Max * Z.Amplificazione < 100)
                    {
                        Z.Amplificazione *= 10;
                    }
                }
                Z.Min = 0;
                Z.Level = Z.Max;
                xp.ZoomGraficoEO = Z;
                this.ZoomBarChartEO.Maximum = (int)(Z.Max * Z.Amplificazione);
                this.ZoomBarChartEO.Minimum = 0;
                // Level equals Max at this point, so setting the value from Max leaves the bar at
                // full scale, as for NS.
                this.ZoomBarChartEO.Value = (int)(Z.Max * Z.Amplificazione);


                 Z.Max = m;
                       
                if (Math.Abs(Buffer._TracceInput._Registrazioni[2].Traccia.Min()) > Z.Max) Z.Max = Math.Abs(Buffer._TracceInput._Registrazioni[2].Traccia.Min());
                Z.Amplificazione = 1;
                if (Z.Max < 100)
                {
                    while (Z.Max * Z.Amplificazione < 100)
                    {
                        Z.Amplificazione *= 10;
                    }
                }
                Z.Min = 0;
                Z.Level = Z.Max;
                xp.ZoomGraficoV = Z;
                this.ZoomBarChartV.Maximum = (int)(Z.Max * Z.Amplificazione);
                this.ZoomBarChartV.Minimum = 0;
                this.ZoomBarChartV.Value = (int)(Z.Max * Z.Amplificazione);
                Inserimento =false;
            }
        }
        /// <summary>
        /// Imports the three components through ImportaDialog, using the file name held by
        /// ofdTracce, and receives the samples, unit and sampling frequency by reference; a
        /// cancelled dialog leaves Buffer unchanged.
        /// </summary>
        void ImportaComeFileDiTesto()
        {
            ImportaDialog F = new ImportaDialog(this);
            double[][] A =null;
            string UM ="";
            double FreqC = 1.0;
            if (F.FinstraDialogo(ofdTracce.FileName, ref A, ref UM, ref FreqC) == DialogResult.Cancel) return;
            // Only A[0] is checked for data; A[1] and A[2] are stored as returned.
            if (A != null && A[0] != null && A[0].Length!=0)
            {
           // A three-slot recording array is created only when none exists, so an earlier import's
           // array is reused and overwritten slot by slot.
           if (Buffer._TracceInput._Registrazioni == null) Buffer._TracceInput._Registrazioni = new sTraccia[3];
                Buffer._TracceInput._Registrazioni[0].Traccia = A[0];
                Buffer._TracceInput._Registrazioni[1].Traccia = A[1];
                Buffer._TracceInput._Registrazioni[2].Traccia = A[2];
                Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento = FreqC;
                xp.UnitaMisura = UM;
                // Rates above 1000 Hz are rejected after the samples were already stored, so the
                // whole recording array is set to null to discard them before the message is
                // shown.
                if (Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento > 1000)
                {
                    this.Buffer._TracceInput._Registrazioni = null;
                    cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5212, "La frequenza di campionamento delle tracce in input è eccessiva per il tipo di analisi"), ClassTranslate.Translate().Lr(5163, "Informazione"), System.Windows.Forms.MessageBoxButtons.OK);
                    return;
                }
                // Only channel 0 received the dialog's rate; channels 1 and 2 copy it once it has
                // passed the check.
                Buffer._TracceInput._Registrazioni[1].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;
                Buffer._TracceInput._Registrazioni[2].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;
                // The time vector is built before the zoom and the refresh calls, so
                // xp.TempiTracce matches the new traces when AggiornaContenutoControlli and
                // AggiornaGraficiTracce run.
                this.GeneraVettoreTempiTracce();
                xp._selezione_finale = Buffer._TracceInput._Registrazioni[0].TempoRegistrazione;
                this.AggiornaZoomTracce();
                this.AggiornaContenutoControlli(true);
                this.AggiornaGraficiTracce(false);
            }
        }

        /// <summary>
        /// Builds the sample-time axis in seconds from channel 0: sample i sits at i divided by
        /// FrequenzaCampionamento. At 100 Hz a 5-sample trace gives 0, 0.01, 0.02, 0.03, 0.04. With
        /// no buffer, no recording array or an empty channel 0 trace, xp.TempiTracce is set to null
        /// instead.
        /// </summary>
        public  void GeneraVettoreTempiTracce()
        {
            if (Buffer == null ||   Buffer._TracceInput._Registrazioni==null ||  Buffer._TracceInput._Registrazioni[0].Traccia == null || Buffer._TracceInput._Registrazioni[0].Traccia.Length == 0)
            {
                xp.TempiTracce = null;
                return;
            }
            double[] T = new double[Buffer._TracceInput._Registrazioni[0].Traccia.Length];
            // df here is the sampling period, the reciprocal of the rate.
            double df = 1 / Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;
            for (int i = 0; i < T.Length; i++)
            {
                T[i] = i * df;
            }
            xp.TempiTracce = T;
        }
        /// <summary>
        /// Draws each window in Buffer._Windows as a closed rectangle series on the NS, EO and UD
        /// trace charts, above series 0, which holds the trace.
        /// </summary>
        void AggiungiSelezione(bool Rigenera = false)
        {
            if(Buffer._Windows==null || ChartNS.ChartGroups.Group0.ChartData.SeriesList.Count <= 0)
            {
                return;
            }
            else
            {
                Color C = Configurazione.ColoreSelezione;
                // With Rigenera set, every series above index 0 is removed from the three charts,
                // last first so the remaining indices stay valid; the count is read from the NS
                // chart only, so the three charts must hold the same number of series.
                if (ChartNS.ChartGroups.Group0.ChartData.SeriesList.Count > 1& Rigenera) 
                {
                    for (int i = ChartNS.ChartGroups.Group0.ChartData.SeriesList.Count-1 ; i >0  ; i--)
                    {
                        ChartNS.ChartGroups.Group0.ChartData.SeriesList.RemoveAt(i);
                        ChartEO.ChartGroups.Group0.ChartData.SeriesList.RemoveAt(i);
                        ChartUD.ChartGroups.Group0.ChartData.SeriesList.RemoveAt(i);
                    }
                }
                // Five points trace a closed box: (start, min), (end, min), (end, max), (start,
                // max) and back to (start, min). YU, YN and YE take the min and max of recordings
                // 0, 1 and 2 and go to the NS, EO and UD charts respectively, so each box spans
                // that chart's full trace range.
                double[] X = new double[5];
                double[] YU = new double[5];
                double[] YN = new double[5];
                double[] YE = new double[5];
                double Max = Buffer._TracceInput._Registrazioni[0].Traccia.Max();
                double Min = Buffer._TracceInput._Registrazioni[0].Traccia.Min();
                double MaxE = Buffer._TracceInput._Registrazioni[1].Traccia.Max();
                double MinE = Buffer._TracceInput._Registrazioni[1].Traccia.Min();
                double MaxU = Buffer._TracceInput._Registrazioni[2].Traccia.Max();
                double MinU = Buffer._TracceInput._Registrazioni[2].Traccia.Min();
                YU[0] = Min;
                YU[1] = YU[0];
                YU[2] = Max;
                YU[3] = YU[2];
                YU[4] = YU[0];
                YN[0] = MinE;
                YN[1] = YN[0];
                YN[2] = MaxE;
                YN[3] = YN[2];
                YN[4] = YN[0];
                YE[0] = MinU;
                YE[1] = YE[0];
                YE[2] = MaxU;
                YE[3] = YE[2];
                YE[4] = YE[0];
                ChartDataSeries2D[] CDS = new ChartDataSeries2D[Buffer._Windows.Length ];
                ChartDataSeries2D[] CDS1 = new ChartDataSeries2D[Buffer._Windows.Length];
                ChartDataSeries2D[] CDS2 = new ChartDataSeries2D[Buffer._Windows.Length];
                for (int i = 0; i < Buffer._Windows.Length; i++)
                {
                    // A window runs from its TempoIniziale for the recording length of its own
                    // first recording; X is reused for every window, its values being copied into
                    // each new series.
                    X[0] = Buffer._Windows[i].TempoIniziale;
                    X[1] = X[0] + Buffer._Windows[i]._Registrazioni[0].TempoRegistrazione;
                    X[2] = X[1];
                    X[3] = X[0];
                    X[4] = X[0];
                        CDS[i] = new ChartDataSeries2D();
                    CDS[i].X.CopyDataIn(X);
                    CDS[i].Y.CopyDataIn(YU);
                    CDS[i].LegendEntry = false;


                    CDS1[i] = new ChartDataSeries2D();
                    CDS1[i].X.CopyDataIn(X);
                    CDS1[i].Y.CopyDataIn(YN);
                    CDS1[i].LegendEntry = false;

                    CDS2[i] = new ChartDataSeries2D();
                    CDS2[i].X.CopyDataIn(X);
                    CDS2[i].Y.CopyDataIn(YE);
                    CDS2[i].LegendEntry = false;


                    ChartNS.ChartGroups.Group0.ChartData.SeriesList.Add(CDS[i]);
                    ChartEO.ChartGroups.Group0.ChartData.SeriesList.Add(CDS1[i]);
                    ChartUD.ChartGroups.Group0.ChartData.SeriesList.Add(CDS2[i]);
                    // The new series is styled at index i + 1, which matches it only when the
                    // trace was the sole series before this loop.
                    ChartNS.ChartGroups.Group0.ChartData[i + 1].LineStyle.Color = C;
                    ChartEO.ChartGroups.Group0.ChartData[i + 1].LineStyle.Color = C;
                    ChartUD.ChartGroups.Group0.ChartData[i + 1].LineStyle.Color = C;
                    ChartNS.ChartGroups.Group0.ChartData[i + 1].SymbolStyle.Shape = SymbolShapeEnum.None;
                    ChartEO.ChartGroups.Group0.ChartData[i + 1].SymbolStyle.Shape = SymbolShapeEnum.None;
                    ChartUD.ChartGroups.Group0.ChartData[i + 1].SymbolStyle.Shape = SymbolShapeEnum.None;

                }
            }
        }
        /// <summary>
        /// Refreshes the averaged-spectrum chart from the frequency grid in Buffer.StatoOggetto.
        /// When per-window spectra exist, it then rebuilds the stationarity map, time in minutes
        /// against log10 frequency, and the directionality map, row index of _Direzione against
        /// log10 frequency.
        /// </summary>
        void AggiornaConfigurazioneSpettrale()
        {
           
            if (Buffer.nFinestreAttive == 0)
            {
                // With no window selected, the averaged spectra are cleared and the heat maps are
                // left untouched.
                ChartSpettri.ChartGroups.Group0.ChartData.SeriesList.Clear();
                return;
            }
            int i = 0;
            //ricarico gli spettri mediati 
            while (i < Buffer._Windows.Length && !Buffer._Windows[i].FinestraSelezionata) i++;
            double[] X = new double[Buffer._Windows[i]._Registrazioni[0].DimensioneSpettro];
            double df = Buffer.StatoOggetto.f_delta;
            // Frequencies are linear from f_min in steps of f_delta: with f_min 0.5 and f_delta
            // 0.1 the grid is about 0.5, 0.6, 0.7 and so on.
            for (i = 0; i < X.Length; i++) X[i] = (df * i) + Buffer.StatoOggetto.f_min;
            ChartSpettri.ChartGroups.Group0.ChartData.SeriesList.Clear();
            ChartSpettri.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
            ChartSpettri.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
            ChartSpettri.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
            ChartSpettri.ChartGroups.Group0.ChartData[0].LineStyle.Color = Configurazione.ColoreTracciaNS;
            ChartSpettri.ChartGroups.Group0.ChartData[1].LineStyle.Color = Configurazione.ColoreTracciaEO;
            ChartSpettri.ChartGroups.Group0.ChartData[2].LineStyle.Color = Configurazione.ColoreTracciaUD;
            ChartSpettri.ChartGroups.Group0.ChartData[0].SymbolStyle.Shape = SymbolShapeEnum.None;
            ChartSpettri.ChartGroups.Group0.ChartData[1].SymbolStyle.Shape = SymbolShapeEnum.None;
            ChartSpettri.ChartGroups.Group0.ChartData[2].SymbolStyle.Shape = SymbolShapeEnum.None;
            ChartSpettri.Legend.Text = ClassTranslate.Translate().Lr(5007, "Spettri medi");
            ChartSpettri.ChartGroups.Group0.ChartData[0].Label = ClassTranslate.Translate().Lr(5192, "Nord-Sud");
            ChartSpettri.ChartGroups.Group0.ChartData[1].Label = ClassTranslate.Translate().Lr(5193, "Est-Ovest");
            ChartSpettri.ChartGroups.Group0.ChartData[2].Label = ClassTranslate.Translate().Lr(1266, "Verticale");
            ChartSpettri.ChartArea.AxisY.AnnotationRotation = 270;
            ChartSpettri.ChartArea.AxisX.GridMinor.Visible = true;
            ChartSpettri.ChartArea.AxisX.UnitMajor = 1 ;
            ChartSpettri.Legend.Visible = true;
            ChartSpettri.Legend.Location = new System.Drawing.Point(100, 20);
            ChartSpettri.Legend.Style.BackColor = System.Drawing.Color.White;
            ChartSpettri.ChartArea.AxisX.Text = ClassTranslate.Translate().Lr(2561, "Frequenza") + " [Hz]";
            ChartSpettri.ChartArea.AxisY.Text = "";
            ChartSpettri.ChartArea.AxisX.IsLogarithmic = true;
            ChartSpettri.ChartArea.AxisY.IsLogarithmic = true;
            ChartSpettri.ChartGroups.Group0.ChartData[0].X.CopyDataIn(X);
            ChartSpettri.ChartGroups.Group0.ChartData[1].X.CopyDataIn(X);
            ChartSpettri.ChartGroups.Group0.ChartData[2].X.CopyDataIn(X);
            ChartSpettri.ChartGroups.Group0.ChartData[0].Y.CopyDataIn(Buffer._Spettro_NS);
            ChartSpettri.ChartGroups.Group0.ChartData[1].Y.CopyDataIn(Buffer._Spettro_EO);
            ChartSpettri.ChartGroups.Group0.ChartData[2].Y.CopyDataIn(Buffer._Spettro_V);
            double Max = 0;
            // DoEvents lets the form repaint, and the wait cursor stays on until the heat maps are
            // built.
            Application.DoEvents();

            Application.UseWaitCursor = true;
            Application.DoEvents();
            if (Buffer._Spettri != null)
            {
                // From here X holds log10 of each frequency, because both heat maps plot frequency
                // on a log10 scale and EtichetteFrequenzaHeatmap keys its labels by the same log10
                // values.
                for (i = 0; i < X.Length; i++) X[i] = Math.Log10(X[i]);
                List<double> TempiSpettri = new List<double>();
                int ix = 0;
                int j = 0;
                // TempiSpettri merges whole-minute marks across the recording with each window's
                // start in minutes, in time order, so windows are expected in increasing
                // TempoIniziale; a mark equal to a window start is consumed with it. With windows
                // at 30 s and 90 s in a 150 s recording the list is 0, 0.5, 1, 1.5, 2.
                while (ix < Buffer._Windows.Length || j * 60 < Buffer._TracceInput._Registrazioni[0].TempoRegistrazione)
                {
                    if (ix == Buffer._Windows.Length || j * 60 < Buffer._Windows[ix].TempoIniziale)
                    {
                        TempiSpettri.Add(j);
                        j++;
                    }
                    else
                    {
                        TempiSpettri.Add(Buffer._Windows[ix].TempoIniziale / 60.0);
                        if (j * 60 == Buffer._Windows[ix].TempoIniziale) j++;
                        ix++;
                    }
                }
                // A time entry gets the next row of Buffer._Spettri when it matches the next
                // window's start, otherwise a row of zeros, so _Spettri rows are taken in window
                // order, one per window. In the example above, entries 0.5 and 1.5 take rows 0 and
                // 1 and the rest stay zero.
                double[,] SpettriGraficati = new double[TempiSpettri.Count, X.Length];
                j = 0;
                for (i = 0; i < SpettriGraficati.GetLength(0); i++)
                {
                    if (j == Buffer._Windows.Length || (TempiSpettri[i] * 60) < Buffer._Windows[j].TempoIniziale)
                    {
                        for (ix = 0; ix < SpettriGraficati.GetLength(1); ix++)
                            SpettriGraficati[i, ix] = 0;
                    }
                    else
                    {
                        for (ix = 0; ix < SpettriGraficati.GetLength(1); ix++)
                            SpettriGraficati[i, ix] = Buffer._Spettri[j, ix];
                        j++;
                    }
                }
                ChartSpettri.ChartArea.AxisX.Min = Buffer.StatoOggetto.f_min;
                ChartSpettri.ChartArea.AxisX.Max = Buffer.StatoOggetto.f_max;
                // The irregular grid takes time as X, log10 frequency as Y and the spectra matrix
                // as Z, so the matrix's first dimension follows TempiSpettri and its second
                // follows X.
                ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid = new Chart3DDataSetIrGrid(TempiSpettri.ToArray(), X, SpettriGraficati);
                ChartMappaStazionarieta.ChartArea.AxisY.AutoMajor = false;
                ChartMappaStazionarieta.ChartGroups.ContourStyles.ColorSet = Configurazione.ColoriMappaStazionarieta;
                // With value-label annotation, the Y axis shows the labels from
                // EtichetteFrequenzaHeatmap at their log10 positions instead of automatic ticks.
                ChartMappaStazionarieta.ChartArea.AxisY.AnnoMethod = AnnotationMethodEnum.ValueLabels;
                ChartMappaStazionarieta.ChartArea.AxisY.ValueLabels.Clear();
                foreach (var pair in EtichetteFrequenzaHeatmap(
                    Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_max))
                    ChartMappaStazionarieta.ChartArea.AxisY.ValueLabels.Add(pair.Key, pair.Value);
                ChartMappaStazionarieta.ChartArea.AxisY.Title = ClassTranslate.Translate().Lr(2561, "Frequenza") + " [Hz]";
                ChartMappaStazionarieta.ChartArea.AxisX.Title = ClassTranslate.Translate().Lr(5213, "Tempo [min]");
                ChartMappaStazionarieta.Legend.Visible = cProgetto.getIstance().Legend;


                // TempiSpettri is reused as the directionality map's X axis and holds just the row
                // index of _Direzione: 0, 1, 2 and so on.
                TempiSpettri = new List<double>();
                double[,] Direzionalita = new double[Buffer._Direzione.GetLength(0), Buffer._Direzione.GetLength(1)];
                // Each row is divided by its own largest absolute value, so every row peaks at 1:
                // a row 2, -4, 1 becomes 0.5, 1, 0.25. Max is reset for each row.
                for (i = 0; i < Buffer._Direzione.GetLength(0); i++)
                {
                    TempiSpettri.Add(i);
                    Max = 0;
                    for (ix = 0; ix < Buffer._Direzione.GetLength(1); ix++)
                    {
                        if (Math.Abs(Buffer._Direzione[i, ix]) > Max) Max = Math.Abs(Buffer._Direzione[i, ix]);
                    }
                    for (j = 0; j < Buffer._Direzione.GetLength(1); j++)
                    {
                        Direzionalita[i, j] = Math.Abs(Buffer._Direzione[i, j]) / Max;
                    }
                }
                ChartMappaDirezione.ChartGroups.Group0.ChartData.SetIrGrid = null;
                // Assoluto plots _Direzione as stored; any other setting plots the per-row
                // normalised copy.
                if (cProgetto.getIstance()._tipoSpettroDirezione == ETipoSpettroDirezionalita.Assoluto)
                {
                    ChartMappaDirezione.ChartGroups.Group0.ChartData.SetIrGrid = new Chart3DDataSetIrGrid(TempiSpettri.ToArray(), X, Buffer._Direzione);
                }
                else
                {
                    ChartMappaDirezione.ChartGroups.Group0.ChartData.SetIrGrid = new Chart3DDataSetIrGrid(TempiSpettri.ToArray(), X, Direzionalita);
                }
                ChartMappaDirezione.ChartArea.AxisY.AutoMajor = true;
                ChartMappaDirezione.ChartGroups.ContourStyles.ColorSet = Configurazione.ColoriMappaDirezionalita;
                ChartMappaDirezione.ChartArea.AxisY.AnnoMethod = AnnotationMethodEnum.ValueLabels;
                ChartMappaDirezione.ChartArea.AxisY.ValueLabels.Clear();
                foreach (var pair in EtichetteFrequenzaHeatmap(
                    Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_max))
                    ChartMappaDirezione.ChartArea.AxisY.ValueLabels.Add(pair.Key, pair.Value);
                ChartMappaDirezione.ChartArea.AxisY.Title = ClassTranslate.Translate().Lr(2561, "Frequenza") + " [Hz]";
                ChartMappaDirezione.ChartArea.AxisX.Title = ClassTranslate.Translate().Lr(5214, "Angolo") + " [°]";
                ChartMappaDirezione.Legend.Visible = cProgetto.getIstance().Legend;
            }
            else
            {
                // Without per-window spectra both heat maps are emptied while the averaged spectra
                // stay drawn.
                ChartMappaDirezione.ChartGroups.Group0.ChartData.SetIrGrid = null;
                ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid = null;
            }
            Application.UseWaitCursor = false ;
            Application.DoEvents();

        }

        /// <summary>
        /// Etichette "nice" per l'asse Y delle heatmap a frequenza logaritmica:
        /// una per ogni potenza di dieci 1·10ⁿ, 2·10ⁿ, 5·10ⁿ contenuta tra
        /// fmin e fmax (incluse le estremità), chiave = log10(etichetta).
        /// </summary>
        private static Dictionary<double, string> EtichetteFrequenzaHeatmap(double fmin, double fmax)
        {
            var etichette = new Dictionary<double, string>();
            // Log10 needs positive frequencies and a non-empty range; otherwise the empty
            // dictionary leaves the heat maps' Y axis with no labels.
            if (fmin <= 0 || fmax <= fmin) return etichette;
            double l1 = Math.Log10(fmin), l2 = Math.Log10(fmax);
            // Decades run from floor(log10 fmin) to ceil(log10 fmax), so the decades holding both
            // ends are scanned. For fmin 0.5 and fmax 20 that is n = -1 to 2, and the kept labels
            // are 0.5, 1, 2, 5, 10 and 20.
            int nMin = (int)Math.Floor(l1), nMax = (int)Math.Ceiling(l2);
            for (int n = nMin; n <= nMax; n++)
            {
                foreach (double m in new double[] { 1, 2, 5 })
                {
                    double f = m * Math.Pow(10, n);
                    // The 1e-9 margin keeps an endpoint label when m times 10ⁿ lands a rounding
                    // step outside fmin or fmax; the indexer overwrites an equal key instead of
                    // throwing.
                    if (f >= fmin - 1e-9 && f <= fmax + 1e-9)
                        etichette[Math.Log10(f)] = FormattaFrequenzaAsse(f);
                }
            }
            // Con intervalli stretti (fmax/fmin < 5) il set 1-2-5 produce
            // pochi punti: passo regolare "nice" come alternativa.
            if (etichette.Count < 3)
            {
                etichette.Clear();
                // The fallback aims at about five steps across the range: for fmin 2.5 and fmax 4,
                // PassoNice(0.3) gives 0.5 and the labels are 2.5, 3, 3.5 and 4.
                double passo = PassoNice((fmax - fmin) / 5);
                // The first label is the smallest multiple of the step at or above fmin, and each
                // later one adds the step.
                for (double f = Math.Ceiling(fmin / passo) * passo; f <= fmax + 1e-9; f += passo)
                    etichette[Math.Log10(f)] = FormattaFrequenzaAsse(f);
                // Both ends are written explicitly so they are always labelled, replacing any
                // equal key already present.
                etichette[Math.Log10(fmin)] = FormattaFrequenzaAsse(fmin);
                etichette[Math.Log10(fmax)] = FormattaFrequenzaAsse(fmax);
            }
            return etichette;
        }

        /// <summary>Passo "nice" (1-2-5 × 10ⁿ) per un valore grezzo.</summary>
        private static double PassoNice(double x)
        {
            // A non-positive raw value falls back to a step of 1.
            if (x <= 0) return 1;
            // potenza is the power of ten at or below x, so relativo lies in [1, 10): 0.3 gives
            // 0.1 and 3, hence a step of 5 × 0.1 = 0.5; 4.2 gives 1 and 4.2, hence 5.
            double potenza = Math.Pow(10, Math.Floor(Math.Log10(x)));
            double relativo = x / potenza;
            return (relativo < 1.5 ? 1 : relativo < 3 ? 2 : relativo < 7 ? 5 : 10) * potenza;
        }

        /// <summary>
        /// Formats an axis label with fewer decimals as frequency rises: 12.6 gives "13", 2.5 gives
        /// "2.5", 3 gives "3", 0.25 gives "0.25"; the # placeholders drop trailing zeros, and the
        /// decimal separator follows the current culture.
        /// </summary>
        private static string FormattaFrequenzaAsse(double f)
        {
            if (f >= 10) return Math.Round(f).ToString("F0");
            if (f >= 1) return f.ToString("0.#");
            return f.ToString("0.##");
        }

        #endregion
    }
}
