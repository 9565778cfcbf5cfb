/*
 * Builds and refreshes two panels of the form: a chart that overlays measured phase-velocity
 * dispersion points on curves computed from the current layered model, and a box of diagnostic
 * hints about that model. Both the chart and the residual helper turn each layer into thickness, P
 * and S velocity and density arrays, pass them to MaswEngine.RayleighSlowness, read back one
 * slowness block per mode and turn each positive slowness into a velocity as 1/s.
 * RicalcolaSuggerimenti combines misfits, the model's peak frequency, the main impedance contrast
 * and the dispersion residuals, and adds one label for each rule that fires. Both panels are
 * created lazily on first use, so the refresh methods call their initialisers before touching the
 * controls, and visibility is recomputed at the end of each refresh.
 */
#nullable disable
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using C1.Win.SuperTooltip;
using Dormeto.Geophysics;
using Dormeto.Translation;
using HVInversion;

namespace Easy_HVSR
{
    /// <summary>
    /// Grafico di dispersione misurata vs calcolata dal modello, e pannello dei
    /// suggerimenti che guidano l'utente nella revisione del modello.
    /// </summary>
    public partial class FMain
    {
        /// Crea il grafico di dispersione dentro il pannello e lo collega al suo menu
        /// contestuale.
        private void InizializzaGraficoDispersione()
        {
            // The guard makes the method idempotent: AggiornaGraficoDispersione calls it on every
            // refresh, so without it a new chart, menu, panel and Resize handler would be added
            // each time.
            if (ChartDispersione != null) return;

            ChartDispersione = new Chart2D
            {
                Name = "ChartDispersione",
                Dock = DockStyle.Fill,
                BackColor = Color.White
            };

            // The menu reuses the captions and click handlers of the existing menu items, so these
            // entries run the same handlers as those items.
            menuDispersione = new ContextMenuStrip();
            menuDispersione.Items.Add(new ToolStripMenuItem(toolStripMenuItemOpzioniGrafici.Text, null, toolStripMenuItemOpzioniGrafici_Click));
            menuDispersione.Items.Add(new ToolStripSeparator());
            menuDispersione.Items.Add(new ToolStripMenuItem(toolStripMenuItemEsporta.Text, null, toolStripMenuItemEsporta_Click));
            menuDispersione.Items.Add(new ToolStripMenuItem(toolStripMenuItemStampa.Text, null, toolStripMenuItemStampa_Click));
            ChartDispersione.ContextMenuStrip = menuDispersione;

            // Docked to the bottom and hidden until AggiornaVisibilitaGraficoDispersione decides
            // that the dispersion data are usable.
            panelDispersione = new Panel
            {
                Name = "panelDispersione",
                Dock = DockStyle.Bottom,
                BackColor = Color.FromArgb(241, 241, 241),
                Height = 240,
                Visible = false
            };
            panelDispersione.Controls.Add(ChartDispersione);
            PannelloGrafici.Controls.Add(panelDispersione);
            // WinForms docks controls from the back of the z-order first, so sending the panel to
            // the back lets it take the bottom strip before any Fill-docked controls of
            // PannelloGrafici lay out in the remaining space.
            panelDispersione.SendToBack();
            // The height is kept at 34% of the host panel with a floor of 160 px, and only while
            // the panel is visible: a 600 px host gives 204 px, and a 400 px host gives 136 px,
            // which is raised to 160.
            PannelloGrafici.Resize += (s, e) =>
            {
                if (panelDispersione != null && panelDispersione.Visible)
                {
                    panelDispersione.Height = Math.Max(160, (int)(PannelloGrafici.Height * 0.34));
                }
            };
        }

        /// Il pannello di dispersione compare solo se la dispersione misurata e'
        /// effettivamente in uso: senza di lei il riquadro sarebbe vuoto.
        private void AggiornaVisibilitaGraficoDispersione()
        {
            if (panelDispersione == null) return;

            // All conditions must hold: the H/V tab is selected, dispersion is enabled and holds
            // data, and the model has at least one layer. These are the same data checks as in
            // AggiornaGraficoDispersione, plus the tab test.
            bool mostra = DockTabGlobale.SelectedTab != null
                          && DockTabGlobale.SelectedTab.Name == "DockTabHV"
                          && UsaDispersioneMasw
                          && DispersioneMasw != null
                          && !DispersioneMasw.Vuota
                          && Buffer != null
                          && Buffer.Stratigrafia != null
                          && Buffer.Stratigrafia.Strati != null
                          && Buffer.Stratigrafia.Strati.Length > 0;

            panelDispersione.Visible = mostra;
            if (mostra)
            {
                // The height is applied again when the panel is shown, because the Resize handler
                // skips a hidden panel and its size may be stale.
                panelDispersione.Height = Math.Max(160, (int)(PannelloGrafici.Height * 0.34));
            }
        }

