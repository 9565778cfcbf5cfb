/*
 * Manages the main form's chart interactions: maximizing and restoring a chart's cell in the
 * layout table, dragging a selection band across the three trace charts, routing context-menu
 * export and print commands by the source chart, and mapping clicks on charts back to analysis
 * windows. It also checks layer search bounds before starting the automatic stratigraphy search,
 * resets inputs and charts when a project is cleared, and copies general-tab fields to and from
 * xp. Several handlers share form state: SelezioneGrafico arms a window pick that the mouse-move
 * handler draws and the mouse-up handler consumes, and Buffer._Windows supplies the time spans
 * that the click handlers search. Layout changes are bracketed by WM_SETREDRAW off and on,
 * followed by a Refresh.
 */
using C1.Win.Ribbon;
using Dormeto.Geophysics;
using Dormeto.Translation;
using HVInversion;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
namespace Easy_HVSR
{
	public partial class FMain : C1RibbonForm
	{
        /// <summary>
        /// Toggles the chart under the context menu between maximized and normal layout. The
        /// sender's parent must be a ContextMenuStrip whose SourceControl sits inside a cell of
        /// tableLayoutPanel1, because the cell is looked up through SourceControl.Parent.
        /// </summary>
        private void toolStripMenuItemMassimizza_Click(object sender, EventArgs e)
        {
            // Redraw is suspended so the panel does not repaint after each intermediate row or
            // column change; the matching re-enable further down must run, or the panel stays
            // frozen.
            SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0L, 0L);
            ContextMenuStrip contextMenuStrip;
            contextMenuStrip = ((ToolStripDropDownItem)sender).GetCurrentParent() as ContextMenuStrip;
            // A row height of exactly 100 is treated as meaning this chart's row is already
            // maximized, so the click restores the default layout instead of maximizing again.
            if (tableLayoutPanel1.RowStyles[tableLayoutPanel1.GetPositionFromControl(contextMenuStrip.SourceControl.Parent).Row].Height == 100f)
            {
                RipristinaConfigurazione();
            }
            else
            {
                // PrimoPiano receives the row and column of the cell holding the chart's
                // container.
                PrimoPiano(tableLayoutPanel1.GetRow(contextMenuStrip.SourceControl.Parent), tableLayoutPanel1.GetColumn(contextMenuStrip.SourceControl.Parent));
            }
            // Redraw has to be switched back on before Refresh, otherwise the refresh would not
            // paint the new layout.
            SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1L, 0L);
            tableLayoutPanel1.Refresh();
            // Whichever branch ran, the menu afterwards offers Ripristina and hides Massimizza.
            toolStripMenuItemMassimizza.Visible = false;
            toolStripMenuItemRipristina.Visible = true;
            // The second pair of menu items is switched the same way; any exception here is
            // swallowed, so the layout change above stays in place.
            try
            {
                toolStripMenuRipristina2.Visible = true;
                toolStripMenuMassimizza2.Visible = false;
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Restores the default layout and switches both menu pairs back to offer Massimizza. Each
        /// pair is set in its own try block, so a failure on one pair does not skip the other.
        /// </summary>
        private void toolStripMenuItemRipristina_Click(object sender, EventArgs e)
        {
            // The same suspend and resume bracket as in the maximize handler, so the changes made
            // by RipristinaConfigurazione appear in one repaint.
            SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0L, 0L);
            RipristinaConfigurazione();
            SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1L, 0L);
            tableLayoutPanel1.Refresh();
            try
            {
                toolStripMenuItemRipristina.Visible = false;
                toolStripMenuItemMassimizza.Visible = true;
            }
            catch (Exception)
            {
            }
            try
            {
                toolStripMenuRipristina2.Visible = false;
                toolStripMenuMassimizza2.Visible = true;
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// A right button release stores the sender's Name in the context menu's Tag. When a pick
        /// is armed, the release point becomes the input for a new window, whichever button was
        /// released.
        /// </summary>
        private void ChartRegistrazioni_MouseUp(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
                contextMenuStripGrafici.Tag = ((Control)sender).Name;

            // SelezioneGrafico is cleared before AggiungiFinestra runs, so one armed pick adds at
            // most one window.
            if (SelezioneGrafico)
            {
                // The wait cursor and the disabled input panel cover the time AggiungiFinestra
                // takes. Refresh repaints the form before that work starts.
                Application.UseWaitCursor = true;
                c1InputPanel2.Enabled = false;
                SelezioneGrafico = false;
                Refresh();

                double pos = 0, val = 0;

                ((Chart2D)sender).ChartGroups.Group0.CoordToDataCoord(e.Location.X, (double)e.Location.Y, ref pos, ref val);
                // pos is the x data value under the mouse at release; the y value written to val
                // is not used.
                AggiungiFinestra(pos);
                Application.UseWaitCursor = false;
                c1InputPanel2.Enabled = true;
            }
        }

        /// <summary>
        /// While a pick is armed and the left button is held, this draws a band Buffer._LongPeriod
        /// data units wide on ChartNS, ChartEO and ChartUD, starting at the mouse x of the chart
        /// being dragged over.
        /// </summary>
        private void ChartRegistrazioni_MouseMove(object sender, MouseEventArgs e)
        {
            Chart2D chart;
            Size size;
            float x = 0, y = 0;

            if (SelezioneGrafico && Control.MouseButtons == MouseButtons.Left)
            {
                chart = (Chart2D)sender;

                // The band width in pixels is the pixel x of _LongPeriod minus the pixel x of 0.
                // For example, if 0 maps to 50 px and _LongPeriod maps to 250 px, the band is 200
                // px wide.
                chart.ChartGroups.Group0.DataCoordToCoord(Buffer._LongPeriod, 0, ref x, ref y);
                // The height comes from the sender's plot area and is reused for all three charts.
                size = new Size((int)x, chart.ChartArea.PlotArea.Size.Height);

                chart.ChartGroups.Group0.DataCoordToCoord(0, 0, ref x, ref y);
                size.Width -= (int)x;

                //Primo grafico
                chart = ChartNS;
                // Refreshing this chart first repaints its area, replacing the band drawn on the
                // previous mouse move, so that only the current band remains visible.
                chart.Refresh();

                // The left edge uses the mouse x from the sender and the top of this chart's plot
                // area. The point is then converted to screen coordinates because
                // FillReversibleRectangle draws in screen coordinates.
                sel_pi.X = e.Location.X;
                sel_pi.Y = chart.ChartArea.PlotArea.Location.Y;


                chart.ChartGroups.Group0.DataCoordToCoord(0, 0, ref x, ref y);

                sel_pi = chart.PointToScreen(sel_pi);
                sel_rect = new Rectangle(sel_pi, size);

                // The reversible fill inverts the screen pixels in the rectangle using the
                // configured selection colour.
                ControlPaint.FillReversibleRectangle(sel_rect, Configurazione.ColoreInSelezione);

                //Secondo grafico
                chart = ChartEO;
                // The same steps for ChartEO, using the sender's mouse x so that the bands line up
                // across the charts.
                chart.Refresh();

                sel_pi.X = e.Location.X;
                sel_pi.Y = chart.ChartArea.PlotArea.Location.Y;

                chart.ChartGroups.Group0.DataCoordToCoord(0, 0, ref x, ref y);

                sel_pi = chart.PointToScreen(sel_pi);
                sel_rect = new Rectangle(sel_pi, size);

                ControlPaint.FillReversibleRectangle(sel_rect, Configurazione.ColoreInSelezione);

                //Terzo grafico
                chart = ChartUD;
                // The same steps again for ChartUD.
                chart.Refresh();

                sel_pi.X = e.Location.X;
                sel_pi.Y = chart.ChartArea.PlotArea.Location.Y;

                chart.ChartGroups.Group0.DataCoordToCoord(0, 0, ref x, ref y);

                sel_pi = chart.PointToScreen(sel_pi);
                sel_rect = new Rectangle(sel_pi, size);

                ControlPaint.FillReversibleRectangle(sel_rect, Configurazione.ColoreInSelezione);

            }
        }

        /// <summary>
        /// Exports the chart that opened the context menu, chosen by its control Name. A name that
        /// matches none of the listed charts does nothing.
        /// </summary>
        private void toolStripMenuItemEsporta_Click(object sender, EventArgs e)
        {
            ContextMenuStrip cm;
            string ch_name;

            // When FunzioneAbilitata(-1) returns false, the command stops before the menu is read.
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            cm = ((ToolStripDropDownItem)sender).GetCurrentParent() as ContextMenuStrip;
            ch_name = cm.SourceControl.Name;

            // The three trace charts share one export method that takes the trace direction.
            if (ch_name == "ChartNS")
            {
                EsportaGraficoTraccia(HVInversion.eDirezioniTracce.NordSud);
            }
            else if (ch_name == "ChartEO")
            {
                EsportaGraficoTraccia(HVInversion.eDirezioniTracce.EstOvest);
            }
            else if (ch_name == "ChartUD")
            {
                EsportaGraficoTraccia(HVInversion.eDirezioniTracce.UpDown);
            }
            else if (ch_name == "ChartSpettri")
            {
                EsportaGraficoSpettriMedi();
            }
            else if (ch_name == "ChartHV")
            {
                EsportaGraficoSpettroHV();
            }
            else if (ch_name == "ChartMappaStazionarieta")
            {
                EsportaGraficoMappaStazionarieta();
            }
            else if (ch_name == "ChartMappaDirezione")
            {
                EsportaGraficoMappaDirezionalita();
            }
            else if (ch_name == "ChartProfilo")
            {
                EsportaGraficoProfiloVelocita();
            }
            else if (ch_name == "ChartDispersione")
            {
                EsportaGraficoDispersione();
            }
        }

        /// <summary>
        /// Prints the chart that opened the menu, chosen by its exact runtime type. Because the
        /// type is compared with ==, a control whose type is neither exactly Chart2D nor exactly
        /// Chart3D prints nothing.
        /// </summary>
        private void toolStripMenuItemStampa_Click(object sender, EventArgs e)
        {
            ContextMenuStrip cm;
            Type type;

            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            cm = ((ToolStripDropDownItem)sender).GetCurrentParent() as ContextMenuStrip;
            type = cm.SourceControl.GetType();

            if (type == typeof(Chart2D))
            {
                StampaGrafico((Chart2D)cm.SourceControl);
            }
            else if (type == typeof(Chart3D))
            {
                StampaGrafico((Chart3D)cm.SourceControl);
            }
        }

        /// <summary>
        /// Checks every layer's thickness and Vs search bounds before the automatic search starts.
        /// On the first pair of equal or inverted bounds, a message with the 1-based layer number
        /// is shown and the method returns without disabling the panel.
        /// </summary>
        private void inputButtonAnalisi_Click(object sender, EventArgs e)
        {
            int i;
            double min, max;

            //Verifico se tutti i parametri sono compatibili con il vincolo
            for (i = 0; i < Buffer.Stratigrafia.Strati.Length; i++)
            {
                // Bounds are checked only when getVincolo returns false for that parameter;
                // otherwise the parameter is skipped.
                if (!Buffer.Stratigrafia.Strati[i].getVincolo(HVInversion.eTipoParametroStrato.Spessore))
                {
                    min = Buffer.Stratigrafia.Strati[i].getLB(HVInversion.eTipoParametroStrato.Spessore);
                    max = Buffer.Stratigrafia.Strati[i].getUB(HVInversion.eTipoParametroStrato.Spessore);

                    // Example: for index 2 with LB 10 and UB 10, the coincident-bounds message is
                    // shown for layer 3.
                    if (min == max)
                    {
                        FinestraMessaggi.cMessageBox.ShowForm(string.Format(ClassTranslate.Translate().Lr(5199, "I limiti di ricerca dello spessore dello strato {0} sono coincidenti.\nImpossibile procedere."), i + 1), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);

                        return;
                    }
                    else if (min > max)
                    {
                        FinestraMessaggi.cMessageBox.ShowForm(string.Format(ClassTranslate.Translate().Lr(5200, "Per lo strato {0}, il limite di ricerca inferiore dello spessore è maggiore di quello superiore.\nImpossibile procedere"), i + 1), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);

                        return;
                    }
                }

                // Vs gets the same two checks. Thickness is checked first, so a layer that fails
                // both reports only the thickness problem.
                if (!Buffer.Stratigrafia.Strati[i].getVincolo(HVInversion.eTipoParametroStrato.Vs))
                {
                    min = Buffer.Stratigrafia.Strati[i].getLB(HVInversion.eTipoParametroStrato.Vs);
                    max = Buffer.Stratigrafia.Strati[i].getUB(HVInversion.eTipoParametroStrato.Vs);

                    if (min == max)
                    {
                        FinestraMessaggi.cMessageBox.ShowForm(string.Format(ClassTranslate.Translate().Lr(5201, "I limiti di ricerca della velocità delle onde di taglio dello strato {0} sono coincidenti.\nImpossibile procedere."), i + 1), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);

                        return;
                    }
                    else if (min > max)
                    {
                        FinestraMessaggi.cMessageBox.ShowForm(string.Format(ClassTranslate.Translate().Lr(5202, "Per lo strato {0}, il limite di ricerca inferiore per la velocità delle onde di taglio è maggiore di quello superiore.\nImpossibile procedere."), i + 1), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);

                        return;
                    }
                }
            }

            // The panel stays disabled during the search and is enabled again after either
            // outcome.
            c1InputPanel4.Enabled = false;

            // A false result means no suitable stratigraphy was found. In that case only a message
            // is shown and no controls are updated.
            if (!AvviaRicercaAutomaticaStratigrafia())
            {
                FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5203, "Impossibile individuare automaticamente una stratigrafia adeguata."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
            }
            else
            {
                c1InputPanel4.Enabled = false;
                // On success, the controls are updated first. The HV chart is redrawn only when
                // _Ellitticita is not null, and the suggestions are recalculated afterwards.
                AggiornaContenutoControlli(true);
                if (Buffer.Stratigrafia._Ellitticita != null)
                    AggiornaGraficoHV();
                RicalcolaSuggerimenti();
                c1InputPanel4.Enabled = true;
            }

            c1InputPanel4.Enabled = true;
        }

        /// <summary>
        /// Returns the general, processing and analysis tabs to an empty state. Text boxes are
        /// blanked, numeric boxes are set to null, combo boxes go to their first entry, grids are
        /// cut down to their first row, chart data is cleared and the dispersion state is reset.
        /// </summary>
        private void AzzeraTuttaLaGrafica()
        {
            //TAB Generale
            InputTextBoxNomeProgetto.Text = "";
            inputTextBoxLocalita.Text = "";
            inputTextBoxLatitudine.Text = "";
            inputTextBoxLongitudine.Text = "";
            inputTextBoxAltitudine.Text = "";
            inputNumericBoxFrequenzaCampionamento.ValueIsNull = true;
            ((C1.Win.FlexGrid.C1FlexGrid)flexGridControlHostDatiGenerali1.Control).Rows.Count = 1;
            WB.setImage(null);
            //TAB Pre-elaborazione / Elaborazione
            inputNumericBoxLONG.ValueIsNull = true;
            inputNumericBoxOverlap.ValueIsNull = true;
            inputCheckBoxPadding.Checked = false;
            inputNumericBoxSelIniziale.ValueIsNull = true;
            inputNumericBoxSelFinale.ValueIsNull = true;
            ((C1.Win.FlexGrid.C1FlexGrid)flexGridControlHostSelezioneManuale1.Control).Rows.Count = 1;
            inputNumericBoxSHORT.ValueIsNull = true;
            inputNumericBoxSuperiore.ValueIsNull = true;
            inputNumericBoxInferiore.ValueIsNull = true;
            inputNumericBoxFreqMassima.ValueIsNull = true;
            inputNumericBoxFreqMinima.ValueIsNull = true;
            inputNumericBoxFreqPasso.ValueIsNull = true;
            ((C1.Win.FlexGrid.C1FlexGrid)flexGridControlHostSelezioneSpettrale1.Control).Rows.Count = 1;
            inputComboBoxTipoLisciamento.SelectedIndex = 0;
            inputNumericBoxLisciamento.ValueIsNull = true;
            inputNumericBoxKonno.ValueIsNull = true;
            inputComboBoxTipoSomma.SelectedIndex = 0;
            // The peak-frequency header goes back to its bare translated label without a value.
            inputGroupHeader15.Text = ClassTranslate.Translate().Lr(5087, "Frequenza di picco:");
            inputGroupHeader10.Collapsed = true;
            inputGroupHeader11.Collapsed = true;
            //TAB Analisi
            inputCheckBoxPiuModelli.Checked = false;
            ((C1.Win.FlexGrid.C1FlexGrid)flexGridModelliControlHost1.Control).Rows.Count = 1;
            inputRadioButtonManuale.Checked = false;
            inputRadioButtonAutomatico.Checked = false;
            ((C1.Win.FlexGrid.C1FlexGrid)flexGridControlHostModello1.Control).Rows.Count = 1;
            inputGroupHeader18.Collapsed = true;
            inputGroupHeader18.Visibility = C1.Win.InputPanel.Visibility.Hidden;
            inputLabelMassimoHV.Text = "";
            inputLabelMassimoEllitticita.Text = "";
            inputLabelvs30.Text = "";

            //Pulisco i grafici
            if (ChartNS != null && ChartNS.ChartGroups.Group0.ChartData != null && ChartNS.ChartGroups.Group0.ChartData.SeriesList != null)
                ChartNS.ChartGroups.Group0.ChartData.SeriesList.Clear();
            // As with ChartNS, each chart is cleared only when the chart, its ChartData and its
            // SeriesList all exist, so a reset before the charts are filled does not throw.
            if (ChartEO != null && ChartEO.ChartGroups.Group0.ChartData != null && ChartEO.ChartGroups.Group0.ChartData.SeriesList != null)
                ChartEO.ChartGroups.Group0.ChartData.SeriesList.Clear();
            if (ChartUD != null && ChartUD.ChartGroups.Group0.ChartData != null && ChartUD.ChartGroups.Group0.ChartData.SeriesList != null)
                ChartUD.ChartGroups.Group0.ChartData.SeriesList.Clear();
            if (ChartSpettri != null && ChartSpettri.ChartGroups.Group0.ChartData != null && ChartSpettri.ChartGroups.Group0.ChartData.SeriesList != null)
                ChartSpettri.ChartGroups.Group0.ChartData.SeriesList.Clear();
            if (ChartHV != null && ChartHV.ChartGroups.Group0.ChartData != null && ChartHV.ChartGroups.Group0.ChartData.SeriesList != null)
                ChartHV.ChartGroups.Group0.ChartData.SeriesList.Clear();
            // The two map charts keep their data in SetIrGrid rather than in series, so the grid
            // is set to null instead of being cleared.
            if (ChartMappaDirezione != null && ChartMappaDirezione.ChartGroups.Group0.ChartData != null && ChartMappaDirezione.ChartGroups.Group0.ChartData.SetIrGrid != null)
                ChartMappaDirezione.ChartGroups.Group0.ChartData.SetIrGrid = null;
            if (ChartMappaStazionarieta != null && ChartMappaStazionarieta.ChartGroups.Group0.ChartData != null && ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid != null)
                ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid = null;
            if (ChartProfilo != null && ChartProfilo.ChartGroups.Group0.ChartData != null && ChartProfilo.ChartGroups.Group0.ChartData.SeriesList != null)
                ChartProfilo.ChartGroups.Group0.ChartData.SeriesList.Clear();

            //tab stratigrafia
            DispersioneMasw = null;
            // The dispersion data, its flag and its file name are reset before
            // AggiornaStatoDispersione, so the status it shows reflects the cleared values.
            UsaDispersioneMasw = false;
            NomeFileDispersione = "";
            AggiornaStatoDispersione();
            if (panelDispersione != null)
                panelDispersione.Visible = false;
            inputNumericBoxStendimento.ValueIsNull = true;
            // The stratigraphy panel is repainted after the stendimento value has been cleared.
            panelStratigrafia.Refresh();
        }

        private void panelStratigrafia_Click(object sender, EventArgs e)
        {
            AggiornaGraficoStratigrafia();
        }

        /// <summary>
        /// Redraws the stratigraphy only while tab index 4 is selected.
        /// </summary>
        private void FMain_Resize(object sender, EventArgs e)
        {
            if (DockTabGlobale.SelectedIndex == 4)
            {
                AggiornaGraficoStratigrafia();
            }
        }

        /// <summary>
        /// ResizeEnd redraws once more when resizing finishes, again only on tab index 4.
        /// </summary>
        private void FMain_ResizeEnd(object sender, EventArgs e)
        {
            if (DockTabGlobale.SelectedIndex == 4)
            {
                AggiornaGraficoStratigrafia();
            }
        }

        /// <summary>
        /// Installs cHV.InterrompiAnalisi as the Interrompi callback and enables the execution
        /// group and the interrupt button. DoEvents then processes pending messages so the enabled
        /// button repaints and can accept clicks.
        /// </summary>
        private void ImpostaInterruzioneHV()
        {
            Interrompi = (Interruzione)HVInversion.cHV.InterrompiAnalisi;
            rgEsecuzione.Enabled = true;
            rbHomeInterrompi.Enabled = true;
            Application.DoEvents();
        }

        /// <summary>
        /// Adjusts the shared chart menu for the chart that opens it. The first two items are
        /// hidden for the three trace charts, the visualize submenu appears only for the direction
        /// map, and the legend item's visibility and check state are set.
        /// </summary>
        private void contextMenuStripGrafici_Opening(Object sender, CancelEventArgs e)
        {
            var cm = ((ContextMenuStrip)sender);
            var ch_name = cm.SourceControl.Name;

            if (ch_name == "ChartNS" || ch_name == "ChartEO" || ch_name == "ChartUD")
            {
                contextMenuStripGrafici.Items[0].Visible = false;
                contextMenuStripGrafici.Items[1].Visible = false;
            }
            else
            {
                contextMenuStripGrafici.Items[0].Visible = true;
                contextMenuStripGrafici.Items[1].Visible = true;
            }

            if (ch_name == "ChartMappaDirezione")
            {
                visualizzaToolStripMenuItem.Visible = true;
                // Each scale item is checked only when the project's _tipoSpettroDirezione matches
                // that item's value.
                spettroScalaAssolutaDirezionalita.Checked = cProgetto.getIstance()._tipoSpettroDirezione == ETipoSpettroDirezionalita.Assoluto;
                spettroScalaRelativaDirezionalita.Checked = cProgetto.getIstance()._tipoSpettroDirezione == ETipoSpettroDirezionalita.Relativo;
            }
            else
            {
                visualizzaToolStripMenuItem.Visible = false;
            }

            bool is_3d = cm.SourceControl is Chart3D;

            // The legend item is shown only while tab index 3 is selected and the source is not a
            // Chart3D.
            leggendaToolStripMenuItem.Visible = DockTabGlobale.SelectedIndex == 3 && !is_3d;

            Chart2D c2 = cm.SourceControl as Chart2D;

            // A 2D chart reports its own legend visibility; any other chart uses the project's
            // Legend flag.
            if (c2 != null)
            {
                leggendaToolStripMenuItem.Checked = c2.Legend.Visible;
            }
            else
            {
                leggendaToolStripMenuItem.Checked = cProgetto.getIstance().Legend;
            }

            // Every time the menu opens, both map charts' legends are set to the project's Legend
            // flag, whichever chart opened the menu.
            ChartMappaStazionarieta.Legend.Visible = cProgetto.getIstance().Legend;
            ChartMappaDirezione.Legend.Visible = cProgetto.getIstance().Legend;
        }

        /// <summary>
        /// Copies the general-tab fields into xp, captures WB's image and saves. If any field
        /// assignment throws, the method returns false before SalvaStato runs and leaves Modifica
        /// unchanged, while fields assigned before the failure keep their new values.
        /// </summary>
        private bool ConvalidaTabGenerale(bool mess)
        {
            try
            {
                xp.NomeProgetto = InputTextBoxNomeProgetto.Text;
                xp.Localita = inputTextBoxLocalita.Text;
                xp.Latitudine = inputTextBoxLatitudine.Text;
                xp.Longitudine = inputTextBoxLongitudine.Text;
                xp.Altitudine = inputTextBoxAltitudine.Text;
                xp.Committente = inputTextBoxCommittente.Text;
                xp.Cantiere = inputTextBoxCantiere.Text;
                xp.Zona = inputTextBoxZona.Text;
                xp.Operatore = inputTextBoxOperatore.Text;
                xp.Responsabile = inputTextBoxResponsabile.Text;
                xp.Data = inputDatePickerData.Value;

            }
            catch
            {
                return false;
            }

            // If Draw fails, Immagine is set to null rather than the save being aborted.
            try
            {
                xp.Immagine = WB.Draw();
            }
            catch
            {
                xp.Immagine = null;
            }
            xp.WebBrowserContainer = WB.Container;

            // SalvaStato runs only after every field was assigned, and Modifica is cleared only
            // after that.
            xp.SalvaStato();

            Modifica = false;

            return true;
        }

        /// <summary>
        /// Moves the values stored in xp back into the general-tab controls. WB.Container is
        /// replaced only when a stored container exists; if a stored image exists it is shown,
        /// otherwise the web browser is brought to the front and refreshed.
        /// </summary>
        private void AggiornaTabGenerale()
        {
            InputTextBoxNomeProgetto.Text = xp.NomeProgetto;
            inputTextBoxLocalita.Text = xp.Localita;
            inputTextBoxLatitudine.Text = xp.Latitudine;
            inputTextBoxLongitudine.Text = xp.Longitudine;
            inputTextBoxAltitudine.Text = xp.Altitudine;
            inputTextBoxCantiere.Text = xp.Cantiere;
            inputTextBoxCommittente.Text = xp.Committente;
            inputTextBoxOperatore.Text = xp.Operatore;
            inputTextBoxResponsabile.Text = xp.Responsabile;
            inputTextBoxZona.Text = xp.Zona;
            inputDatePickerData.Value = xp.Data;
            if (xp.WebBrowserContainer != null)
            {
                WB.Container = xp.WebBrowserContainer;
            }

            if (xp.Immagine != null)
            {
                WB.setImage(xp.Immagine);
            }
            else
            {
                WB.getWebBrowser().BringToFront();
                WB.getWebBrowser().Refresh();
            }
        }

        /// <summary>
        /// Control width is the panel width minus the label width minus 20, with a minimum of 200.
        /// Rows that have a button beside them lose the button's width plus another 20. Example:
        /// with a panel of 600 and a label of 150 the width is 430, or 330 next to an 80-pixel
        /// button; with a panel of 300 the raw 130 is raised to 200.
        /// </summary>
        private void c1InputPanel5_Resize(object sender, EventArgs e)
        {
            int lab_width;
            int ctrl_width;

            lab_width = inputLabel1.Width;
            ctrl_width = c1InputPanel5.Width - lab_width - 20;
            if (ctrl_width < 200)
                ctrl_width = 200;

            InputTextBoxNomeProgetto.Width = ctrl_width;
            inputTextBoxLocalita.Width = ctrl_width;
            inputTextBoxCommittente.Width = ctrl_width;
            inputTextBoxCantiere.Width = ctrl_width;
            inputTextBoxZona.Width = ctrl_width - inputButtonCercaLocalizzazione.Width - 20;
            inputTextBoxOperatore.Width = ctrl_width;
            inputTextBoxResponsabile.Width = ctrl_width;
            inputDatePickerData.Width = ctrl_width;

            inputTextBoxLongitudine.Width = ctrl_width - inputButtonCercaCoordinate.Width - 20;
            inputTextBoxLatitudine.Width = ctrl_width - inputButtonCercaCoordinate.Width - 20;
            inputTextBoxAltitudine.Width = ctrl_width - inputButtonCercaCoordinate.Width - 20;
        }

        /// <summary>
        /// Draws a vertical line with short arms at both ends on the stationarity map, at the start
        /// time of the window with the given index. It returns without drawing when there are no
        /// windows, the index is out of range, the map is hidden or its grid data is missing.
        /// </summary>
        public void EvidenziaFinestraInMappa(int index)
        {
            if (Buffer == null || Buffer._Windows == null || Buffer._Windows.Length == 0 || index < 0 || index >= Buffer._Windows.Length)
                return;

            if (!ChartMappaStazionarieta.Visible ||
                ChartMappaStazionarieta.ChartGroups.Group0.ChartData == null ||
                ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid == null ||
                ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid.GridData == null)
                return;

            // Graphics from CreateGraphics are not kept by the chart's own painting, so refreshing
            // first erases any marker drawn by an earlier call.
            ChartMappaStazionarieta.Refresh();
            Pen pen = new Pen(Configurazione.ColoreFinestraSelezionata);
            int X1 = 0;
            int Y1 = 0;
            // The map's x axis holds TempoIniziale divided by 60 (the map click handler multiplies
            // by 60 to go back). For example, a start time of 180 is drawn at x 3, with pnt1 at
            // MinY and pnt2 at MaxY.
            ChartMappaStazionarieta.ChartGroups.Group0.ChartData.DataCoordToCoord(Buffer._Windows[index].TempoIniziale / 60.0, ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid.MinY, 0d, ref X1, ref Y1);
            var ch_height = ChartMappaStazionarieta.Height;
            var pnt1 = new Point(X1, Y1);
            // d is one fiftieth of the chart height, using integer division. A height of 400 gives
            // d = 8; with a height under 50, d is 0 and the arms have no length.
            var d = ch_height / 50;
            ChartMappaStazionarieta.ChartGroups.Group0.ChartData.DataCoordToCoord(Buffer._Windows[index].TempoIniziale / 60.0, ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid.MaxY, 0d, ref X1, ref Y1);
            var pnt2 = new Point(X1, Y1);

            // pnt1 moves 5d pixels lower on screen and pnt2 moves 5d pixels higher, which is 40
            // pixels each when d is 8.
            pnt1.Y += 5 * d;
            pnt2.Y -= 5 * d;

            var Gra = ChartMappaStazionarieta.CreateGraphics();
            // Each end gets two arms reaching d pixels to either side, pointing downward from pnt1
            // and upward from pnt2, with the main line joining the two ends.
            var pnt = new Point(pnt1.X - d, pnt1.Y + d);
            Gra.DrawLine(pen, pnt1, pnt);
            pnt = new Point(pnt1.X + d, pnt1.Y + d);
            Gra.DrawLine(pen, pnt1, pnt);
            Gra.DrawLine(pen, pnt1, pnt2);
            pnt = new Point(pnt2.X - d, pnt2.Y - d);
            Gra.DrawLine(pen, pnt2, pnt);
            pnt = new Point(pnt2.X + d, pnt2.Y - d);
            Gra.DrawLine(pen, pnt2, pnt);
        }

        /// <summary>
        /// Selects the window whose time span contains the clicked x, using the first recording's
        /// TempoRegistrazione as the span length. Clicks are ignored while the traces tab is
        /// selected or when there are no windows.
        /// </summary>
        private void Chart_Click(object sender, EventArgs e)
        {
            if (Buffer == null || Buffer._Windows == null || Buffer._Windows.Length == 0)
                return;

            if (DockTabGlobale.SelectedTab.Name == "DockTabTracce")
                return;

            var chart = (Chart2D)sender;
            double x0 = 0;
            double y0 = 0;
            var sc = chart.PointToClient(Control.MousePosition);
            chart.ChartGroups.Group0.CoordToDataCoord((double)sc.X, (double)sc.Y, ref x0, ref y0);
            int i;
            for (i = 0; i < Buffer._Windows.Length; i++)
            {
                // Both bounds are strict. Example: with a start of 30 and a length of 20, only 30
                // < x < 50 matches, so a click exactly at 30 falls outside that window.
                if (Buffer._Windows[i].TempoIniziale < x0 && x0 < Buffer._Windows[i].TempoIniziale + Buffer._Windows[i]._Registrazioni[0].TempoRegistrazione)
                    break;
            }

            // i reaches the array length only when no window matched.
            if (i == Buffer._Windows.Length)
                return;

            // The selection and the manual grid row are both 1-based, so window i becomes i + 1.
            SelezionaFinestra(i + 1);
            ((C1.Win.FlexGrid.C1FlexGrid)flexGridControlHostSelezioneManuale1.Control).Row = i + 1;

            try
            {
                // Any failure to move focus back to the chart is ignored.
                chart.Focus();
            }
            catch { }
        }

        /// <summary>
        /// Works like Chart_Click but for the stationarity map. The lower bound is inclusive here,
        /// and the grid that follows the selection depends on the selected tab.
        /// </summary>
        private void ChartMappaStazionarieta_Click(object sender, EventArgs e)
        {
            if (Buffer == null || Buffer._Windows == null || Buffer._Windows.Length == 0)
                return;

            var chart = ChartMappaStazionarieta;
            double x0 = 0;
            double y0 = 0;
            double z0 = 0;
            var sc = chart.PointToClient(Control.MousePosition);
            chart.ChartGroups.Group0.ChartData.CoordToDataCoord(sc.X, sc.Y, ref x0, ref y0, ref z0);
            int i;
            // Map x values are converted back to time. Example: clicking at x 2.5 gives 150, which
            // matches a window starting at 120 with a length of 60.
            x0 *= 60;
            for (i = 0; i < Buffer._Windows.Length; i++)
            {
                if (Buffer._Windows[i].TempoIniziale <= x0 && x0 < Buffer._Windows[i].TempoIniziale + Buffer._Windows[i]._Registrazioni[0].TempoRegistrazione)
                    break;
            }

            if (i == Buffer._Windows.Length)
                return;

            SelezionaFinestra(i + 1);
            C1.Win.FlexGrid.C1FlexGrid g = null;
            // On the selection tab the manual grid row moves; on any other tab the spectral grid
            // row moves.
            if (DockTabGlobale.SelectedTab.Name == "DockTabSelezione")
                g = (C1.Win.FlexGrid.C1FlexGrid)flexGridControlHostSelezioneManuale1.Control;
            else
                g = (C1.Win.FlexGrid.C1FlexGrid)flexGridControlHostSelezioneSpettrale1.Control;

            if (g == null)
                return;

            g.Row = i + 1;
        }
	}
}
