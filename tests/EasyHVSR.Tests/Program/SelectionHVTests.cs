/*
 * Drives window selection, spectra and H/V through the main window's private handlers. Programma
 * builds an FMain with a new project and a buffer of three traces seeded with 7, so every run sees
 * the same data. It then shows the traces tab and the selection tab. Each test presses automatic
 * selection and then excludes, removes, adds or selects windows. The H/V arrays copied by HV are
 * compared before and after each change. The static smoothing delegate of cPulizia is wrapped in
 * one test and set back in a finally block.
 */
using System;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using C1.Win.FlexGrid;
using Easy_HVSR;
using HVInversion;
using Xunit;
using static EasyHVSR.Tests.Strumenti;

namespace EasyHVSR.Tests
{
    /// <summary>
    /// Window selection, spectra and H/V through the main window's own handlers, on a synthetic
    /// three-component recording (300 s at 50 Hz) whose horizontals resonate at 2 Hz.
    /// </summary>
    [Collection("FMain")]
    public class SelectionHVTests
    {
        const double Fs = 50;
        /// <summary>
        /// 15000 samples at 50 Hz make 300 s.
        /// </summary>
        const int N = 15000;

        public SelectionHVTests()
        {
            // xUnit builds a new instance per test, so the program's number format is set before
            // each test.
            CulturaDelProgramma();
        }

        static void Clic(FMain f, string gestore)
        {
            // The handlers take (sender, EventArgs). Chiama matches a null argument to any
            // parameter type, so the null sender still finds the handler.
            Chiama(f, gestore, null, EventArgs.Empty);
        }