        /// Ridisegna il grafico di dispersione: punti misurati e curve calcolate.
        /// Le curve calcolate vengono ottenute invocando l'equazione di Rayleigh
        /// direttamente sul modello corrente (Dormeto.Geophysics.MaswEngine), cosi'
        /// il confronto e' con il modello aggiornato e non con una stima precedente.
        private void AggiornaGraficoDispersione()
        {
            // Without usable data the panel is hidden and the chart is left untouched; the chart
            // is created only once there is something to draw.
            if (!UsaDispersioneMasw || DispersioneMasw == null || DispersioneMasw.Vuota
                || Buffer == null || Buffer.Stratigrafia == null
                || Buffer.Stratigrafia.Strati == null || Buffer.Stratigrafia.Strati.Length == 0)
            {
                if (panelDispersione != null) panelDispersione.Visible = false;
                return;
            }

            InizializzaGraficoDispersione();

            Chart2D chart = ChartDispersione;
            // Old series are cleared first, so every refresh rebuilds the plot from scratch; the
            // axis titles are set here so that they follow the current language.
            chart.ChartGroups.Group0.ChartData.SeriesList.Clear();
            chart.ChartArea.AxisX.Title = ClassTranslate.Translate().Lr(5535, "Frequenza [Hz]");
            chart.ChartArea.AxisY.Title = ClassTranslate.Translate().Lr(5536, "Velocita' di fase [m/s]");       //Velocità di fase
            chart.ChartArea.AxisX.GridMinor.Visible = true;

            // Everything from range detection to plotting sits in one try block, so a failure
            // midway keeps the series that were added before it.
            try
            {
                List<PuntoDispersione> punti = DispersioneMasw.Punti;
                // Frequency range of the measured points. With a single distinct frequency, or
                // with no points, fMax <= fMin holds and the method only updates visibility,
                // because an evenly spaced grid needs a non-zero span.
                double fMin = double.MaxValue, fMax = double.MinValue;
                foreach (PuntoDispersione p in punti)
                {
                    if (p.Freq < fMin) fMin = p.Freq;
                    if (p.Freq > fMax) fMax = p.Freq;
                }
                if (fMax <= fMin) { AggiornaVisibilitaGraficoDispersione(); return; }

                // Evenly spaced computing grid from fMin to fMax inclusive: with fMin = 5, fMax =
                // 50 and 10 points, the step is 45/9 = 5 Hz. The solver is given the angular
                // frequencies 2πf.
                int nGriglia = DISP_PUNTI_GRIGLIA;
                double[] freqGriglia = new double[nGriglia];
                double[] omega = new double[nGriglia];
                for (int i = 0; i < nGriglia; i++)
                {
                    freqGriglia[i] = fMin + (fMax - fMin) * i / (nGriglia - 1);
                    omega[i] = 2.0 * Math.PI * freqGriglia[i];
                }

                // Modello 1D corrente: V_R dipendente da Vp/Vs, Vs, rho e Vp.
                int nModiTabella = Math.Max(1, DispersioneMasw.NumeroModi);
                // Layer arrays: thickness as stored, density multiplied by 1000, and vp derived
                // from Vs and the layer's v as Vs / sqrt((1 − 2v) / (2(1 − v))). For v = 0.25 the
                // value under the root is 0.5/1.5 = 1/3, so vp ≈ 1.732·Vs. The number of modes
                // requested is the count given by the dispersion data, with a minimum of 1.
                int nLayer = Buffer.Stratigrafia.Strati.Length;
                double[] h = new double[nLayer], vp = new double[nLayer], vs = new double[nLayer], rho = new double[nLayer];
                for (int i = 0; i < nLayer; i++)
                {
                    HVInversion.cLayer sLayer = Buffer.Stratigrafia.Strati[i];
                    h[i] = sLayer.H;
                    vs[i] = sLayer.Vs;
                    vp[i] = sLayer.Vs / Math.Sqrt((1.0 - 2.0 * sLayer.v) / (2.0 * (1.0 - sLayer.v)));
                    rho[i] = sLayer.Rho * 1000.0; // t/m3 -> kg/m3
                }

                // The result is read as nModiTabella consecutive blocks of nGriglia values, so
                // mode m at grid point i sits at index m·nGriglia + i. A value of zero or less is
                // treated as having no solution at that point.
                double[] slowness = MaswEngine.RayleighSlowness(nLayer, h, vp, vs, rho, omega, nModiTabella, false);

                // --- Curve calcolate dal modello ---
                int[] modiTabella = DispersioneMasw.Punti.Select(p => p.Modo).Distinct().OrderBy(m => m).ToArray();
                // Only modes that occur among the measured points are drawn. A computed curve is
                // added only when the mode lies inside the solved table, while the measured
                // symbols for that mode are plotted in either case.
                foreach (int modo in modiTabella)
                {
                    // The double modulo keeps the colour index in range even for a negative mode:
                    // with a table of 4 colours, mode −1 gives (−1 + 4) % 4 = 3.
                    Color col = COLORI_MODI[(modo % COLORI_MODI.Length + COLORI_MODI.Length) % COLORI_MODI.Length];

                    if (modo < nModiTabella)
                    {
                        List<double> curX = new List<double>();
                        List<double> curY = new List<double>();
                        bool primoSeg = true;
                        for (int i = 0; i < nGriglia; i++)
                        {
                            double s = slowness[modo * nGriglia + i];
                            // A slowness of zero or less breaks the curve: the points gathered so
                            // far are flushed as one series and a new one starts, so the line
                            // never bridges a band where the mode has no solution. primoSeg
                            // becomes false once a segment is actually drawn, which keeps a single
                            // legend entry per mode.
                            if (s > 0.0)
                            {
                                curX.Add(freqGriglia[i]);
                                curY.Add(1.0 / s);
                            }
                            else
                            {
                                primoSeg = AggiungiSegmentoDispersione(chart, curX, curY, col, modo, primoSeg);
                                curX = new List<double>();
                                curY = new List<double>();
                            }
                        }
                        // Flushes the last open segment; its return value is not needed because
                        // the mode is finished.
                        AggiungiSegmentoDispersione(chart, curX, curY, col, modo, primoSeg);
                    }

                    // --- Punti misurati ---
                    List<double> pX = new List<double>();
                    // The measured points of this mode are plotted as symbols only, in the mode's
                    // colour and with the shape returned by SimboloModo.
                    List<double> pY = new List<double>();
                    foreach (var p in punti)
                    {
                        if (p.Modo == modo)
                        {
                            pX.Add(p.Freq);
                            pY.Add(p.Vel);
                        }
                    }
                    if (pX.Count > 0)
                    {
                        ChartDataSeries2D serieMis = chart.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
                        serieMis.SymbolStyle.Shape = SimboloModo(modo);
                        serieMis.SymbolStyle.Size = 9;
                        serieMis.SymbolsOnly = true;
                        serieMis.LineStyle.Color = col;
                        serieMis.Label = string.Format(ClassTranslate.Translate().Lr(5537, "Modo {0} (mis.)"), modo);
                        serieMis.X.CopyDataIn(pX.ToArray());
                        serieMis.Y.CopyDataIn(pY.ToArray());
                    }
                }

                chart.Legend.Visible = true;
            }
            catch
            {
                // Dispersione non calcolabile: il grafico resta visibile senza curve.
            }

            // Visibility is recomputed on every path that reaches this point, including after a
            // caught exception.
            AggiornaVisibilitaGraficoDispersione();
        }

