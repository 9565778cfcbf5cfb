/*
 * Keeps the main form's shared tableLayoutPanel1 and its side input panels in step with the tab
 * selected in DockTabGlobale. On a tab change, DockTabGlobale_SelectedIndexChanged first applies
 * that tab's row and column layout (rows 0 to 7, columns 0 and 1) through one of the
 * Configurazione methods. It then calls AggiornaContenutoControlli, which refreshes the tab's
 * content. For the selection, spectral and HV tabs, that refresh also computes missing results on
 * Buffer and, after an interrupted run, restores Buffer from its saved copy. Every layout change
 * is wrapped in WM_SETREDRAW off and on followed by Refresh, so the panel repaints once. The
 * resize handlers split grid widths evenly among columns.
 */
using HVInversion;
using System;
using System.Windows.Forms;

namespace Easy_HVSR
{
    public partial class FMain : C1.Win.Ribbon.C1RibbonForm // CLASSE PER GESTIONE TUTTI I COMANDI ASSOCIATI ALLA FORM PRINCIPALE
    {
        /// <summary>
        /// Dispatches on DockTabGlobale.SelectedIndex 0 to 4; any other index only runs the two
        /// calls at the end. Rigenera reaches AggiornaGraficiTracce on tab 1 and AggiungiSelezione
        /// on tab 2, while tab 2 always passes false to AggiornaGraficiTracce. Each branch disables
        /// its input panel while it works and re-enables it at the end.
        /// </summary>
        public void AggiornaContenutoControlli(bool Rigenera = true)
        {
            // The panel for tab 0 is re-enabled only when CambioTabViaCodice is false, so after a
            // tab change made from code it stays disabled.
            if (DockTabGlobale.SelectedIndex == 0)
            {
                c1InputPanel5.Enabled = false;
                // WM_SETREDRAW 0 suspends painting of the panel while it is rebuilt. Turning
                // redraw back on does not repaint by itself, which is why Refresh follows.
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);
                AggiornaTabGenerale();
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
                tableLayoutPanel1.Refresh();
                if (!CambioTabViaCodice)
                    c1InputPanel5.Enabled = true;
            }
            else if (DockTabGlobale.SelectedIndex == 1)
            {
                c1InputPanel1.Enabled = false;
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);
                AggiornaTabTracce();
                AggiornaGraficiTracce(Rigenera);
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
                tableLayoutPanel1.Refresh();
                c1InputPanel1.Enabled = true;
            }
            else if (DockTabGlobale.SelectedIndex == 2)
            {
                c1InputPanel2.Enabled = false;
                AggiornaTabSelezione();
                // Selezione spettrale
                if (Buffer._Windows != null)
                {
                    SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);

                    // Spectra are computed only when none exist yet. The frequency limits, step
                    // and smoothing come from Buffer.StatoOggetto, and ImpostaInterruzioneHV runs
                    // first.
                    if (Buffer._Spettri == null)
                    {
                        ImpostaInterruzioneHV();
                        if (!Buffer.AnalisiSpettrale(Buffer.StatoOggetto.f_max, Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta, Buffer.StatoOggetto.Lisciamento, true, true, false))
                        {
                            // An interrupted run with a saved copy replaces Buffer with a clone of
                            // Buffer.buffer, clears its window selection and drops the copy.
                            // Resetting cHV.Interrompi keeps the next run from being treated as
                            // interrupted. A failure without interruption leaves Buffer unchanged,
                            // and the selection tab and command states are refreshed after either
                            // kind of failure.
                            if (cHV.Interrompi && Buffer.buffer != null) // INDICA CHE SONO STATO INTERROTTO
                            {
                                Buffer = Buffer.buffer.Clona();
                                Buffer.AzzeraSelezioneFinestre();
                                Buffer.buffer = null;
                                cHV.Interrompi = false;
                            }
                            AggiornaTabSelezione();
                            AbilitazioneComandi();
                        }
                    }
                    // Reached whether or not the analysis succeeded, so the spectral layout and
                    // charts are drawn from whatever Buffer now holds.
                    ConfigurazioneSelezioneSpettrale();
                    AggiornaGraficiTracce(false);
                    AggiungiSelezione(Rigenera);
                    AggiornaConfigurazioneSpettrale();
                    SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
                    tableLayoutPanel1.Refresh();
                }
                // Selezione semplice
                else
                {
                    SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);
                    ConfigurazioneSelezioneSemplice();
                    AggiornaGraficiTracce(false);
                    SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
                    tableLayoutPanel1.Refresh();
                }
                c1InputPanel2.Enabled = true;
            }
            else if (DockTabGlobale.SelectedIndex == 3)
            {
                c1InputPanel3.Enabled = false;
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);
                // The HV curve is computed only when _HVA is null. After an interrupted run,
                // Buffer is restored from the copy as on tab 2, but here the spectral analysis is
                // cleared instead of the window selection.
                if (Buffer._HVA == null)
                    if (!Buffer.HV())
                        if (cHV.Interrompi && Buffer.buffer != null)
                        {
                            Buffer = Buffer.buffer.Clona();
                            Buffer.AzzeraAnalisiSpettrale();
                            Buffer.buffer = null;
                            cHV.Interrompi = false;
                        }
                AggiornaTabSpettrale();
                AggiornaConfigurazioneSpettrale();
                AggiornaGraficoHV();
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
                tableLayoutPanel1.Refresh();
                c1InputPanel3.Enabled = true;
            }
            else if (DockTabGlobale.SelectedIndex == 4)
            {
                c1InputPanel4.Enabled = false;
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);
                // Same lazy HV computation as tab 3, except that a restore after interruption
                // clears the HV analysis rather than the spectral analysis.
                if (Buffer._HVA == null)
                    if (!Buffer.HV())
                        if (cHV.Interrompi && Buffer.buffer != null)
                        {
                            Buffer = Buffer.buffer.Clona();
                            Buffer.AzzeraAnalisiHV();
                            Buffer.buffer = null;
                            cHV.Interrompi = false;
                        }
                // The checks cover a null stratigraphy, a null layer array and an empty one. Only
                // with at least one layer is the HV layout reapplied and the profile and
                // dispersion charts drawn. ConfigurazioneSpettroHV reads Buffer.Stratigrafia
                // directly, so it relies on this check when called from here.
                if (Buffer.Stratigrafia != null && Buffer.Stratigrafia.Strati != null && Buffer.Stratigrafia.Strati.Length > 0)
                {
                    ConfigurazioneSpettroHV();
                    AggiornaTabHV();
                    AggiornaGraficoHV();
                    AggiornaGraficoProfilo();
                    AggiornaGraficoDispersione();
                }
                else
                {
                    AggiornaTabHV();
                    AggiornaConfigurazioneSpettrale();
                    AggiornaGraficoHV();
                }
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
                tableLayoutPanel1.Refresh();
                // Runs after painting is re-enabled and the panel refreshed, so the stratigraphy
                // chart is drawn outside the suspended block.
                AggiornaGraficoStratigrafia();
                c1InputPanel4.Enabled = true;
            }
            // Runs for every index, including ones no branch above handles.
            AggiornaVisibilitaGraficoDispersione();
            AbilitazioneComandi();
        }

        /// <summary>
        /// A data panel width of exactly 25 counts as collapsed. Expanding restores the width saved
        /// in Configurazione.LarghezzaPannelloDati. Collapsing saves the current splitter distance
        /// before setting 25; reversing those two steps would store 25 and lose the width. On tab 4
        /// the stratigraphy chart is redrawn after either change.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            if (ContenitoreSplitGlobale.Panel1.Width == 25)
            {
                ContenitoreSplitGlobale.SplitterDistance = Configurazione.LarghezzaPannelloDati;
                CollapseButton.Image = Properties.Resources.Hide_Left_32;

                if (DockTabGlobale.SelectedIndex == 4)
                    AggiornaGraficoStratigrafia();
            }
            else
            {
                Configurazione.LarghezzaPannelloDati = ContenitoreSplitGlobale.SplitterDistance;
                ContenitoreSplitGlobale.SplitterDistance = 25;
                CollapseButton.Image = Properties.Resources.Hide_Right_32;

                if (DockTabGlobale.SelectedIndex == 4)
                    AggiornaGraficoStratigrafia();
            }
        }
        private void c1InputPanel1_Resize(object sender, EventArgs e)
        {
            // Text boxes get the panel width minus the label width and a 20 px margin, with a
            // floor of 200. For example, a panel width of 600 and a label width of 120 give 460.
            int Pos = inputLabel1.Width;
            int Larghezza = c1InputPanel1.Width - Pos - 20;
            if (Larghezza < 200) Larghezza = 200;
            InputTextBoxNomeProgetto.Width = Larghezza;
            inputTextBoxLocalita.Width = Larghezza;

            // Grid and separators use the panel width minus 17, with a floor of 250, and the grid
            // height is fixed at 400.
            Larghezza = c1InputPanel1.Width - 17;
            if (Larghezza < 250) Larghezza = 250;
            flexGridControlHostDatiGenerali1.Width = Larghezza;
            inputSeparator1.Width = Larghezza;
            inputSeparator2.Width = Larghezza;
            flexGridControlHostDatiGenerali1.Height = 400;
            inputSeparator8.Width = Larghezza;

            // The button's left padding pushes its content to the right edge. A panel width of 600
            // gives padding 480 and button width 580.
            Larghezza = c1InputPanel1.Width - 20;
            Larghezza = Larghezza - 100;
            inputButtonTracceAccetta.Padding = new Padding(Larghezza, 10, 0, 0);
            inputButtonTracceAccetta.Width = Larghezza + 100;

            // Each column gets the host width divided by the column count, using integer division,
            // so any remainder pixels stay unused. A vertical scrollbar removes 20 / count more; a
            // host width of 583 with 4 columns gives 145, then 140 each. With a horizontal
            // scrollbar, column 0 also loses one pixel per column.
            FlexGridControlHostDatiGenerali Host=flexGridControlHostDatiGenerali1;
            C1.Win.FlexGrid.C1FlexGrid tmp = (C1.Win.FlexGrid.C1FlexGrid)Host.Control;
            Larghezza = Host.Width;
            Larghezza = Larghezza / tmp.Cols.Count;
            if (tmp.ScrollBarsVisible == ScrollBars.Vertical || tmp.ScrollBarsVisible == ScrollBars.Both)
                Larghezza -= 20 / tmp.Cols.Count;
            for (int i = 0; i < tmp.Cols.Count; i++)
                tmp.Cols[i].Width = Larghezza;
            if (tmp.ScrollBarsVisible == ScrollBars.Both || tmp.ScrollBarsVisible == ScrollBars.Horizontal)
                tmp.Cols[0].Width -= tmp.Cols.Count;
        }
        /// <summary>
        /// Side layout for the traces tab: only the first three rows are visible, at 33 % each, and
        /// only the first column is used.
        /// </summary>
        public void ConfigurazioneTracce()
        {
            tableLayoutPanel1.RowStyles[0].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[1].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[2].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[3].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[4].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[5].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[6].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[7].SizeType = SizeType.Percent;

            // Percent rows share the space in proportion to their values, so three rows at 33 (99
            // in total) each take about a third and the zero-height rows are collapsed.
            tableLayoutPanel1.RowStyles[0].Height = 33;
            tableLayoutPanel1.RowStyles[1].Height = 33;
            tableLayoutPanel1.RowStyles[2].Height = 33;
            tableLayoutPanel1.RowStyles[3].Height = 0;
            tableLayoutPanel1.RowStyles[4].Height = 0;
            tableLayoutPanel1.RowStyles[5].Height = 0;
            tableLayoutPanel1.RowStyles[6].Height = 0;
            tableLayoutPanel1.RowStyles[7].Height = 0;

            tableLayoutPanel1.ColumnStyles[0].SizeType = SizeType.Percent;
            tableLayoutPanel1.ColumnStyles[1].SizeType = SizeType.Percent;
            tableLayoutPanel1.ColumnStyles[0].Width = 100;
            tableLayoutPanel1.ColumnStyles[1].Width = 0;
        }

        /// <summary>
        /// Sets the same rows and columns as ConfigurazioneTracce. It does not touch column spans,
        /// so spans set by the spectral layouts stay in place.
        /// </summary>
        public void ConfigurazioneSelezioneSemplice()
        {
            tableLayoutPanel1.RowStyles[0].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[1].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[2].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[3].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[4].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[5].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[6].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[7].SizeType = SizeType.Percent;

            tableLayoutPanel1.RowStyles[0].Height = 33;
            tableLayoutPanel1.RowStyles[1].Height = 33;
            tableLayoutPanel1.RowStyles[2].Height = 33;
            tableLayoutPanel1.RowStyles[3].Height = 0;
            tableLayoutPanel1.RowStyles[4].Height = 0;
            tableLayoutPanel1.RowStyles[5].Height = 0;
            tableLayoutPanel1.RowStyles[6].Height = 0;
            tableLayoutPanel1.RowStyles[7].Height = .0f;

            tableLayoutPanel1.ColumnStyles[0].SizeType = SizeType.Percent;
            tableLayoutPanel1.ColumnStyles[1].SizeType = SizeType.Percent;
            tableLayoutPanel1.ColumnStyles[0].Width = 100;
            tableLayoutPanel1.ColumnStyles[1].Width = 0;
        }

        /// <summary>
        /// Spectral selection layout: three 16 % rows plus rows 3 and 5 at 26 % over two 50 %
        /// columns. Row controls span both columns, so each of positions (0,0) to (0,3) must hold a
        /// control.
        /// </summary>
        public void ConfigurazioneSelezioneSpettrale()
        {
            // IMPOSTAZIONI PER GRAFICO
            ChartSpettri.ChartArea.Location = new System.Drawing.Point(0, 5);

            // tableLayoutPanel1
            tableLayoutPanel1.RowStyles[0].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[1].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[2].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[3].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[4].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[5].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[6].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[7].SizeType = SizeType.Percent;

            // The heights add up to 100: 16 × 3 + 26 × 2. The chart area sits 5 px lower here than
            // in the spectral analysis layout.
            tableLayoutPanel1.RowStyles[0].Height = 16;
            tableLayoutPanel1.RowStyles[1].Height = 16;
            tableLayoutPanel1.RowStyles[2].Height = 16;
            tableLayoutPanel1.RowStyles[3].Height = 26;
            tableLayoutPanel1.RowStyles[4].Height = 0;
            tableLayoutPanel1.RowStyles[5].Height = 26;
            tableLayoutPanel1.RowStyles[6].Height = 0;
            tableLayoutPanel1.RowStyles[7].Height = .0f;

            tableLayoutPanel1.ColumnStyles[0].SizeType = SizeType.Percent;
            tableLayoutPanel1.ColumnStyles[1].SizeType = SizeType.Percent;

            tableLayoutPanel1.ColumnStyles[0].Width = 50;

            tableLayoutPanel1.ColumnStyles[1].Width = 50;
            // GetControlFromPosition takes (column, row), so these calls reach column 0 of rows 0
            // to 3. An empty cell yields null, and SetColumnSpan rejects a null control.
            tableLayoutPanel1.SetColumnSpan(tableLayoutPanel1.GetControlFromPosition(0, 0), 2);
            tableLayoutPanel1.SetColumnSpan(tableLayoutPanel1.GetControlFromPosition(0, 1), 2);
            tableLayoutPanel1.SetColumnSpan(tableLayoutPanel1.GetControlFromPosition(0, 2), 2);
            tableLayoutPanel1.SetColumnSpan(tableLayoutPanel1.GetControlFromPosition(0, 3), 2);
        }

        /// <summary>
        /// Hides rows 0 to 2 and splits the height 30/35/35 among rows 3 to 5. Only rows 3 and 4
        /// are made to span both 50 % columns, so row 5 keeps one cell per column.
        /// </summary>
        public void ConfigurazioneAnalisiSpettrale()
        {
            // IMPOSTAZIONI PER GRAFICO
            ChartSpettri.ChartArea.Location = new System.Drawing.Point(0, 0);

            // tableLayoutPanel1
            tableLayoutPanel1.RowStyles[0].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[1].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[2].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[3].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[4].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[5].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[6].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[7].SizeType = SizeType.Percent;

            tableLayoutPanel1.RowStyles[0].Height = 0;
            tableLayoutPanel1.RowStyles[1].Height = 0;
            tableLayoutPanel1.RowStyles[2].Height = 0;
            tableLayoutPanel1.RowStyles[3].Height = 30;
            tableLayoutPanel1.RowStyles[4].Height = 35;
            tableLayoutPanel1.RowStyles[5].Height = 35;
            tableLayoutPanel1.RowStyles[6].Height = 0;
            tableLayoutPanel1.RowStyles[7].Height = .0f;

            tableLayoutPanel1.ColumnStyles[0].SizeType = SizeType.Percent;
            tableLayoutPanel1.ColumnStyles[1].SizeType = SizeType.Percent;

            tableLayoutPanel1.ColumnStyles[0].Width = 50;
            tableLayoutPanel1.ColumnStyles[1].Width = 50;
            tableLayoutPanel1.SetColumnSpan(tableLayoutPanel1.GetControlFromPosition(0, 3), 2);
            tableLayoutPanel1.SetColumnSpan(tableLayoutPanel1.GetControlFromPosition(0, 4), 2);
        }

        /// <summary>
        /// Requires Buffer.Stratigrafia to be non-null, because Strati is read from it without a
        /// check. The row shares depend on whether any layers exist.
        /// </summary>
        public void ConfigurazioneSpettroHV()
        {
            // tableLayoutPanel1
            tableLayoutPanel1.RowStyles[0].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[1].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[2].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[3].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[4].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[5].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[6].SizeType = SizeType.Percent;
            tableLayoutPanel1.RowStyles[7].SizeType = SizeType.Percent;

            tableLayoutPanel1.RowStyles[0].Height = 0;
            tableLayoutPanel1.RowStyles[1].Height = 0;
            tableLayoutPanel1.RowStyles[2].Height = 0;
            // With layers, rows 3, 4 and 6 get 33, 35 and 65, a total of 133, or about 25 %, 26 %
            // and 49 % of the height. Without layers, rows 4 and 5 get 35 and 33, about 51 % and
            // 49 %.
            tableLayoutPanel1.RowStyles[3].Height = Buffer.Stratigrafia.Strati != null && Buffer.Stratigrafia.Strati.Length > 0 ? 33 : 0;
            tableLayoutPanel1.RowStyles[4].Height = 35;
            tableLayoutPanel1.RowStyles[5].Height = Buffer.Stratigrafia.Strati != null && Buffer.Stratigrafia.Strati.Length > 0 ? 0 : 33;
            tableLayoutPanel1.RowStyles[6].Height = Buffer.Stratigrafia.Strati != null && Buffer.Stratigrafia.Strati.Length>0 ? 65 : 0;
            tableLayoutPanel1.RowStyles[7].Height = 0;

            tableLayoutPanel1.ColumnStyles[0].SizeType = SizeType.Percent;
            tableLayoutPanel1.ColumnStyles[1].SizeType = SizeType.Percent;

            tableLayoutPanel1.ColumnStyles[0].Width = 50;
            tableLayoutPanel1.ColumnStyles[1].Width = 50;
            // Rows 3 and 4 span both columns whichever rows are visible, so column 0 of each must
            // hold a control.
            tableLayoutPanel1.SetColumnSpan(tableLayoutPanel1.GetControlFromPosition(0, 3), 2);
            tableLayoutPanel1.SetColumnSpan(tableLayoutPanel1.GetControlFromPosition(0, 4), 2);
        }

        private void normalizzaEllitticitàToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Only flips the flag on xp. Nothing here redraws, so charts show the change only the
            // next time they are updated.
            xp.NormalizzaEllitticita = !xp.NormalizzaEllitticita;
        }
        /// <summary>
        /// Applies the layout using the tab's Name, then refreshes content through
        /// AggiornaContenutoControlli, which uses the tab index. The wait cursor stays on for both
        /// steps.
        /// </summary>
        private void DockTabGlobale_SelectedIndexChanged(object sender, EventArgs e)
        {
            System.Windows.Forms.Application.UseWaitCursor = true;
            if (DockTabGlobale.SelectedTab.Name == "DockTabGenerale")
            {
                c1InputPanel1.Enabled = false;
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);
                ConfigurazioneDatiGenerali();
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
                tableLayoutPanel1.Refresh();
            }
            else if (DockTabGlobale.SelectedTab.Name == "DockTabTracce")
            {
                c1InputPanel1.Enabled = false;
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);
                ConfigurazioneTracce();
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
                tableLayoutPanel1.Refresh();
            }
            else if (DockTabGlobale.SelectedTab.Name == "DockTabSelezione")
            {
                c1InputPanel2.Enabled = false;
                // Here the spectral layout is chosen from xp.HV (windows, spectra and direction
                // all present), while AggiornaContenutoControlli checks Buffer._Windows for index
                // 2 and applies its own layout afterwards.
                if (xp != null && xp.HV != null && xp.HV._Windows != null && xp.HV._Spettri != null && xp.HV._Direzione != null)
                {
                    SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);
                    ConfigurazioneSelezioneSpettrale();
                    SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
                    tableLayoutPanel1.Refresh();
                }
                else
                {
                    SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);
                    ConfigurazioneSelezioneSemplice();
                    SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
                    tableLayoutPanel1.Refresh();
                }
            }
            else if (DockTabGlobale.SelectedTab.Name == "DockTabSpettrale")
            {
                c1InputPanel3.Enabled = false;
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);
                ConfigurazioneAnalisiSpettrale();
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
                tableLayoutPanel1.Refresh();
            }
            else if (DockTabGlobale.SelectedTab.Name == "DockTabHV")
            {
                c1InputPanel4.Enabled = false;
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);
                // Applied before the content refresh. AggiornaContenutoControlli applies it again
                // for index 4 only when layers exist.
                ConfigurazioneSpettroHV();
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
                tableLayoutPanel1.Refresh();
            }
            // Re-enables the input panel of the tab it refreshes and updates command states.
            AggiornaContenutoControlli();
            System.Windows.Forms.Application.UseWaitCursor = false;
        }
        private void c1InputPanel3_Resize(object sender, EventArgs e)
        {
            // The grid fills the panel minus 20 px. Columns are then split evenly, with a 25 px
            // scrollbar allowance divided among them; 380 px over 4 columns with a vertical bar
            // gives 95 − 6 = 89 each.
            flexGridControlHostSelezioneSpettrale1.Width = c1InputPanel3.Width - 20;

            FlexGridControlHostSelezioneSpettrale Host = flexGridControlHostSelezioneSpettrale1;
            C1.Win.FlexGrid.C1FlexGrid tmp = (C1.Win.FlexGrid.C1FlexGrid)Host.Control;
            int Larghezza = Host.Width;
            Larghezza = Larghezza / tmp.Cols.Count;
            if (tmp.ScrollBarsVisible == ScrollBars.Vertical || tmp.ScrollBarsVisible == ScrollBars.Both)
                Larghezza -= 25 / tmp.Cols.Count;
            for (int i = 0; i < tmp.Cols.Count; i++)
                tmp.Cols[i].Width = Larghezza;
            // With a vertical or both scrollbars, column 0 also loses one pixel per column.
            if (tmp.ScrollBarsVisible == ScrollBars.Both || tmp.ScrollBarsVisible == ScrollBars.Vertical)
                tmp.Cols[0].Width -= tmp.Cols.Count;

            // The refresh button's left padding fills the width left after the apply button, 70 px
            // and a 20 px margin. A 500 px panel with a 100 px apply button gives padding 310 and
            // width 380.
            Larghezza = c1InputPanel3.Width-inputButtonApplicaTabSpettrale.Width-70-20;
            inputButtonTabSpettraleAggiorna.Padding = new Padding(Larghezza, 0, 0, 0);
            inputButtonTabSpettraleAggiorna.Width = 70+Larghezza;
        }
    }
}