        /// <summary>The main window holding the recording as CaricaTracce leaves it, on the selection tab.</summary>
        static FMain Programma()
        {
            FMain f = new FMain(new string[0]);
            cProgetto xp = cProgetto.getNewIstance();
            typeof(FMain).GetField("xp", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(f, xp);
            f.Buffer = new cHV(new cAvanzamento.cAvanzamentoCustom());
            Random r = new Random(7);
            // The same Random feeds all three traces, so they differ. The first two resonate at 2
            // Hz and the third is noise.
            double[][] c = { HVInversionTests.Risonanza(r, N, 2, Fs, 8), HVInversionTests.Risonanza(r, N, 2, Fs, 8), HVInversionTests.Rumore(r, N) };
            f.Buffer._TracceInput._Registrazioni = new sTraccia[3];
            for (int k = 0; k < 3; k++)
            {
                f.Buffer._TracceInput._Registrazioni[k].Traccia = c[k];
                f.Buffer._TracceInput._Registrazioni[k].FrequenzaCampionamento = Fs;
            }
            // Builds the time vectors from the samples and the sampling frequency, which the final
            // selection below reads.
            f.GeneraVettoreTempiTracce();
            // As CaricaTracce and the traces tab's Apply leave the project.
            xp.HV = f.Buffer.Clona();
            // The final selection is set to the first trace's recording time.
            xp._selezione_finale = f.Buffer._TracceInput._Registrazioni[0].TempoRegistrazione;
            // The traces tab draws the traces, the selection tab follows.
            Scheda(f, 1);
            // Showing the traces tab first draws the traces, before the selection tab is shown.
            Scheda(f, 2);
            return f;
        }

        static void Scheda(FMain f, int indice)
        {
            Campo<C1.Win.Command.C1DockingTab>(f, "DockTabGlobale").SelectedIndex = indice;
        }

        static C1FlexGrid Griglia(FMain f, string nome)
        {
            return (C1FlexGrid)Campo<C1.Win.InputPanel.InputControlHost>(f, nome).Control;
        }

        static double[] HV(FMain f)
        {
            // HV must report success. The result is cloned, because later recomputations overwrite
            // _HVA.
            Assert.True(f.Buffer.HV());
            return (double[])f.Buffer._HVA.Clone();
        }

        [Fact]
        public void SelezioneSpettriHV_F0AllaRisonanza()
        {
            using (FMain f = Programma())
            {
                Clic(f, "inputButtonSelezioneAutomatica_Click");
                // Automatic selection gives 14 windows. Judging from the start times below, they
                // are 20 s long and start at 0, 20, 40 s and so on.
                Assert.Equal(14, f.Buffer._Windows.Length);
                // The grid has one row more than there are windows, so grid row r is window r-1.
                Assert.Equal(15, Griglia(f, "flexGridControlHostSelezioneManuale1").Rows.Count);
                // The trace and one rectangle a window on each trace chart.
                Assert.Equal(15, Campo<Chart2D>(f, "ChartNS").ChartGroups.Group0.ChartData.SeriesList.Count);
                // Cancel to "accept the changes?" stays on the tab with the changes still pending.
                using (ExportTests.Dialoghi d = new ExportTests.Dialoghi { Risposta = DialogResult.Cancel })
                    Scheda(f, 3);
                // Cancelling leaves the selection tab (index 2) shown and Modifica still true.
                Assert.Equal(2, Campo<C1.Win.Command.C1DockingTab>(f, "DockTabGlobale").SelectedIndex);
                Assert.True(Campo<bool>(f, "Modifica"));
                // Apply accepts the selection, so the next tab change asks nothing.
                Clic(f, "inputButtonApplicaTabSelezione_Click");

                // The spectral tab computes the H/V it finds missing.
                Scheda(f, 3);
                // f0 must fall around the 2 Hz resonance of the horizontals.
                Assert.InRange(f.Buffer.f0, 1.85, 2.2);
                Assert.True(f.Buffer.MaxHV > 4);
                Assert.Equal(3, Campo<Chart2D>(f, "ChartHV").ChartGroups.Group0.ChartData.SeriesList.Count);
                Assert.Contains(f.Buffer.f0.ToString(), Campo<C1.Win.InputPanel.InputGroupHeader>(f, "inputGroupHeader15").Text);

                Chiama(f, "AggiornaTabHV");
                Assert.Equal("Affidabilità curva H/V - VERIFICATA", Campo<C1.Win.InputPanel.InputGroupHeader>(f, "inputGroupHeader10").Text);
            }
        }
        static void Uguali(double[] atteso, double[] reale)
        {
            Assert.Equal(atteso.Length, reale.Length);
            // The values are compared to 9 decimal places.
            for (int i = 0; i < atteso.Length; i++) Assert.Equal(atteso[i], reale[i], 9);
        }

        [Fact]
        public void EscludiRimuoviAggiungi_CambianoFinestreEHV()
        {
            using (FMain f = Programma())
            {
                Clic(f, "inputButtonSelezioneAutomatica_Click");
                double[] tutte = HV(f);

                // The third window unticked and the spectra recomputed: the H/V leaves it out.
                f.EscludiIncludiFinestra(2);
                Clic(f, "inputButtonTabSpettraleAggiornaFrequenze_Click");
                double[] senza = HV(f);
                // Sample 20 of the H/V changes once the window is left out.
                Assert.NotEqual(tutte[20], senza[20]);
                // The second toggle includes the window again before it is removed.
                f.EscludiIncludiFinestra(2);

                // Removed instead (row 3, then the button): one window less, the same H/V.
                Griglia(f, "flexGridControlHostSelezioneManuale1").Row = 3;
                Clic(f, "inputButtonRimuovi_Click");
                Assert.Equal(13, f.Buffer._Windows.Length);
                Assert.DoesNotContain(f.Buffer._Windows, w => w.TempoIniziale == 40);
                Uguali(senza, HV(f));

                // Added back by its start time: in its place again, and the H/V of all windows.
                f.AggiungiFinestra(40);
                Assert.Equal(14, f.Buffer._Windows.Length);
                Assert.Equal(40, f.Buffer._Windows[2].TempoIniziale);
                Uguali(tutte, HV(f));

                // Delete on a trace chart removes the window of the selected row.
                Griglia(f, "flexGridControlHostSelezioneManuale1").Row = 1;
                // The handler returns true when the focused chart's handle belongs to a trace
                // chart. Row 1 is the window at 0 s, so the next window, at 20 s, becomes the
                // first.
                Assert.True((bool)Chiama(f, "CancellaFinestraSeGraficoConFocus", Campo<Chart2D>(f, "ChartNS").Handle));
                Assert.Equal(13, f.Buffer._Windows.Length);
                Assert.Equal(20, f.Buffer._Windows[0].TempoIniziale);
            }
        }

        [Fact]
        public void RimuoviSenzaRigaScelta_LasciaLeFinestre()
        {
            using (FMain f = Programma())
            {
                Clic(f, "inputButtonSelezioneAutomatica_Click");
                // The grid was refilled: no row is selected.
                Assert.True(Griglia(f, "flexGridControlHostSelezioneManuale1").RowSel < 1);
                Clic(f, "inputButtonRimuovi_Click");
                Assert.Equal(14, f.Buffer._Windows.Length);
                Assert.True(Campo<Control>(f, "c1InputPanel2").Enabled);
            }
        }

        [Fact]
        public void FinestraAggiuntaFraLeAltre_LisciataColCoefficienteDiKonno()
        {
            using (FMain f = Programma())
            {
                Clic(f, "inputButtonSelezioneAutomatica_Click");
                Griglia(f, "flexGridControlHostSelezioneManuale1").Row = 3;
                Clic(f, "inputButtonRimuovi_Click");
                f.Buffer.StatoOggetto.TipoLisciamento = eTipoLisciamento.Konno_Ohmachi;
                // Both the buffer's state and the static delegate are set to Konno-Ohmachi before
                // the delegate is wrapped.
                cPulizia.ImpostaLisciamento(eTipoLisciamento.Konno_Ohmachi);
                TipoLisciamento konno = cPulizia.Lisciamento;
                var coefficienti = new System.Collections.Generic.List<double>();
                // The wrapper records each call's coefficient k and passes the call on to the
                // Konno-Ohmachi function.
                cPulizia.Lisciamento = (ref sTraccia t, double l, double fmax, double fmin, double df, double k, double tap) =>
                {
                    coefficienti.Add(k);
                    return konno(ref t, l, fmax, fmin, df, k, tap);
                };
                try
                {
                    f.AggiungiFinestra(40);
                }
                finally
                {
                    // Sets the static delegate to triangular smoothing, whether or not the
                    // addition threw.
                    cPulizia.ImpostaLisciamento(eTipoLisciamento.Triangolare);
                }
                Assert.Equal(14, f.Buffer._Windows.Length);
                Assert.NotEmpty(coefficienti);
                // Each smoothing call made while adding the window used the buffer's CoeffKonno.
                Assert.All(coefficienti, k => Assert.Equal(f.Buffer.StatoOggetto.CoeffKonno, k));
            }
        }

        [Fact]
        public void NessunaFinestraScelta_SpettriRicalcolatiSenzaErrore()
        {
            using (FMain f = Programma())
            {
                Clic(f, "inputButtonSelezioneAutomatica_Click");
                // Each window is toggled once after automatic selection, so every window is
                // excluded.
                for (int i = 0; i < f.Buffer._Windows.Length; i++) f.EscludiIncludiFinestra(i);
                Clic(f, "inputButtonTabSpettraleAggiornaFrequenze_Click");
                // With no window chosen, the recomputation draws no spectra and throws nothing.
                Assert.Equal(0, Campo<Chart2D>(f, "ChartSpettri").ChartGroups.Group0.ChartData.SeriesList.Count);
            }
        }

        [Fact]
        public void SelezionaFinestra_OltreLUltima_NonEvidenzia()
        {
            using (FMain f = Programma())
            {
                Clic(f, "inputButtonSelezioneAutomatica_Click");
                Chart2D ns = Campo<Chart2D>(f, "ChartNS");
                int serie = ns.ChartGroups.Group0.ChartData.SeriesList.Count;
                // The series count is one past the last window's series, so no window may be
                // highlighted.
                f.SelezionaFinestra(serie);
                for (int i = 1; i < serie; i++) Assert.Equal(1, ns.ChartGroups.Group0.ChartData[i].LineStyle.Thickness);
            }
        }
        [Fact]
        public void ClicSullaMappa_EvidenziaLaStessaFinestraSulleTracce()
        {
            using (FMain f = Programma())
            {
                Clic(f, "inputButtonSelezioneAutomatica_Click");
                Clic(f, "inputButtonApplicaTabSelezione_Click");
                Scheda(f, 3);
                // A click on the stationarity map inside the fourth window (60-80 s).
                Chart3D mappa = Campo<Chart3D>(f, "ChartMappaStazionarieta");
                double x = 0, y = 0;
                // The X value 70/60 is 70 s, the middle of the 60-80 s window.
                mappa.ChartGroups.Group0.ChartData.DataCoordToCoord(70 / 60.0, 0.3, 0, ref x, ref y);
                // The cursor is moved there because the handler gets EventArgs.Empty and reads the
                // point from Cursor.Position.
                Cursor.Position = mappa.PointToScreen(new System.Drawing.Point((int)x, (int)y));
                Clic(f, "ChartMappaStazionarieta_Click");
                // Row 4 of the spectral grid is the fourth window.
                Assert.Equal(4, Griglia(f, "flexGridControlHostSelezioneSpettrale1").Row);
                // Series 0 is the trace, series k the k-th window.
                ChartData2D serie = Campo<Chart2D>(f, "ChartNS").ChartGroups.Group0.ChartData;
                for (int k = 1; k < serie.SeriesList.Count; k++)
                    Assert.Equal(k == 4 ? 4 : 1, serie[k].LineStyle.Thickness);
            }
        }
        [Fact]
        public void MappaDiCalore_OgniRigaAllaSuaFrequenza()
        {
            using (Chart3D mappa = new Chart3D())
            {
                // The maps' Y: log10 of an even frequency step (0.5 Hz + 0.15 Hz k); the peak at 2 Hz.
                double[] y = Enumerable.Range(0, 97).Select(k => Math.Log10(0.5 + 0.15 * k)).ToArray();
                double[,] g = new double[2, y.Length];
                g[0, 10] = g[1, 10] = 1;
                mappa.ChartGroups.Group0.ChartData.SetIrGrid = new Chart3DDataSetIrGrid(new double[] { 0, 1 }, y, g);
                // The heatmap's cells are read from the private _power field of the chart's inner
                // HeatPickChart.
                double[,] celle = (double[,])typeof(HeatPickChart).GetField("_power", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(mappa.Inner);
                // The heatmap spreads its rows evenly from the first Y to the last.
                int riga = (int)Math.Round((Math.Log10(2) - y[0]) / (y[96] - y[0]) * 96);
                Assert.Equal(1, celle[riga, 0]);
                // Row 10 would be the index of the 2 Hz value. It stays empty, because rows follow
                // the Y value and not the data index.
                Assert.Equal(0, celle[10, 0]);
            }
        }
    }
}