        /// Aggiunge un tratto continuo di curva calcolata: solo il primo tratto di
        /// ogni modo compare in legenda. Restituisce false quando il tratto e' stato
        /// disegnato, altrimenti il valore ricevuto.
        private bool AggiungiSegmentoDispersione(Chart2D chart, List<double> x, List<double> y, Color col, int modo, bool primo)
        {
            // A segment with fewer than two points cannot form a line, so it is dropped. The label
            // flag is returned unchanged, so the next drawn segment of the mode still receives the
            // legend label.
            if (x.Count < 2) return primo;
            ChartDataSeries2D serie = chart.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
            serie.SymbolStyle.Shape = SymbolShapeEnum.None;
            serie.LineStyle.Color = col;
            serie.LineStyle.Thickness = 2;
            // The first drawn segment carries the legend label and later segments of the same mode
            // are hidden from the legend, so a mode split into three pieces still shows one entry.
            if (primo)
            {
                serie.Label = string.Format(ClassTranslate.Translate().Lr(5538, "Modo {0} (calc.)"), modo);
            }
            else
            {
                serie.LegendEntry = false;
            }
            serie.X.CopyDataIn(x.ToArray());
            serie.Y.CopyDataIn(y.ToArray());
            return false;
        }

        /// Marcatore distintivo per ogni modo: in bianco e nero le curve solo
        /// misurate restano comunque riconoscibili.
        private static SymbolShapeEnum SimboloModo(int modo)
        {
            // The double modulo maps any mode, negative ones included, to 0–3. The four shapes
            // repeat, so mode 4 gets the same Dot as mode 0.
            switch ((modo % 4 + 4) % 4)
            {
                case 0: return SymbolShapeEnum.Dot;
                case 1: return SymbolShapeEnum.Box;
                case 2: return SymbolShapeEnum.Triangle;
                default: return SymbolShapeEnum.Diamond;
            }
        }

