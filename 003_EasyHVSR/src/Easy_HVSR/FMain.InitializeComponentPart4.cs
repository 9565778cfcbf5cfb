/*
 * Finishes the form's designer setup: the remaining H/V side-panel controls and their handlers,
 * the side-panel collapse button, the 8-row chart grid and the chart context menu.
 * InitializeComponentPart4 calls ConfiguraPannelloTraccia once per trace row, so the three trace
 * charts share one layout, one context menu and one set of event handlers. Traduci swaps the
 * form's texts for the current language.
 */
using C1.Win.Ribbon;
using Easy_HVSR.Properties;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using C1.Win.InputPanel;
using System;

namespace Easy_HVSR
{
    public partial class FMain : C1RibbonForm
    {
        /// <summary>
        /// Rest of the H/V panel (SESAME criteria, model, automatic search, results), the side
        /// panel collapse button and the chart area: tableLayoutPanel1 holds 8 rows by 2 columns
        /// (0-2 traces NS, EO, V; 3 spectra; 4 H/V; 5 stationarity and directionality maps;
        /// 6 stratigraphy and velocity profile; 7 site map).
        /// </summary>
        private void InitializeComponentPart4()
        {
            inputLabel17.Name = "inputLabel17";
            inputLabel17.Text = "f0 > 10 / Lw";
            inputImage2.Break = BreakType.None;
            inputImage2.Height = 30;
            inputImage2.Image = Resources.pVer2;
            inputLabel19.Name = "inputLabel19";
            inputLabel19.Text = "nc(f0) > 200";
            inputImage3.Break = BreakType.None;
            inputImage3.Height = 30;
            inputImage3.Image = Resources.pVer3;
            inputLabel21.Name = "inputLabel21";
            inputLabel21.Text = "σA(f) < 2 per 0.5f0 < f < 2f0";
            inputSeparator5.Name = "inputSeparator5";
            inputLabel30.Break = BreakType.None;
            inputLabel30.Name = "inputLabel30";
            inputLabel30.Text = "Curva H/V affidabile:";
            inputLabel31.Name = "inputLabel31";
            inputGroupHeader11.Collapsible = true;
            inputGroupHeader11.Name = "inputGroupHeader11";
            inputGroupHeader11.Text = "Affidabilità picco";
            inputImage4.Break = BreakType.None;
            inputImage4.Height = 30;
            inputImage4.Image = Resources.pVer4;
            inputLabel23.Name = "inputLabel23";
            inputLabel23.Text = "f- in [f0/4, f0]: A(f-) < A0/2";
            inputImage5.Break = BreakType.None;
            inputImage5.Height = 30;
            inputImage5.Image = Resources.pVer5;
            inputLabel25.Name = "inputLabel25";
            inputLabel25.Text = "f+ in [f0, 4f0]: A(f+) < A0/2";
            inputImage6.Break = BreakType.None;
            inputImage6.Height = 30;
            inputImage6.Image = Resources.pVer6;
            inputLabel27.Name = "inputLabel27";
            inputLabel27.Text = "A0 > 2";
            inputImage7.Break = BreakType.None;
            inputImage7.Height = 30;
            inputImage7.Image = Resources.pVer7;
            inputLabel29.Name = "inputLabel29";
            inputLabel29.Text = "fpicco[A(f) ± σA(f)] = f0 ± 5%";
            inputImage8.Break = BreakType.None;
            inputImage8.Height = 30;
            inputImage8.Image = Resources.pVer8;
            inputLabel33.Name = "inputLabel33";
            inputLabel33.Text = "σf < ε(f0)";
            inputImage9.Break = BreakType.None;
            inputImage9.Height = 30;
            inputImage9.Image = Resources.pVer9;
            inputLabel35.Name = "inputLabel35";
            inputLabel35.Text = "σA(f0) < θ(f0)";
            inputSeparator6.Name = "inputSeparator6";
            inputLabel36.Break = BreakType.None;
            inputLabel36.Name = "inputLabel36";
            inputLabel36.Text = "Picco H/V chiaro:";
            inputLabel37.Name = "inputLabel37";
            inputGroupHeader12.Name = "inputGroupHeader12";
            inputGroupHeader12.Text = "Modello H/V";
            inputRadioButtonManuale.Break = BreakType.None;
            inputRadioButtonManuale.Name = "inputRadioButtonManuale";
            inputRadioButtonManuale.Text = "Ricerca manuale";
            inputRadioButtonManuale.CheckedChanged += new EventHandler(inputRadioButtonManuale_CheckedChanged);
            inputRadioButtonAutomatico.Name = "inputRadioButtonAutomatico";
            inputRadioButtonAutomatico.Text = "Ricerca automatica";
            inputRadioButtonAutomatico.CheckedChanged += new EventHandler(inputRadioButtonAutomatico_CheckedChanged);
            inputSeparator7.Name = "inputSeparator7";
            inputLabel20.Name = "inputLabel20";
            inputLabel20.Text = "Strati";
            inputButton7.Break = BreakType.None;
            inputButton7.Image = Resources.Add_32;
            inputButton7.Name = "inputButton7";
            inputButton7.Text = "Aggiungi";
            inputButton7.Click += new EventHandler(inputButton7_Click);
            inputButton8.Break = BreakType.None;
            inputButton8.Image = Resources.Remove_32;
            inputButton8.Name = "inputButton8";
            inputButton8.Text = "Rimuovi";
            inputButton8.Click += new EventHandler(inputButton8_Click);
            inputButtonInserisci.Break = BreakType.None;
            inputButtonInserisci.Name = "inputButtonInserisci";
            inputButtonInserisci.Text = "Inserisci";
            inputButtonInserisci.Click += new EventHandler(inputButtonInserisci_Click);
            inputButtonImporta.Break = BreakType.None;
            inputButtonImporta.Name = "inputButtonImporta";
            inputButtonImporta.Text = "Importa XML";
            inputButtonImporta.Click += new EventHandler(inputButtonImporta_Click);
            inputButton6.Name = "inputButton6";
            inputButton6.Text = "Curva sintetica";
            inputButton6.Click += new EventHandler(inputButton6_Click);
            flexGridControlHostModello1.Name = "flexGridControlHostModello1";
            flexGridControlHostModello1.Width = 360;
            flexGridControlHostModello1.Height = 160;
            flexGridControlHostModello1.MouseDown += new MouseEventHandler(flexGridControlHostModello1_MouseDown);
            inputSeparator9.Name = "inputSeparator9";
            inputLabel38.Break = BreakType.None;
            inputLabel38.Name = "inputLabel38";
            inputLabel38.Text = "Numero di modi";
            inputNumericBoxModi.Break = BreakType.None;
            inputNumericBoxModi.Maximum = new decimal(new int[4] {5,0,0,0});
            inputNumericBoxModi.Minimum = new decimal(new int[4] {1,0,0,0});
            inputNumericBoxModi.Name = "inputNumericBoxModi";
            inputNumericBoxModi.Value = new decimal(new int[4] {1,0,0,0});
            inputNumericBoxModi.Width = 50;
            inputNumericBoxModi.Validated += new EventHandler(inputNumericBoxModi_Validated);
            inputCheckBoxPiuModelli.Name = "inputCheckBoxPiuModelli";
            inputCheckBoxPiuModelli.Text = "Più modelli";
            inputCheckBoxPiuModelli.CheckedChanged += new EventHandler(inputCheckBoxPiuModelli_CheckedChanged);
            flexGridModelliControlHost1.Name = "flexGridModelliControlHost1";
            flexGridModelliControlHost1.Width = 360;
            flexGridModelliControlHost1.Height = 100;
            flexGridModelliControlHost1.MouseDown += new MouseEventHandler(flexGridModelliControlHost1_MouseDown);
            inputButtonMemorizzaModello.Break = BreakType.None;
            inputButtonMemorizzaModello.Image = Resources.Memory_32;
            inputButtonMemorizzaModello.Name = "inputButtonMemorizzaModello";
            inputButtonMemorizzaModello.Text = "Memorizza modello";
            inputButtonMemorizzaModello.Click += new EventHandler(inputButtonMemorizzaModello_Click);
            inputButtonRimuoviModello.Image = Resources.Deletered_32;
            inputButtonRimuoviModello.Name = "inputButtonRimuoviModello";
            inputButtonRimuoviModello.Text = "Rimuovi modello";
            inputButtonRimuoviModello.Click += new EventHandler(inputButtonRimuoviModello_Click);
            inputGroupHeader18.Collapsible = true;
            inputGroupHeader18.Name = "inputGroupHeader18";
            inputGroupHeader18.Text = "Ricerca automatica";
            inputGroupHeader18.Visibility = Visibility.Hidden;
            inputCheckBoxVelCrescenti.Name = "inputCheckBoxVelCrescenti";
            inputCheckBoxVelCrescenti.Text = "Velocità crescenti";
            inputCheckBoxVelCrescenti.Visibility = Visibility.Hidden;
            inputCheckBoxVelCrescenti.CheckedChanged += new EventHandler(inputCheckBoxVelCrescenti_CheckedChanged);
            inputCheckBoxRiproducibile.Name = "inputCheckBoxRiproducibile";
            inputCheckBoxRiproducibile.Text = "Riproducibile";
            inputCheckBoxRiproducibile.CheckedChanged += new EventHandler(inputCheckBoxRiproducibile_CheckedChanged);
            inputLabelStendimento.Break = BreakType.None;
            inputLabelStendimento.Name = "inputLabelStendimento";
            inputLabelStendimento.Text = "Stendimento MASW (m)";
            inputNumericBoxStendimento.DecimalPlaces = 1;
            inputNumericBoxStendimento.Maximum = new decimal(new int[4] {1000,0,0,0});
            inputNumericBoxStendimento.Name = "inputNumericBoxStendimento";
            inputNumericBoxStendimento.Width = 70;
            inputNumericBoxStendimento.Validated += new EventHandler(inputNumericBoxStendimento_Validated);
            inputLabel44.Break = BreakType.None;
            inputLabel44.Name = "inputLabel44";
            inputLabel44.Text = "Misfit:";
            inputLabel44.Visibility = Visibility.Hidden;
            inputLabelMisfit.Name = "inputLabelMisfit";
            inputLabelMisfit.Visibility = Visibility.Hidden;
            inputLabel45.Break = BreakType.None;
            inputLabel45.Name = "inputLabel45";
            inputLabel45.Text = "Numero massimo di iterazioni";
            inputLabel45.Visibility = Visibility.Hidden;
            inputNumericBoxMaxIter.Maximum = new decimal(new int[4] {100000,0,0,0});
            inputNumericBoxMaxIter.Minimum = new decimal(new int[4] {1,0,0,0});
            inputNumericBoxMaxIter.Name = "inputNumericBoxMaxIter";
            inputNumericBoxMaxIter.Value = new decimal(new int[4] {1000,0,0,0});
            inputNumericBoxMaxIter.Visibility = Visibility.Hidden;
            inputNumericBoxMaxIter.Width = 70;
            inputNumericBoxMaxIter.Validated += new EventHandler(inputNumericBoxMaxIter_Validated);
            inputButtonAnalisi.Image = Resources.Refresh_32;
            inputButtonAnalisi.Name = "inputButtonAnalisi";
            inputButtonAnalisi.Text = "Avvia ricerca";
            inputButtonAnalisi.Visibility = Visibility.Hidden;
            inputButtonAnalisi.Click += new EventHandler(inputButtonAnalisi_Click);
            inputGroupHeader17.Name = "inputGroupHeader17";
            inputGroupHeader17.Text = "Risultati";
            inputLabel41.Break = BreakType.None;
            inputLabel41.Name = "inputLabel41";
            inputLabel41.Text = "Massimo H/V:";
            inputLabelMassimoHV.Name = "inputLabelMassimoHV";
            inputLabel42.Break = BreakType.None;
            inputLabel42.Name = "inputLabel42";
            inputLabel42.Text = "Massimo ellitticità:";
            inputLabelMassimoEllitticita.Name = "inputLabelMassimoEllitticita";
            inputLabel47.Break = BreakType.None;
            inputLabel47.Name = "inputLabel47";
            inputLabel47.Text = "Profondità piano di posa (m)";
            inputNumericBoxPianoPosa.Break = BreakType.None;
            inputNumericBoxPianoPosa.DecimalPlaces = 2;
            inputNumericBoxPianoPosa.Maximum = new decimal(new int[4] {100,0,0,0});
            inputNumericBoxPianoPosa.Name = "inputNumericBoxPianoPosa";
            inputNumericBoxPianoPosa.Width = 70;
            inputNumericBoxPianoPosa.ValueChanged += new EventHandler(inputNumericBoxPianoPosa_ValueChanged);
            inputLabel43.Break = BreakType.None;
            inputLabel43.Name = "inputLabel43";
            inputLabel43.Text = "Vs,eq:";
            inputLabelvs30.Break = BreakType.None;
            inputLabelvs30.Name = "inputLabelvs30";
            inputButton1.Name = "inputButton1";
            inputButton1.Text = "Ricalcola Vs,eq";
            inputButton1.Click += new EventHandler(InputButtonRicalcolaVseq_Click);
            //
            // panel1 (hidden at start by Inizializza); the side panel collapse button sits at the
            // left edge of the chart area, so it stays in reach with the side panel collapsed
            //
            ContenitoreSplitGlobale.Panel2.Controls.Add(CollapseButton);
            panel1.Dock = DockStyle.Left;
            panel1.Location = new Point(0, 0);
            panel1.Name = "panel1";
            panel1.Size = new Size(24, 666);
            panel1.TabIndex = 1;
            CollapseButton.Dock = DockStyle.Left;
            CollapseButton.FlatStyle = FlatStyle.Flat;
            CollapseButton.Image = Resources.Hide_Left_32;
            CollapseButton.Location = new Point(0, 0);
            CollapseButton.Name = "CollapseButton";
            CollapseButton.Size = new Size(24, 32);
            CollapseButton.TabIndex = 0;
            toolTip1.SetToolTip(CollapseButton, "Riduci / espandi il pannello dati");
            CollapseButton.Click += new EventHandler(button1_Click);
            //
            // PannelloGrafici, tableLayoutPanel1
            //
            PannelloGrafici.Controls.Add(tableLayoutPanel1);
            PannelloGrafici.Dock = DockStyle.Fill;
            PannelloGrafici.Location = new Point(0, 0);
            PannelloGrafici.Name = "PannelloGrafici";
            PannelloGrafici.Size = new Size(709, 666);
            PannelloGrafici.TabIndex = 0;
            tableLayoutPanel1.BackColor = Color.FromArgb(241, 241, 241);
            tableLayoutPanel1.ColumnCount = 2;
            tableLayoutPanel1.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50F));
            tableLayoutPanel1.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50F));
            tableLayoutPanel1.Controls.Add(panelChartNS, 0, 0);
            tableLayoutPanel1.Controls.Add(panelChartEO, 0, 1);
            tableLayoutPanel1.Controls.Add(panelChartV, 0, 2);
            tableLayoutPanel1.Controls.Add(panel2, 0, 3);
            tableLayoutPanel1.Controls.Add(panel3, 0, 4);
            tableLayoutPanel1.Controls.Add(panel4, 0, 5);
            tableLayoutPanel1.Controls.Add(panel5, 1, 5);
            tableLayoutPanel1.Controls.Add(panelStratigrafia, 0, 6);
            tableLayoutPanel1.Controls.Add(panel6, 1, 6);
            tableLayoutPanel1.Controls.Add(WB, 0, 7);
            tableLayoutPanel1.SetColumnSpan(panelChartNS, 2);
            tableLayoutPanel1.SetColumnSpan(panelChartEO, 2);
            tableLayoutPanel1.SetColumnSpan(panelChartV, 2);
            tableLayoutPanel1.SetColumnSpan(panel2, 2);
            tableLayoutPanel1.SetColumnSpan(panel3, 2);
            tableLayoutPanel1.SetColumnSpan(WB, 2);
            tableLayoutPanel1.Dock = DockStyle.Fill;
            tableLayoutPanel1.Location = new Point(0, 0);
            tableLayoutPanel1.Margin = new Padding(0);
            tableLayoutPanel1.Name = "tableLayoutPanel1";
            tableLayoutPanel1.RowCount = 8;
            for (int i = 0; i < 8; i++)
                tableLayoutPanel1.RowStyles.Add(new RowStyle(SizeType.Percent, 12.5F));
            tableLayoutPanel1.Size = new Size(709, 666);
            tableLayoutPanel1.TabIndex = 0;
            panelStratigrafia.BackColor = Color.White;
            panelStratigrafia.Dock = DockStyle.Fill;
            panelStratigrafia.Margin = new Padding(0);
            panelStratigrafia.Name = "panelStratigrafia";
            panelStratigrafia.TabIndex = 20;
            panelStratigrafia.Click += new EventHandler(panelStratigrafia_Click);
            panelStratigrafia.HelpRequested += new HelpEventHandler(panelStratigrafia_HelpRequested);
            WB.Dock = DockStyle.Fill;
            WB.Margin = new Padding(0);
            WB.Name = "WB";
            WB.TabIndex = 21;
            //
            // Trace charts NS, EO, V with their zoom bars
            //
            ConfiguraPannelloTraccia(panelChartNS, ChartNS, ZoomBarChartNS, "panelChartNS", "ChartNS", "ZoomBarChartNS", 0);
            ConfiguraPannelloTraccia(panelChartEO, ChartEO, ZoomBarChartEO, "panelChartEO", "ChartEO", "ZoomBarChartEO", 1);
            ConfiguraPannelloTraccia(panelChartV, ChartUD, ZoomBarChartV, "panelChartV", "ChartUD", "ZoomBarChartV", 2);
            ChartNS.HelpRequested += new HelpEventHandler(ChartNS_HelpRequested);
            ZoomBarChartNS.MouseUp += new MouseEventHandler(ZoomBarChartNS_MouseUp);
            ZoomBarChartEO.MouseUp += new MouseEventHandler(ZoomBarChartEO_MouseUp);
            //
            // contextMenuStripGrafici: contextMenuStripGrafici_Opening hides Items[0] and Items[1]
            // on the trace charts.
            //
            contextMenuStripGrafici.Items.AddRange(new ToolStripItem[] {
                visualizzaToolStripMenuItem, toolStripMenuItemOpzioniGrafici, leggendaToolStripMenuItem, toolStripSeparator1,
                toolStripMenuItemMassimizza, toolStripMenuItemRipristina, toolStripSeparator2, toolStripMenuItemEsporta, toolStripMenuItemStampa });
            contextMenuStripGrafici.Name = "contextMenuStripGrafici";
            contextMenuStripGrafici.Size = new Size(182, 192);
            contextMenuStripGrafici.Opening += new CancelEventHandler(contextMenuStripGrafici_Opening);
            visualizzaToolStripMenuItem.DropDownItems.AddRange(new ToolStripItem[] { spettroScalaAssolutaDirezionalita, spettroScalaRelativaDirezionalita });
            visualizzaToolStripMenuItem.Name = "visualizzaToolStripMenuItem";
            visualizzaToolStripMenuItem.Text = "Visualizza";
            spettroScalaAssolutaDirezionalita.Name = "spettroScalaAssolutaDirezionalita";
            spettroScalaAssolutaDirezionalita.Text = "Scala assoluta";
            spettroScalaAssolutaDirezionalita.Click += new EventHandler(spettroScalaAssolutaDirezionalita_Click);
            spettroScalaRelativaDirezionalita.Name = "spettroScalaRelativaDirezionalita";
            spettroScalaRelativaDirezionalita.Text = "Scala relativa";
            spettroScalaRelativaDirezionalita.Click += new EventHandler(spettroScalaRelativaDirezionalita_Click);
            toolStripMenuItemOpzioniGrafici.Name = "toolStripMenuItemOpzioniGrafici";
            toolStripMenuItemOpzioniGrafici.Text = "Opzioni...";
            toolStripMenuItemOpzioniGrafici.Click += new EventHandler(toolStripMenuItemOpzioniGrafici_Click);
            leggendaToolStripMenuItem.Name = "leggendaToolStripMenuItem";
            leggendaToolStripMenuItem.Text = "Leggenda";
            leggendaToolStripMenuItem.Click += new EventHandler(leggendaToolStripMenuItem_Click);
            toolStripSeparator1.Name = "toolStripSeparator1";
            toolStripMenuItemMassimizza.Name = "toolStripMenuItemMassimizza";
            toolStripMenuItemMassimizza.Text = "Massimizza";
            toolStripMenuItemMassimizza.Click += new EventHandler(toolStripMenuItemMassimizza_Click);
            toolStripMenuItemRipristina.Name = "toolStripMenuItemRipristina";
            toolStripMenuItemRipristina.Text = "Ripristina";
            toolStripMenuItemRipristina.Visible = false;
            toolStripMenuItemRipristina.Click += new EventHandler(toolStripMenuItemRipristina_Click);
            toolStripSeparator2.Name = "toolStripSeparator2";
            toolStripMenuItemEsporta.Name = "toolStripMenuItemEsporta";
            toolStripMenuItemEsporta.Text = "Esporta...";
            toolStripMenuItemEsporta.Click += new EventHandler(toolStripMenuItemEsporta_Click);
            toolStripMenuItemStampa.Name = "toolStripMenuItemStampa";
            toolStripMenuItemStampa.Text = "Stampa...";
            toolStripMenuItemStampa.Click += new EventHandler(toolStripMenuItemStampa_Click);
        }

        /// <summary>
        /// Texts of the form, its ribbon and its input panels in the current language; the
        /// translation ids that prefix the designer texts are taken off.
        /// </summary>
        private void Traduci()
        {
            Dormeto.Translation.ClassTranslate.Translate().translateForm(this);
        }

        /// <summary>
        /// One trace row: the chart fills the panel and its zoom bar stands at the right; the
        /// chart picks windows (drag) and highlights the window clicked.
        /// </summary>
        private void ConfiguraPannelloTraccia(Panel pannello, Chart2D chart, TrackBar zoom, string nomePannello, string nomeChart, string nomeZoom, int tab)
        {
            pannello.BackColor = Color.FromArgb(241, 241, 241);
            // The zoom bar is added after the chart, and WinForms docks the last-added control
            // first, so the bar claims the right edge and the chart fills what is left.
            pannello.Controls.Add(chart);
            pannello.Controls.Add(zoom);
            pannello.Dock = DockStyle.Fill;
            pannello.Margin = new Padding(0);
            pannello.Name = nomePannello;
            // Worked example: NS passes tab 0, giving panel 12 and chart 0, while V passes 2,
            // giving panel 14 and chart 2.
            pannello.TabIndex = 12 + tab;
            chart.BackColor = Color.White;
            // All three charts share this menu, so one set of menu handlers serves every trace
            // chart.
            chart.ContextMenuStrip = contextMenuStripGrafici;
            chart.Dock = DockStyle.Fill;
            chart.Font = new Font("Microsoft Sans Serif", 8.25f);
            chart.ForeColor = Color.FromArgb(68, 68, 68);
            chart.Margin = new Padding(0);
            chart.Name = nomeChart;
            chart.TabIndex = tab;
            // These handlers are attached to each trace chart, so each one receives the chart that
            // raised the event as sender.
            chart.Click += new EventHandler(Chart_Click);
            chart.DoubleClick += new EventHandler(Grafici_DoubleClick);
            chart.MouseMove += new MouseEventHandler(ChartRegistrazioni_MouseMove);
            chart.MouseUp += new MouseEventHandler(ChartRegistrazioni_MouseUp);
            zoom.Dock = DockStyle.Right;
            zoom.Maximum = 100;
            zoom.Minimum = 1;
            zoom.Name = nomeZoom;
            zoom.Orientation = Orientation.Vertical;
            zoom.TickStyle = TickStyle.TopLeft;
            // The bar starts at its maximum of 100 within the 1–100 range.
            zoom.Value = 100;
        }
    }
}