        /// Esporta il grafico di dispersione.
        private bool EsportaGraficoDispersione()
        {
            // There is nothing to export when the chart was never built or has no series; the user
            // is told, and false is returned.
            if (ChartDispersione == null || ChartDispersione.ChartGroups.Group0.ChartData.SeriesList.Count == 0)
            {
                FinestraMessaggi.cMessageBox.ShowForm(
                    ClassTranslate.Translate().Lr(5539, "La dispersione non e' ancora stata elaborata."),
                    ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
                return false;
            }

            // Sets the file name proposed in the dialog. The method also returns false when the
            // user cancels; otherwise it returns the result of the shared EsportaGrafico.
            sfdEsportazioneGrafica.FileName = "Dispersione";
            if (sfdEsportazioneGrafica.ShowDialog() != DialogResult.OK) return false;
            return EsportaGrafico(ChartDispersione, sfdEsportazioneGrafica.FileName);
        }

        /// Crea il riquadro dei suggerimenti, ancorato in basso nella scheda H/V.
        private void InizializzaSuggerimenti()
        {
            // A top-down flow without wrapping stacks one hint per row, and AutoScroll adds
            // scrolling when the hints overflow the 118 px box.
            flpSuggerimenti = new FlowLayoutPanel
            {
                Dock = DockStyle.Fill,
                FlowDirection = FlowDirection.TopDown,
                WrapContents = false,
                AutoScroll = true,
                BackColor = Color.FromArgb(252, 251, 245)
            };
            // La scorrevolezza orizzontale resterebbe attiva e l'ultima riga scomparirebbe sotto di lei.
            flpSuggerimenti.Resize += (s, e) => AdattaLarghezzaSuggerimenti();

            // Hidden until RicalcolaSuggerimenti adds at least one hint.
            grpSuggerimenti = new GroupBox
            {
                Dock = DockStyle.Bottom,
                Height = 118,
                Text = ClassTranslate.Translate().Lr(5533, "Suggerimenti"),
                Padding = new Padding(6, 3, 6, 6),
                Visible = false
            };
            grpSuggerimenti.Controls.Add(flpSuggerimenti);
            DockTabHV.Controls.Add(grpSuggerimenti);
            // As with the dispersion panel, sending the box to the back makes it dock at the
            // bottom edge before any Fill-docked controls of the tab take the remaining space.
            grpSuggerimenti.SendToBack();
        }

        /// <summary>
        /// Caps every hint label at the client width minus the vertical scrollbar and an 8 px
        /// margin, never below 60 px. A MaximumSize height of 0 leaves the height free, so AutoSize
        /// labels wrap onto more lines instead of growing wider.
        /// </summary>
        private void AdattaLarghezzaSuggerimenti()
        {
            if (flpSuggerimenti == null) return;
            int w = Math.Max(60, flpSuggerimenti.Width - SystemInformation.VerticalScrollBarWidth - 8);
            foreach (Control c in flpSuggerimenti.Controls)
            {
                Label lb = c as Label;
                if (lb != null) lb.MaximumSize = new Size(w, 0);
            }
        }

        /// <summary>
        /// Requires flpSuggerimenti to exist, which means InizializzaSuggerimenti has already run.
        /// It uses the same width rule as AdattaLarghezzaSuggerimenti, so a new label wraps at
        /// once. Warnings (avviso true) are drawn in dark orange and plain notes in grey.
        /// </summary>
        private void AggiungiSuggerimento(bool avviso, string testo)
        {
            int w = Math.Max(60, flpSuggerimenti.Width - SystemInformation.VerticalScrollBarWidth - 8);
            Label lb = new Label
            {
                AutoSize = true,
                MaximumSize = new Size(w, 0),
                Text = testo,
                ForeColor = avviso ? Color.FromArgb(176, 96, 0) : Color.FromArgb(70, 70, 70),
                Margin = new Padding(4, 2, 4, 4)
            };
            flpSuggerimenti.Controls.Add(lb);
        }

        /// Ricalcola le diagnosi sul modello corrente. Le soglie sono intenzionalmente
        /// prudenti: si preferisce non segnalare un problema reale piuttosto che
        /// allarmare su configurazioni sensate, perche' un suggerimento falso educa a
        /// ignorarne altri veri.
        private void RicalcolaSuggerimenti()
        {
            if (grpSuggerimenti == null) InizializzaSuggerimenti();
            // Old labels are disposed, not just removed. The list copy lets the loop dispose them
            // without iterating the live collection, and Clear empties whatever remains.
            foreach (Control c in flpSuggerimenti.Controls.OfType<Control>().ToList())
            {
                c.Dispose();
            }
            flpSuggerimenti.Controls.Clear();

            // No layers means no diagnostics: the box is hidden and no check runs.
            if (Buffer == null || Buffer.Stratigrafia == null
                || Buffer.Stratigrafia.Strati == null || Buffer.Stratigrafia.Strati.Length == 0)
            {
                grpSuggerimenti.Visible = false;
                return;
            }

            ClassTranslate t = ClassTranslate.Translate();
            HVInversion.cLayer[] St = Buffer.Stratigrafia.Strati;
            int nLayer = St.Length;
            // The dispersion-based checks run only when dispersion is enabled and holds data.
            bool conDispersione = UsaDispersioneMasw && DispersioneMasw != null && !DispersioneMasw.Vuota;

            // 1) Le curve di dispersione possono richiedere velocita' di fase maggiori
            //    di quanto il semispazio possa riprodurre: l'inversione congiunta non
            //    riuscirebbe mai a soddisfarle entrambe.
            if (conDispersione)
            {
                // vMax is the highest measured phase velocity. It is compared with the Vs upper
                // bound of the last layer, and a bound of zero or less disables the check.
                double vMax = 0.0;
                foreach (PuntoDispersione pd in DispersioneMasw.Punti)
                {
                    if (pd.Vel > vMax) vMax = pd.Vel;
                }
                double ubSemispazio = St[nLayer - 1].getUB(HVInversion.eTipoParametroStrato.Vs);
                if (ubSemispazio > 0.0 && vMax > SUGG_SEMISPAZIO_FRAZIONE * ubSemispazio)
                {
                    AggiungiSuggerimento(true, string.Format(
                        t.Lr(5525, "La dispersione importata richiede velocita' di fase fino a {0:F0} m/s, ma il limite Vs max dell'ultimo strato ({1:F0} m/s) non consente di superare circa {2:F0} m/s. Aumentare Vs max dell'ultimo strato."),
                        vMax, ubSemispazio, SUGG_SEMISPAZIO_FRAZIONE * ubSemispazio));
                }
            }

            // 2) Con un solo contrasto di impedenza le due curve hanno forme poco diverse:
            //    quando c'e' la dispersione, il numero di strati e' quasi sempre la causa
            //    dell'impossibilita' di soddisfarle entrambe.
            if (conDispersione && nLayer < 4)
            {
                // The threshold is fewer than 4 layers, while the message suggests 5–6.
                AggiungiSuggerimento(false, string.Format(
                    t.Lr(5526, "Il modello ha {0} strati: con l'inversione congiunta puo' non essere sufficiente a soddisfare entrambe le curve. Provare con 5-6 strati."), nLayer));
            }

            // 3) Conflitto fra le due curve: misfit relativo normalizzato grande su una
            //    e contenuto sull'altra, nello stesso stato del modello.
            double misfitHV = MisfitEllitticitaCorrente();
            // Both misfits use −1 to mean "not available", so the comparison runs only when both
            // were computed and are positive.
            double misfitDisp = conDispersione ? MisfitDispersione() : -1.0;
            if (conDispersione && misfitHV > 0.0 && misfitDisp > 0.0)
            {
                string nomeH = t.Lr(5531, "H/V");
                string nomeD = t.Lr(5532, "dispersione");
                string modello = t.Lr(5527, "Il modello riproduce bene la curva {0} ma non la curva {1}. Se aumentando gli strati e allargando i limiti di ricerca il conflitto resta, la causa puo' essere nei dati: prove eseguite in punti diversi, oppure un modo attribuito in modo errato nel picking MASW.");
                // A factor of two decides which curve is poorly fitted. With misfitHV = 0.05 and
                // misfitDisp = 0.12, the dispersion misfit exceeds 0.10, so the message says H/V
                // is reproduced and dispersion is not. The arguments swap for the opposite case,
                // and misfits within a factor of two of each other produce no hint.
                if (misfitDisp > 2.0 * misfitHV)
                {
                    AggiungiSuggerimento(true, string.Format(modello, nomeH, nomeD));
                }
                else if (misfitHV > 2.0 * misfitDisp)
                {
                    AggiungiSuggerimento(true, string.Format(modello, nomeD, nomeH));
                }
            }

            // 4) Una parte rilevante dei punti di dispersione non e' stata utilizzata.
            if (conDispersione && DispersioneMasw.Punti.Count > 0 &&
                PuntiDispersioneUsati < 0.9 * DispersioneMasw.Punti.Count)
            {
                // PuntiDispersioneUsati is compared with 90% of the measured points: with 40
                // points, 35 used is below 36 and triggers the warning.
                AggiungiSuggerimento(true, string.Format(
                    t.Lr(5528, "Solo {0} dei {1} punti di dispersione sono stati utilizzati: per i restanti il modo indicato non esiste alle frequenze richieste. Verificare l'attribuzione dei modi nel picking."),
                    PuntiDispersioneUsati, DispersioneMasw.Punti.Count));
            }

            // 5) Picco ellitticita' fuori dalla tolleranza (15% di f0).
            double f0 = Buffer.f0;
            // fPicco is −1 when no theoretical curve exists, so the check needs both frequencies
            // to be positive. With f0 = 2.0 Hz and a peak at 2.4 Hz, the relative deviation is
            // 0.4/2.0 = 0.2.
            double fPicco = FrequenzaMassimoEllitticita();
            if (f0 > 0 && fPicco > 0 && Math.Abs(fPicco - f0) / f0 > SUGG_TOLLERANZA_F0)
            {
                AggiungiSuggerimento(true, string.Format(
                    t.Lr(5529, "La frequenza di picco dell'ellitticita' ({0:F1} Hz) si discosta di oltre il 15% da quella misurata ({1:F1} Hz): il modello non riproduce la risonanza del sito."),
                    fPicco, f0));
            }

            // 6) Parametri liberi esauriti: la ricerca non ha spazio per migliorare.
            int nLiberi = 0;
            // A parameter counts as free when getVincolo returns false. Thickness, Vs, Vp and
            // density are counted over all layers, so a 3-layer model has up to 12 free
            // parameters, and the note fires at 2 or fewer.
            foreach (HVInversion.eTipoParametroStrato tp in new[]
            {
                HVInversion.eTipoParametroStrato.spessore, HVInversion.eTipoParametroStrato.Vs,
                HVInversion.eTipoParametroStrato.Vp, HVInversion.eTipoParametroStrato.Rho
            })
            {
                for (int i = 0; i < nLayer; i++)
                {
                    if (!St[i].getVincolo(tp)) nLiberi++;
                }
            }
            if (nLiberi <= 2)
            {
                AggiungiSuggerimento(false, string.Format(
                    t.Lr(5530, "Il modello ha solo {0} parametri liberi: la ricerca ha pochi gradi di liberta'. Sbloccare qualche spessore o velocita', o allargare i limiti di ricerca."), nLiberi));
            }

            // 7) Limiti colpiti: un estremo di Vs o spessore coincidente col limite impostato
            //    segnala che la ricerca uscirebbe dall'intervallo se potesse.
            foreach (HVInversion.eTipoParametroStrato tp in new[] { HVInversion.eTipoParametroStrato.Vs, HVInversion.eTipoParametroStrato.spessore })
            {
                // Only free parameters are tested. A side counts as hit when the value lies within
                // SUGG_LIMITE_FRAZIONE of that bound, measured relative to the bound itself. A
                // bound of zero or less disables that side, and when both sides are hit the lower
                // one is reported. Layers are numbered from 1 in the text; Vs is shown with no
                // decimals and thickness with two.
                for (int i = 0; i < nLayer; i++)
                {
                    if (St[i].getVincolo(tp)) continue;
                    double val = St[i].getParametro(tp);
                    double lb = St[i].getLB(tp);
                    double ub = St[i].getUB(tp);
                    bool urtaLB = (lb > 0.0) && (val - lb <= SUGG_LIMITE_FRAZIONE * lb);
                    bool urtaUB = (ub > 0.0) && (ub - val <= SUGG_LIMITE_FRAZIONE * ub);
                    if (!urtaLB && !urtaUB) continue;
                    bool estLB = urtaLB;
                    string nomeP = (tp == HVInversion.eTipoParametroStrato.Vs) ? t.Lr(5546, "Vs") : t.Lr(5547, "spessore");
                    string estr = estLB ? t.Lr(5548, "minimo") : t.Lr(5549, "massimo");
                    double limite = estLB ? lb : ub;
                    string zVal = (tp == HVInversion.eTipoParametroStrato.Vs) ? val.ToString("F0") + " m/s" : val.ToString("F2") + " m";
                    string zLim = (tp == HVInversion.eTipoParametroStrato.Vs) ? limite.ToString("F0") + " m/s" : limite.ToString("F2") + " m";
                    AggiungiSuggerimento(true, string.Format(
                        t.Lr(5540, "Lo strato {0} ha {1} = {2} che coincide con il limite {3} impostato ({4}): la ricerca vorrebbe uscire da quell'intervallo. Allargare il limite per capire dove si fermerebbe davvero."),
                        i + 1, nomeP, zVal, estr, zLim));
                }
            }

            // 8) Ellitticita' teorica divergente sul picco (contrasto troppo netto)
            int iCont = IndiceContrastoPrincipale(St);
            // Finds the peak of the theoretical ellipticity (first row of _Ellitticita) and the
            // peak of the measured H/V (_HVA, with NaN skipped). Both start from 0, so a missing
            // source leaves its peak at 0.
            double maxTeo = 0.0;
            if (Buffer.Stratigrafia._Ellitticita != null)
            {
                for (int i = 0; i < Buffer.Stratigrafia._Ellitticita.GetLength(1); i++)
                {
                    if (Buffer.Stratigrafia._Ellitticita[0, i] > maxTeo) maxTeo = Buffer.Stratigrafia._Ellitticita[0, i];
                }
            }
            double maxMis = 0.0;
            if (Buffer._HVA != null)
            {
                foreach (double v in Buffer._HVA)
                {
                    if (!double.IsNaN(v) && v > maxMis) maxMis = v;
                }
            }
            // Divergence requires a main contrast and a theoretical peak above five times the
            // measured one: a measured peak of 4 means anything above 20. The layers named in the
            // message are iCont + 1 and iCont + 2, the two 1-based layers on either side of the
            // largest Vs step.
            bool divergente = iCont >= 0 && maxMis > 0.0 && maxTeo > 5.0 * maxMis;
            if (divergente)
            {
                AggiungiSuggerimento(true, string.Format(
                    t.Lr(5541, "L'ellitticita' del modello raggiunge {0:F0}, contro un massimo misurato di {1:F1}. Un contrasto di impedenza molto forte fa divergere l'ellitticita' teorica alla frequenza di risonanza: il confronto con la curva misurata perde significato. Ammorbidire il contrasto fra gli strati {2} e {3}, o inserire uno strato intermedio."),
                    maxTeo, maxMis, iCont + 1, iCont + 2));
            }

            // 8-bis) Campi d'ampiezza troppo diversi fra teorica e misurata: il confronto
            //    e' legittimo solo confrontando le forme, quindi e' meglio avvertire di
            //    come l'inversione interpreta davvero la curva.
            if (!divergente && !xp.NormalizzaEllitticita && maxMis > 0.0 && maxTeo > 0.0)
            {
                // Runs only when the curve is not divergent and xp.NormalizzaEllitticita is false.
                // Peaks that differ by more than a factor of 1.5 in either direction trigger the
                // note: 6 against 3 gives a ratio of 2 and triggers it, while 4 against 3 (1.33)
                // does not.
                double rapporto = maxTeo / maxMis;
                if (rapporto > 1.5 || rapporto < 1.0 / 1.5)
                {
                    AggiungiSuggerimento(false, string.Format(
                        t.Lr(5555, "La curva di ellitticita' e' disegnata in scala reale (massimo {0:F1}) mentre la curva H/V misurata arriva a {1:F1}: sul grafico le due sembrano non seguirsi. L'inversione confronta le due curve normalizzate ciascuna al proprio massimo, cioe' la forma e non l'ampiezza. Attivare 'Normalizza ellitticita'' (menu contestuale del grafico H/V) per vedere il confronto che il calcolo esegue davvero."),
                        maxTeo, maxMis));
                }
            }
            // La risonanza stimata dal contrasto principale (Vs medio / 4H) si confronta
            // con f0 solo se il picco del modello non coincide gia' con quello misurato.
            bool fPiccoCoincide = fPicco > 0 && Math.Abs(fPicco - f0) / f0 <= SUGG_TOLLERANZA_F0;
            // Quarter-wavelength estimate over the layers down to the main contrast. Vs is
            // averaged by travel time, not by thickness: 10 m at 200 m/s plus 10 m at 400 m/s give
            // H1 = 20 m, a travel time of 0.05 + 0.025 = 0.075 s, a mean Vs of about 266.7 m/s and
            // f1 = 266.7 / 80 ≈ 3.3 Hz. Layers with Vs of zero or less add thickness but no travel
            // time.
            if (iCont >= 0 && f0 > 0.0 && !fPiccoCoincide)
            {
                double H1 = 0.0;
                double travTempo = 0.0;
                for (int i = 0; i <= iCont; i++)
                {
                    H1 += St[i].H;
                    if (St[i].Vs > 0.0) travTempo += St[i].H / St[i].Vs;
                }
                if (H1 > 0.0 && travTempo > 0.0)
                {
                    double VsMedio = H1 / travTempo;
                    double f1 = VsMedio / (4.0 * H1);
                    if (Math.Abs(f1 - f0) / f0 > SUGG_TOLLERANZA_GEOMETRIA_F0)
                    {
                        AggiungiSuggerimento(true, string.Format(
                            t.Lr(5542, "Il contrasto principale del modello e' a {0:F1} m e implica una risonanza a circa {1:F1} Hz, contro i {2:F1} Hz misurati. La geometria del modello non e' coerente con la risonanza del sito."),
                            H1, f1, f0));
                    }
                }
            }

            // 9) Residui relativi sui punti di dispersione: un punto solitario molto
            //    discostato e' spesso un picking errato, piu' che un problema del modello.
            if (conDispersione)
            {
                // Needs at least four residuals. Because each outlier also enters the RMS, a lone
                // deviant point among otherwise exact ones has |r| = rms·√n, so it is flagged only
                // when √n > 3, that is, with more than nine points. The outlier frequencies are
                // listed in ascending order with one decimal.
                List<(double freq, double relRes)> res = CalcolaResiduiDispersione();
                if (res.Count >= 4)
                {
                    double rms = Math.Sqrt(res.Average(r => r.relRes * r.relRes));
                    if (rms > 0.0)
                    {
                        var outlier = res.Where(r => Math.Abs(r.relRes) > 3.0 * rms).OrderBy(r => r.freq).ToList();
                        if (outlier.Count > 0)
                        {
                            AggiungiSuggerimento(true, string.Format(
                                t.Lr(5543, "{0} punti di dispersione si discostano molto piu' degli altri (a {1} Hz). Verificare il picking a quelle frequenze: punti isolati agli estremi della banda sono spesso poco affidabili."),
                                outlier.Count, string.Join(", ", outlier.Select(a => a.freq.ToString("F1")))));
                        }
                    }
                }
            }

            // 10) Spessore totale insufficiente rispetto al Vs30
            double spessoreTot = 0.0;
            // The loop stops before the last layer, so the half-space adds no thickness to the
            // sum. With 18 m of layers, the message reports 100·12/30 = 40% from the half-space. A
            // sum of zero, as with a single layer, gives no hint.
            for (int i = 0; i < nLayer - 1; i++)
            {
                spessoreTot += St[i].H;
            }
            if (spessoreTot > 0.0 && spessoreTot < 30.0)
            {
                AggiungiSuggerimento(false, string.Format(
                    t.Lr(5544, "Il modello descrive i primi {0:F1} m: il Vs30 dipende per {1:F0}% dal semispazio. Aggiungere strati fino ad almeno 30 m per una stima piu' controllata."),
                    spessoreTot, 100.0 * (30.0 - spessoreTot) / 30.0));
            }

            // 11) Gradiente di velocita' invertito (strato sotto piu' lento di quello sopra):
            //    fisicamente possibile ma da verificare contro la geologia attesa.
            for (int i = 1; i < nLayer; i++)
            {
                // A drop counts only when it exceeds 10%: 300 → 260 m/s is below 270 and is
                // reported, while 300 → 280 is not. Each slower layer produces its own hint.
                if (St[i - 1].Vs > 0.0 && St[i].Vs < 0.9 * St[i - 1].Vs)
                {
                    AggiungiSuggerimento(false, string.Format(
                        t.Lr(5545, "Lo strato {0} e' piu' lento di quello sopra ({1:F0} -> {2:F0} m/s). E' fisicamente possibile, ma verificare che sia coerente con la geologia attesa."),
                        i + 1, St[i - 1].Vs, St[i].Vs));
                }
            }

            // 12) Punti oltre la portata del picking: lunghezza d'onda troppo grande per lo
            //    stendimento e profondita' indagabile realistica.
            double stend = StendimentoDispersione;
            // The wavelength is Vel / Freq, and points with a frequency of zero or less are
            // skipped. A point beyond twice the spread is warned about individually and kept out
            // of lambdaUtMax, the longest usable wavelength. The depth range shown is λ/3 to λ/2:
            // a 48 m spread whose longest usable λ is 45 m gives 15–22.5 m, and the note appears
            // only when λ/2 stays under 30 m.
            if (conDispersione && stend > 0.0)
            {
                double lambdaUtMax = 0.0;
                foreach (PuntoDispersione pd in DispersioneMasw.Punti)
                {
                    if (pd.Freq <= 0.0) continue;
                    double lambda = pd.Vel / pd.Freq;
                    if (lambda > 2.0 * stend)
                    {
                        AggiungiSuggerimento(true, string.Format(
                            t.Lr(5550, "Il punto a {0:F1} Hz corrisponde a una lunghezza d'onda di {1:F0} m, oltre il doppio dello stendimento ({2:F0} m): e' fuori dalla portata della misura e andrebbe escluso dal picking."),
                            pd.Freq, lambda, stend));
                    }
                    else if (lambda > lambdaUtMax)
                    {
                        lambdaUtMax = lambda;
                    }
                }
                if (lambdaUtMax > 0.0)
                {
                    double prof = lambdaUtMax / 3.0;
                    double profMax = lambdaUtMax / 2.0;
                    if (profMax < 30.0)
                    {
                        AggiungiSuggerimento(false, string.Format(
                            t.Lr(5551, "Con uno stendimento di {0:F0} m la MASW risolve in modo affidabile i primi {1:F0}-{2:F0} m: sotto tale profondita' il profilo e' vincolato principalmente dalla curva H/V."),
                            stend, prof, profMax));
                    }
                }
            }

            // The box is shown only when at least one hint was added.
            grpSuggerimenti.Visible = flpSuggerimenti.Controls.Count > 0;
        }

        /// Misfit RMS relativo fra ellitticita' e curva H/V normalizzate, nello stato corrente.
        private double MisfitEllitticitaCorrente()
        {
            // Returns −1 when either curve is missing. The theoretical row is copied, passed to
            // Normalizza and compared point by point with NormHV over the shorter of the two
            // lengths. Each squared difference is divided by the squared measured value, so
            // measured 0.8 against model 0.6 adds (0.2/0.8)² = 0.0625. Points where teo is zero or
            // NormHV is NaN are skipped, and if none remain the result is −1.
            if (Buffer == null || Buffer.Stratigrafia == null
                || Buffer.Stratigrafia._Ellitticita == null || Buffer.NormHV == null) return -1.0;
            int nf = Buffer.Stratigrafia._Ellitticita.GetLength(1);
            double[] teo = new double[nf];
            for (int i = 0; i < nf; i++) teo[i] = Buffer.Stratigrafia._Ellitticita[0, i];
            double[] normTeo = Normalizza(ref teo);
            double sum = 0.0;
            int n = 0;
            int m = Math.Min(normTeo.Length, Buffer.NormHV.Length);
            for (int i = 0; i < m; i++)
            {
                if (teo[i] == 0.0 || double.IsNaN(Buffer.NormHV[i])) continue;
                sum += Math.Pow(Buffer.NormHV[i] - normTeo[i], 2) / Math.Pow(Buffer.NormHV[i], 2);
                n++;
            }
            if (n == 0) return -1.0;
            return Math.Sqrt(sum / n);
        }

        /// <summary>
        /// Returns the frequency of the highest theoretical ellipticity, rebuilt from its index as
        /// f_min + i·f_delta: with f_min = 0.5 Hz and f_delta = 0.1 Hz, a peak at i = 15 gives 2.0
        /// Hz. The strict comparison keeps the first of several equal maxima, and −1 means there is
        /// no curve.
        /// </summary>
        private double FrequenzaMassimoEllitticita()
        {
            if (Buffer == null || Buffer.Stratigrafia == null || Buffer.Stratigrafia._Ellitticita == null) return -1.0;
            int nf = Buffer.Stratigrafia._Ellitticita.GetLength(1);
            if (nf <= 0) return -1.0;
            double max = Buffer.Stratigrafia._Ellitticita[0, 0];
            double fMax = Buffer.StatoOggetto.f_min;
            for (int i = 1; i < nf; i++)
            {
                if (Buffer.Stratigrafia._Ellitticita[0, i] > max)
                {
                    max = Buffer.Stratigrafia._Ellitticita[0, i];
                    fMax = i * Buffer.StatoOggetto.f_delta + Buffer.StatoOggetto.f_min;
                }
            }
            return fMax;
        }

        /// <summary>
        /// Returns the index of the upper layer of the largest positive Vs increase between
        /// consecutive layers: Vs values of 150, 200 and 600 give steps of 50 and 400, so the
        /// result is 1. Returns −1 when Vs never increases or when there are fewer than two layers.
        /// </summary>
        private static int IndiceContrastoPrincipale(HVInversion.cLayer[] St)
        {
            int iMax = -1;
            double dVsMax = 0.0;
            for (int i = 0; i < St.Length - 1; i++)
            {
                double d = St[i + 1].Vs - St[i].Vs;
                if (d > dVsMax)
                {
                    dVsMax = d;
                    iMax = i;
                }
            }
            return iMax;
        }

        /// Residui relativi della dispersione per ogni punto misurato, risolvendo
        /// l'equazione di Rayleigh sul modello corrente (Dormeto.Geophysics.MaswEngine).
        private List<(double freq, double relRes)> CalcolaResiduiDispersione()
        {
            // Solves only at the distinct measured frequencies, so each point maps straight to a
            // column of the slowness table. The dictionary keys come from the same values as the
            // points, so a column is found for every point.
            List<(double, double)> res = new List<(double, double)>();
            if (DispersioneMasw == null || DispersioneMasw.Vuota
                || Buffer == null || Buffer.Stratigrafia == null || Buffer.Stratigrafia.Strati == null) return res;

            List<PuntoDispersione> pts = DispersioneMasw.Punti;
            double[] freqUniche = pts.Select(p => p.Freq).Distinct().OrderBy(f => f).ToArray();
            Dictionary<double, int> indice = new Dictionary<double, int>();
            for (int i = 0; i < freqUniche.Length; i++) indice[freqUniche[i]] = i;
            int nFreq = freqUniche.Length;
            double[] omega = new double[nFreq];
            for (int i = 0; i < nFreq; i++) omega[i] = 2.0 * Math.PI * freqUniche[i];

            int nModiTabella = Math.Max(1, DispersioneMasw.NumeroModi);
            int nLayer = Buffer.Stratigrafia.Strati.Length;
            double[] h = new double[nLayer], vp = new double[nLayer], vs = new double[nLayer], rho = new double[nLayer];
            // Same layer conversion as in the chart: density is multiplied by 1000 and vp is
            // derived from Vs and v.
            for (int i = 0; i < nLayer; i++)
            {
                cLayer sLayer = Buffer.Stratigrafia.Strati[i];
                h[i] = sLayer.H;
                vs[i] = sLayer.Vs;
                vp[i] = sLayer.Vs / Math.Sqrt((1.0 - 2.0 * sLayer.v) / (2.0 * (1.0 - sLayer.v)));
                rho[i] = sLayer.Rho * 1000.0;
            }

            double[] slowness;
            try
            {
                // A solver exception yields an empty list, which RicalcolaSuggerimenti treats as
                // too few residuals.
                slowness = MaswEngine.RayleighSlowness(nLayer, h, vp, vs, rho, omega, nModiTabella, false);
            }
            catch
            {
                return res;
            }

            // Points whose mode lies outside the solved table, or that have no solution at their
            // frequency, are left out. The residual is relative to the measurement: a model
            // velocity of 330 m/s against a measured 300 gives +0.1, and a slower model gives a
            // negative value.
            foreach (PuntoDispersione p in pts)
            {
                if (p.Modo >= nModiTabella) continue;
                double s = slowness[p.Modo * nFreq + indice[p.Freq]];
                if (s <= 0.0) continue;
                double vModello = 1.0 / s;
                res.Add((p.Freq, (vModello - p.Vel) / p.Vel));
            }
            return res;
        }
    }
}
