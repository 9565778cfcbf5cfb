/*
 * Handles the main window's ribbon commands and input-panel controls, and forwards each one to the
 * form's project, export, print and analysis routines. Most handlers read or write two shared
 * objects: Buffer, the analysis object for the current recordings, and xp, the project. After a
 * change, most handlers set the Modifica flag. Heavy steps follow one pattern: disable the input
 * panel and show a wait cursor, call ImpostaInterruzioneHV, run the analysis, and if it fails
 * because HVInversion.cHV.Interrompi was raised, restore Buffer from the copy in Buffer.buffer.
 * Each such step ends with AggiornaContenutoControlli, then re-enables the panel.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using Dormeto.Translation;
using System.Xml.Serialization;
using System.Text.Json;

namespace Easy_HVSR
{
    public partial class FMain : C1.Win.Ribbon.C1RibbonForm
    {
        #region Controlli Form Principale

        /// <summary>
        /// Saves under the project's current file name, then calls AbilitazioneComandi so the
        /// enabled commands match the saved state.
        /// </summary>
        private void rbHomeFileSalva_Click(object sender, System.EventArgs e)
        {
            SalvaProgetto(xp.NomeFile);
            AbilitazioneComandi();
        }

        /// <summary>
        /// Passes an empty name, so SalvaProgettoConNome gets no preset file name, then refreshes
        /// which commands are enabled.
        /// </summary>
        private void rbHomeFileSalvaConNome_Click(object sender, EventArgs e)
        {
            SalvaProgettoConNome("");
            AbilitazioneComandi();
        }

        /// <summary>
        /// Changes from the options dialog apply only when it closes with OK. Then the docked-tab
        /// handler runs again, the undo limit is copied from Configurazione, and the controls are
        /// refreshed.
        /// </summary>
        private void ribbonButtonOpzioni_Click(object sender, EventArgs e)
        {
            fOpzioni f = new fOpzioni(this);
            DialogResult result = f.ShowDialog();
            if (result == DialogResult.OK)
            {
                DockTabGlobale_SelectedIndexChanged(sender, new EventArgs());
                cProgetto.setMaxUndoNumber(Configurazione.MaxUndoNumber);
                AggiornaContenutoControlli();
            }
        }

        /// <summary>
        /// Each export handler first calls ClassRegistrazione.FunzioneAbilitata(-1). When that
        /// returns false, the handler returns silently with no message.
        /// </summary>
        private void rbEsportaNumericoTraccie_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            EsportaNumericoTraccie();
        }

        private void rbEsportaNumericoSpettri_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            EsportaNumericoSpettri();
        }

        private void rbEsportaNumericoHV_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            EsportaNumericoHV();
        }

        /// <summary>
        /// The three trace-graph exports differ only in the eDirezioniTracce value passed: NS, EO
        /// or UD.
        /// </summary>
        private void rbEsportaGraficoTracceNS_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            EsportaGraficoTraccia(HVInversion.eDirezioniTracce.NS);
        }

        private void rbEsportaGraficoTracceEO_Click(object sender, EventArgs e)
        {

            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            EsportaGraficoTraccia(HVInversion.eDirezioniTracce.EO);
        }

        private void rbEsportaGraficoTracceUD_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            EsportaGraficoTraccia(HVInversion.eDirezioniTracce.UD);
        }

        private void rbEsportaGraficoSpettri_Click(object sender, EventArgs e)
        {

            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            EsportaGraficoSpettriMedi();
        }

        private void rbEsportaGraficoHV_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            EsportaGraficoSpettroHV();
        }

        private void rbEsportaGraficoMappaStaz_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            EsportaGraficoMappaStazionarieta();
        }

        private void rbEsportaGraficoMappaDir_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            EsportaGraficoMappaDirezionalita();
        }
        /// <summary>
        /// One handler serves several ribbon buttons. The chart to print is read from the clicked
        /// button's Tag, so each button's Tag must hold a Chart2D or the cast throws.
        /// </summary>
        private void StampaGraficiChart_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            C1.Win.Ribbon.RibbonButton btn = (C1.Win.Ribbon.RibbonButton)sender;
            StampaGrafico((Chart2D)btn.Tag);
        }

        /// <summary>
        /// Same as the chart print handler, but each button's Tag must hold a Chart3D.
        /// </summary>
        private void StampaGraficiMappe_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            C1.Win.Ribbon.RibbonButton btn = (C1.Win.Ribbon.RibbonButton)sender;
            StampaGrafico((Chart3D)btn.Tag);
        }

        private void rbHomeModificaCopy_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            try
            {
                // ActiveControl can be a container, such as a panel or user control, that holds
                // the focused control. The loop below walks down through
                // ContainerControl.ActiveControl until it reaches a control that is not a
                // container.
                Control c;
                c = ActiveControl;
                // devo arrivare nel caso alla textbox con il focus
                while (c is System.Windows.Forms.ContainerControl)
                    c = ((System.Windows.Forms.ContainerControl)c).ActiveControl;

                // Any exception is swallowed, so the command just does nothing. This includes a
                // null control at the end of the chain, which throws on c.Text.
                Clipboard.SetText(c.Text);
            }
            catch { }
        }

        private void rbHomeModificaCut_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            try
            {
                Control c;
                c = ActiveControl;
                // devo arrivare nel caso alla textbox con il focus
                while (c is System.Windows.Forms.ContainerControl)
                    c = ((System.Windows.Forms.ContainerControl)c).ActiveControl;

                // Cut is a copy followed by clearing the whole Text of the innermost focused
                // control, not only a selected part.
                Clipboard.SetText(c.Text);
                c.Text = "";
            }
            catch { }
        }

        private void rbHomeModificaPaste_Click(object sender, EventArgs e)
        {

            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            try
            {
                Control c;
                c = ActiveControl;
                // devo arrivare nel caso alla textbox con il focus
                while (c is System.Windows.Forms.ContainerControl)
                    c = ((System.Windows.Forms.ContainerControl)c).ActiveControl;

                // Replaces the entire Text of the focused control with the clipboard text. Errors
                // are swallowed as in copy and cut.
                c.Text = Clipboard.GetText();
            }
            catch { }
        }

        private void rbEsportaGraficoProfilo_Click(object sender, EventArgs e)
        {
            if (!ClassRegistrazione.FunzioneAbilitata(-1))
                return;

            EsportaGraficoProfiloVelocita();
        }

        /// <summary>
        /// Unlike the other export commands, composing the report is not gated by
        /// FunzioneAbilitata.
        /// </summary>
        private void rbEsportaRelazione_Click(object sender, EventArgs e)
        {
            ComponiRelazione();
        }

        private void RibbonBottone_DoubleClick(object sender, System.EventArgs e)
        {
            // Chiude la maschera principale
            this.Close();
        }

        private void rbMenuEsci_Click(object sender, System.EventArgs e)
        {
            // Chiude la maschera principale
            this.Close();
        }
        private void rbHomeStudioDatiStudio_Click(object sender, EventArgs e)
        {
            // The configuration file is rewritten only when the study-data dialog returns OK. Any
            // exception from the dialog or the write is swallowed.
            fDatiStudio f = new fDatiStudio(this);
            try
            {
                if (f.ShowDialog() == DialogResult.OK)
                    cConfigurazioneApplicazione.ScriviConfigurazione(NomeFileConfigurazione, ref Configurazione);
            }
            catch { }
        }

        private void inputButtonApplicaTabSelezione_Click(object sender, EventArgs e)
        {
            // Padding is forced on before validating the selection tab. Setting the checkbox can
            // raise inputCheckBoxPadding_CheckedChanged, and the explicit assignment also sets the
            // state when the box was already checked.
            inputCheckBoxPadding.Checked = true;
            Buffer.StatoOggetto.Padding = true;
            ConvalidaTabSelezione(true);

            AbilitazioneComandi();
        }

        private void inputButtonApplicaTabSpettrale_Click(object sender, System.EventArgs e)
        {
            ConvalidaTabSpettrale(true);

            AbilitazioneComandi();
        }

        private void inputButtonLeggiTracce_Click(object sender, EventArgs e)
        {
            // The input panel is disabled while CaricaTracce runs, so its values cannot change
            // while the traces are loading.
            Cursor.Current = Cursors.WaitCursor;
            c1InputPanel1.Enabled = false;

            CaricaTracce();

            c1InputPanel1.Enabled = true;
            AbilitazioneComandi();
            Cursor.Current = Cursors.Default;
            // Application.UseWaitCursor is also cleared here, in case the loading step turned it
            // on.
            Application.UseWaitCursor = false;
        }

        private void inputNumericBoxFrequenzaCampionamento_Validated(object sender, System.EventArgs e)
        {
            c1InputPanel1.Enabled = false;
            // The three recordings, at indices 0, 1 and 2, always share one sampling frequency.
            // The value typed in the box is written to component 0 and copied to the other two.
            Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento = Convert.ToDouble(inputNumericBoxFrequenzaCampionamento.Value);
            Buffer._TracceInput._Registrazioni[1].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;
            Buffer._TracceInput._Registrazioni[2].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;
            // The end of the selection is reset to component 0's recording time, then the time
            // vectors are rebuilt.
            xp._selezione_finale = Buffer._TracceInput._Registrazioni[0].TempoRegistrazione;
            Modifica = true;

            GeneraVettoreTempiTracce();

            c1InputPanel1.Enabled = true;
            AggiornaContenutoControlli();
        }

        private void InputTextBoxNomeProgetto_Validated(object sender, EventArgs e)
        {
            xp.NomeProgetto = InputTextBoxNomeProgetto.Text;
            Modifica = true;
        }

        private void inputTextBoxLocalita_Validated(object sender, System.EventArgs e)
        {
            // An unchanged place name returns early, so the browser does not reload and Modifica
            // stays as it was.
            if (xp.Localita == inputTextBoxLocalita.Text)
            {
                return;
            }
            xp.Localita = inputTextBoxLocalita.Text;

            // The browser navigates to the place name only when it is non-empty and row 7 of
            // tableLayoutPanel1 has a non-zero height.
            if (xp.Localita != null && xp.Localita != "" && tableLayoutPanel1.RowStyles[7].Height != 0)
                WB.Navigate(xp.Localita);
            Modifica = true;
        }

        private void inputButtonTracceAccetta_Click(object sender, EventArgs e)
        {
            ConvalidaTabTracce(true);
            AbilitazioneComandi();
        }

        /// <summary>
        /// Automatic selection turns the chosen time range into windows, then runs the spectral
        /// analysis on them.
        /// </summary>
        private void inputButtonSelezioneAutomatica_Click(object sender, System.EventArgs e)
        {
            inputCheckBoxPadding.Checked = true;
            Buffer.StatoOggetto.Padding = true;
            Application.UseWaitCursor = true;
            c1InputPanel2.Enabled = false;

            // The start and end of the selection come from the two numeric boxes, in the same
            // units as Buffer._LongPeriod.
            double masct = (double)inputNumericBoxSelIniziale.Value;
            double masct1 = (double)inputNumericBoxSelFinale.Value;
            // The range must be at least one window long. For example, start 10 and end 35 with
            // _LongPeriod 30 gives 25, which is less than 30, so an error is shown and nothing
            // changes.
            if (masct1 - masct < Buffer._LongPeriod)
            {
                FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5209, "L'intervallo di selezione deve essere maggiore della dimensione temporale delle finestre."), ClassTranslate.Translate().Lr(5165, "Messaggio di Errore"), MessageBoxButtons.OK);
                c1InputPanel2.Enabled = true;
                Application.UseWaitCursor = false;
                return;
            }

            // Modifica is set before window generation, so it stays set even when GeneraFinestre
            // returns false.
            Modifica = true;
            if (Buffer.GeneraFinestre(Buffer._LongPeriod, Buffer._Overlap, inputCheckBoxPadding.Checked, masct, masct1))
            {
                // ImpostaInterruzioneHV is called before every analysis in this file, and the
                // analysis can then be stopped through HVInversion.cHV.Interrompi.
                ImpostaInterruzioneHV();
                if (!Buffer.AnalisiSpettrale(Buffer.StatoOggetto.f_max,
                     Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta,
                     Buffer.StatoOggetto.Lisciamento, true, true, false))
                {
                    // A failed analysis restores Buffer only when it was stopped and a copy exists
                    // in Buffer.buffer. The copy is cloned back, its window selection is reset,
                    // the copy is dropped, and the stop flag is cleared so the next run can start.
                    // Any other failure leaves Buffer as the analysis left it.
                    if (HVInversion.cHV.Interrompi && Buffer.buffer != null)
                    {
                        Buffer = Buffer.buffer.Clona();
                        Buffer.AzzeraSelezioneFinestre();
                        Buffer.buffer = null;
                        HVInversion.cHV.Interrompi = false;
                    }
                }
            }
            else
            {
                // When GeneraFinestre returns false, the controls are not refreshed. Only the
                // panel and the cursor are restored.
                c1InputPanel2.Enabled = true;
                Application.UseWaitCursor = false;
                return;
            }
            AggiornaContenutoControlli();

            c1InputPanel2.Enabled = true;
            Application.UseWaitCursor = false;
        }

        private void inputCheckBoxPadding_CheckedChanged(object sender, EventArgs e)
        {
            try
            {
                // The checkbox can change before any analysis object exists. A null Buffer is
                // ignored, and any other exception is swallowed.
                if (Buffer == null)
                    return;
                Buffer.StatoOggetto.Padding = inputCheckBoxPadding.Checked;
            }
            catch (Exception) { }
        }

        private void inputButtonSelezioneRimuovi_Click(object sender, EventArgs e)
        {
            // Clears all windows at once. After this, inputButtonRimuovi returns early until new
            // windows are generated.
            Buffer._Windows = null;
            AggiornaContenutoControlli();
        }

        private void inputButtonTempoMassimo_Click(object sender, EventArgs e)
        {
            // The decimal cast assumes component 0's recording time fits the numeric box's range.
            // The same time is also stored as the project's final selection.
            inputNumericBoxSelFinale.Value = ((decimal)Buffer._TracceInput._Registrazioni[0].TempoRegistrazione);
            xp._selezione_finale = Buffer._TracceInput._Registrazioni[0].TempoRegistrazione;
        }

        private void inputButtonAggiungi_Click(object sender, EventArgs e)
        {
            // Adding a window is left entirely to the fInserisciFinestra dialog. Its result is not
            // checked here.
            fInserisciFinestra f = new fInserisciFinestra(this);
            f.ShowDialog();
        }

        private void inputButtonRimuovi_Click(object sender, EventArgs e)
        {
            Application.UseWaitCursor = true;
            c1InputPanel2.Enabled = false;

            // The manual-selection grid has a header row at index 0, so grid row RowSel matches
            // window RowSel - 1.
            C1.Win.FlexGrid.C1FlexGrid fg = (C1.Win.FlexGrid.C1FlexGrid)flexGridControlHostSelezioneManuale1.Control;
            if (Buffer._Windows == null)
            {
                c1InputPanel2.Enabled = true;
                Application.UseWaitCursor = false;
                return;
            }

            // A header row or a row past the last window is ignored. For example, with 5 windows,
            // RowSel 6 maps to index 5, which is out of range, so the handler exits.
            if (fg.RowSel < 1 || (fg.RowSel - 1) >= Buffer._Windows.Length)
            {
                c1InputPanel2.Enabled = true;
                Application.UseWaitCursor = false;
                return;
            }
            // A copy of Buffer is stored in xp.HV and SalvaStato is called before the window is
            // removed, so the state saved holds the windows before the change.
            xp.HV = Buffer.Clona();
            xp.SalvaStato();
            // Buffer._Windows is an array, so it is copied to a list, the chosen element is
            // removed, and the list is turned back into an array. For example, RowSel 3 removes
            // _Windows[2].
            List<HVInversion.sRedordings> rr = new List<HVInversion.sRedordings>();
            rr.AddRange(Buffer._Windows);
            rr.RemoveAt(fg.RowSel - 1);
            Buffer._Windows = rr.ToArray();
            ImpostaInterruzioneHV();
            // This spectral run uses false for the two flags that automatic selection passes as
            // true.
            if (!Buffer.AnalisiSpettrale(Buffer.StatoOggetto.f_max,
                Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta,
                Buffer.StatoOggetto.Lisciamento, false, false, false))
            {
                // After a stopped analysis, the same restore from Buffer.buffer is done as in
                // automatic selection.
                if (HVInversion.cHV.Interrompi && Buffer.buffer != null)
                {
                    Buffer = Buffer.buffer.Clona();
                    Buffer.AzzeraSelezioneFinestre();
                    Buffer.buffer = null;
                    HVInversion.cHV.Interrompi = false;
                }
            }
            else
            {
                // Modifica is set only when the analysis succeeded.
                Modifica = true;
            }

            // xp.HV is refreshed from Buffer again, so the project also holds the restored or
            // recomputed state.
            xp.HV = Buffer.Clona();
            AggiornaContenutoControlli();

            c1InputPanel2.Enabled = true;
            Application.UseWaitCursor = false;
        }

        private void inputButtonFiltra_Click(object sender, EventArgs e)
        {
            Application.UseWaitCursor = true;
            c1InputPanel2.Enabled = false;

            // Windows flagged as transients are replaced by the result of EliminaTransienti. It
            // uses the short and long periods, the _UB_lpa_spa and _LB_lpa_spa limits, and the
            // residual-windows option, all set by the handlers below.
            Buffer._Windows = HVInversion.cPulizia.EliminaTransienti(Buffer._Windows, Buffer._ShortPeriod,
                Buffer._LongPeriod, Buffer._UB_lpa_spa,
                Buffer._LB_lpa_spa, xp.FinestreResiduali);
            // Modifica is set here, before the analysis, and again on success, so it ends set
            // whatever the outcome.
            Modifica = true;
            ImpostaInterruzioneHV();
            if (!Buffer.AnalisiSpettrale(Buffer.StatoOggetto.f_max,
                 Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta,
                 Buffer.StatoOggetto.Lisciamento, false, false, false))
            {
                if (HVInversion.cHV.Interrompi && Buffer.buffer != null)
                {
                    Buffer = Buffer.buffer.Clona();
                    Buffer.AzzeraSelezioneFinestre();
                    Buffer.buffer = null;
                    HVInversion.cHV.Interrompi = false;
                }
            }
            else
            {
                Modifica = true;
            }

            AggiornaContenutoControlli();

            c1InputPanel2.Enabled = true;
            Application.UseWaitCursor = false;
        }

        private void inputCheckBoxResiduali_CheckedChanged(object sender, EventArgs e)
        {
            // Stores the residual-windows option read by inputButtonFiltra_Click. Changing it does
            // not re-run the filter.
            xp.FinestreResiduali = inputCheckBoxResiduali.Checked;
        }

        private void inputNumericBoxSHORT_Validated(object sender, EventArgs e)
        {
            // This value and the two bounds below only update Buffer. They take effect the next
            // time the filter runs.
            Buffer._ShortPeriod = Convert.ToDouble(inputNumericBoxSHORT.Value);
        }

        private void inputNumericBoxSuperiore_Validated(object sender, EventArgs e)
        {
            Buffer._UB_lpa_spa = Convert.ToDouble(inputNumericBoxSuperiore.Value);
        }

        private void inputNumericBoxInferiore_Validated(object sender, EventArgs e)
        {
            Buffer._LB_lpa_spa = Convert.ToDouble(inputNumericBoxInferiore.Value);
        }

        private void inputButtonDalGrafico_Click(object sender, EventArgs e)
        {
            // Only raises the SelezioneGrafico flag. No selection is made in this handler.
            SelezioneGrafico = true;
        }

        private void inputNumericBoxFreqMassima_Validated(object sender, EventArgs e)
        {
            // The frequency settings are stored in StatoOggetto, and Modifica is set, but nothing
            // is recomputed until the update button or Enter.
            Buffer.StatoOggetto.f_max = Convert.ToDouble(inputNumericBoxFreqMassima.Value);
            Modifica = true;
        }

        private void inputNumericBoxFreqMinima_Validated(object sender, EventArgs e)
        {
            Buffer.StatoOggetto.f_min = Convert.ToDouble(inputNumericBoxFreqMinima.Value);
            Modifica = true;
        }

        private void inputNumericBoxFreqPasso_Validated(object sender, EventArgs e)
        {
            Buffer.StatoOggetto.f_delta = Convert.ToDouble(inputNumericBoxFreqPasso.Value);
            Modifica = true;
        }

        /// <summary>
        /// Recomputes the H/V spectrum with the current f_max, f_min, f_delta and smoothing from
        /// StatoOggetto.
        /// </summary>
        private void inputButtonTabSpettraleAggiornaFrequenze_Click(object sender, System.EventArgs e)
        {
            Application.UseWaitCursor = true;
            c1InputPanel3.Enabled = false;

            ImpostaInterruzioneHV();
            if (!Buffer.AnalisiSpettraleHV(Buffer.StatoOggetto.f_max,
                Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta,
                Buffer.StatoOggetto.Lisciamento, true, true, true))
            {
                // If this run is stopped, AzzeraAnalisiSpettrale is used instead of
                // AzzeraSelezioneFinestre, so the restored copy loses its spectral results and not
                // its window selection.
                if (HVInversion.cHV.Interrompi && Buffer.buffer != null)
                {
                    Buffer = Buffer.buffer.Clona();
                    Buffer.AzzeraAnalisiSpettrale();
                    Buffer.buffer = null;
                    HVInversion.cHV.Interrompi = false;
                }
            }
            else
            {
                Modifica = true;
            }

            AggiornaContenutoControlli();

            c1InputPanel3.Enabled = true;
            Application.UseWaitCursor = false;
        }

        /// <summary>
        /// Pressing Enter in the maximum-frequency box repeats the update button's work. The
        /// analysis reads f_max from StatoOggetto, which the Validated handler fills in. The text
        /// still being typed in the box is not read here.
        /// </summary>
        private void inputNumericBoxFreqMassima_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                Application.UseWaitCursor = true;
                c1InputPanel3.Enabled = false;

                ImpostaInterruzioneHV();
                if (!Buffer.AnalisiSpettraleHV(Buffer.StatoOggetto.f_max,
                    Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta,
                    Buffer.StatoOggetto.Lisciamento, true, true, true))
                {
                    if (HVInversion.cHV.Interrompi && Buffer.buffer != null)
                    {
                        Buffer = Buffer.buffer.Clona();
                        Buffer.AzzeraAnalisiSpettrale();
                        Buffer.buffer = null;
                        HVInversion.cHV.Interrompi = false;
                    }
                }
                else
                {
                    Modifica = true;
                }

                AggiornaContenutoControlli();

                c1InputPanel3.Enabled = true;
                Application.UseWaitCursor = false;
            }
        }

        /// <summary>
        /// Same Enter behaviour as the maximum-frequency box, for the minimum-frequency box.
        /// </summary>
        private void inputNumericBoxFreqMinima_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                Application.UseWaitCursor = true;
                c1InputPanel3.Enabled = false;

                ImpostaInterruzioneHV();
                if (!Buffer.AnalisiSpettraleHV(Buffer.StatoOggetto.f_max,
                    Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta,
                    Buffer.StatoOggetto.Lisciamento, true, true, true))
                {
                    if (HVInversion.cHV.Interrompi && Buffer.buffer != null)
                    {
                        Buffer = Buffer.buffer.Clona();
                        Buffer.AzzeraAnalisiSpettrale();
                        Buffer.buffer = null;
                        HVInversion.cHV.Interrompi = false;
                    }
                }
                else
                {
                    Modifica = true;
                }

                AggiornaContenutoControlli();

                c1InputPanel3.Enabled = true;
                Application.UseWaitCursor = false;
            }
        }

        /// <summary>
        /// Same Enter behaviour as the other frequency boxes, for the frequency-step box.
        /// </summary>
        private void inputNumericBoxFreqPasso_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                Application.UseWaitCursor = true;
                c1InputPanel3.Enabled = false;

                ImpostaInterruzioneHV();
                if (!Buffer.AnalisiSpettraleHV(Buffer.StatoOggetto.f_max,
                    Buffer.StatoOggetto.f_min, Buffer.StatoOggetto.f_delta,
                    Buffer.StatoOggetto.Lisciamento, true, true, true))
                {
                    if (HVInversion.cHV.Interrompi && Buffer.buffer != null)
                    {
                        Buffer = Buffer.buffer.Clona();
                        Buffer.AzzeraAnalisiSpettrale();
                        Buffer.buffer = null;
                        HVInversion.cHV.Interrompi = false;
                    }
                }
                else
                {
                    Modifica = true;
                }

                AggiornaContenutoControlli();

                c1InputPanel3.Enabled = true;
                Application.UseWaitCursor = false;
            }
        }

        private void inputComboBoxTipoSomma_Validated(object sender, EventArgs e)
        {
            // The combo's SelectedIndex is cast straight to eTipoSommaDirezionale, so the order of
            // its items must match the enum's order.
            Buffer.StatoOggetto.SommaDirezionale = (HVInversion.eTipoSommaDirezionale)inputComboBoxTipoSomma.SelectedIndex;
        }

        private void inputComboBoxTipoLisciamento_Validated(object sender, EventArgs e)
        {
            // The combo's index is cast to eTipoLisciamento, so the item order must match the
            // enum.
            Buffer.StatoOggetto.TipoLisciamento = (HVInversion.eTipoLisciamento)inputComboBoxTipoLisciamento.SelectedIndex;
            // The coefficient box and its label are shown only for Konno_Ohmachi smoothing. When
            // they appear, the box is filled from the stored CoeffKonno.
            if (Buffer.StatoOggetto.TipoLisciamento != HVInversion.eTipoLisciamento.Konno_Ohmachi)
            {
                inputLabel40.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                inputNumericBoxKonno.Visibility = C1.Win.InputPanel.Visibility.Hidden;
            }
            else
            {
                inputLabel40.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputNumericBoxKonno.Enabled = true;
                inputNumericBoxKonno.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputNumericBoxKonno.Value = (decimal)Buffer.StatoOggetto.CoeffKonno;
            }

            // The chosen smoothing type is also passed to cPulizia through a static call, so it
            // applies beyond this Buffer.
            HVInversion.cPulizia.ImpostaLisciamento(Buffer.StatoOggetto.TipoLisciamento);
        }

        private void inputNumericBoxKonno_Validated(object sender, EventArgs e)
        {
            Buffer.StatoOggetto.CoeffKonno = (double)inputNumericBoxKonno.Value;
        }

        private void inputNumericBoxLisciamento_Validated(object sender, EventArgs e)
        {
            Buffer.StatoOggetto.Lisciamento = (double)inputNumericBoxLisciamento.Value;
        }

        private void inputNumericBoxModi_Validated(object sender, EventArgs e)
        {
            // Changing the number of modes refreshes the controls and redraws the H/V graph at
            // once.
            Buffer.Stratigrafia.nModi = (int)inputNumericBoxModi.Value;
            AggiornaContenutoControlli();
            AggiornaGraficoHV();
        }

        /// <summary>
        /// A row is added to the model grid and a stratum to Stratigrafia, so grid rows and strata
        /// stay in step.
        /// </summary>
        private void inputButton7_Click(object sender, EventArgs e)
        {
            flexGridControlHostModello1.AggiungiRiga();
            Buffer.Stratigrafia.AggiungiStrato();
            AggiornaContenutoControlli();
        }

        private void inputButton8_Click(object sender, System.EventArgs e)
        {
            C1.Win.FlexGrid.C1FlexGrid fg =

                (C1.Win.FlexGrid.C1FlexGrid)flexGridControlHostModello1.Control;

            // The selected grid row maps to stratum RowSel - 1, past the header row. The grid row
            // is removed only when RimuoviStrato reports success, which keeps the two lists
            // aligned.
            if (Buffer.Stratigrafia.RimuoviStrato(fg.RowSel - 1))
                flexGridControlHostModello1.RimuoviRiga();

            AggiornaContenutoControlli();
        }

        /// <summary>
        /// Computes the synthetic ellipticity curve. In automatic mode it also computes the misfit
        /// against the measured H/V.
        /// </summary>
        private void inputButton6_Click(object sender, EventArgs e)
        {
            // At least two strata are needed. A null model, a null strata array, or a single
            // stratum shows an error and stops.
            if (Buffer.Stratigrafia == null || Buffer.Stratigrafia.Strati == null || Buffer.Stratigrafia.Strati.Length <= 1)
            {
                FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5210, "Numero strati insufficiente per procedere con la valutazione della curva sintetica!"), ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
                return;
            }

            Application.UseWaitCursor = true;
            c1InputPanel4.Enabled = false;

            // When Ellitticita returns false, nothing is refreshed and only the panel and cursor
            // are restored.
            if (Buffer.Ellitticita())
            {
                if (xp.RicercaManuale == false)
                {
                    // Calcolo del misfit
                    double[] NormHVSint = new double[Buffer.Stratigrafia._Ellitticita.GetLength(1)];
                    for (int i = 0; i < NormHVSint.Length; i++)
                        NormHVSint[i] = Buffer.Stratigrafia._Ellitticita[0, i];

                    // Both curves go through Normalizza. The checks below read NormHVSint after
                    // that call, since it is passed by ref.
                    double[] normesp = Normalizza(ref NormHVSint);
                    Buffer.NormHV = Normalizza(ref Buffer._HVA);
                    double som = 0.0;
                    int kk = 0, NaN = 0;
                    for (int i = 0; i < normesp.Length; i++)
                    {
                        // A point counts toward the sum only when the synthetic value is not zero
                        // and the measured value is not NaN. Each counted point adds the squared
                        // difference relative to the measured value.
                        if (NormHVSint[i] != 0 && !double.IsNaN(Buffer.NormHV[i]))
                        {
                            som = som + Math.Pow(Buffer.NormHV[i] - normesp[i], 2) / Math.Pow(Buffer.NormHV[i], 2);
                            kk = kk + 1;
                        }
                        if (double.IsNaN(Buffer.NormHV[i]))
                            NaN++;
                    }
                    // The root of the mean relative error is scaled by 1 plus the number of points
                    // skipped with a zero synthetic value. For example, with 4 points, 1 NaN, 1
                    // zero, and counted terms 0.01 and 0.03, the sum is 0.04 and kk is 2. The root
                    // of 0.04 / 2 is about 0.1414, and the factor 1 + 4 - 2 - 1 = 2 gives about
                    // 0.2828. With kk = 0 the division is 0/0, so the misfit is NaN.
                    som = (1 + Buffer.NormHV.Length - kk - NaN) * Math.Sqrt(som / kk);

                    Buffer.Stratigrafia.MisFit = som;
                    // The label shows the misfit rounded to 4 decimals, while Stratigrafia keeps
                    // the full value.
                    inputLabelMisfit.Text = Math.Round(som, 4).ToString();
                }
                AggiornaContenutoControlli();
                // ConvalidaTabHV(true) and RicalcolaSuggerimenti run after the controls are
                // refreshed, and only when the curve was computed.
                ConvalidaTabHV(true);
                RicalcolaSuggerimenti();
            }

            c1InputPanel4.Enabled = true;
            Application.UseWaitCursor = false;
        }

        private void inputButtonInserisci_Click(object sender, EventArgs e)
        {
            // A stratum is inserted at the selected grid row minus the header. A grid row is added
            // only if InserisciStrato succeeds.
            if (Buffer.Stratigrafia.InserisciStrato(((C1.Win.FlexGrid.C1FlexGrid)flexGridControlHostModello1.Control).RowSel - 1))
                flexGridControlHostModello1.InserisciNuovaRiga();

            AggiornaContenutoControlli();
        }

        /// <summary>
        /// Manual search hides the automatic-search controls: group 18, the increasing-velocities
        /// checkbox, the misfit label and its caption, the maximum-iterations box and the analysis
        /// button. Automatic search shows them again.
        /// </summary>
        private void inputRadioButtonManuale_CheckedChanged(object sender, EventArgs e)
        {
            if (inputRadioButtonManuale.Checked == true)
            {
                xp.RicercaManuale = true;
                inputGroupHeader18.Collapsed = true;
                inputGroupHeader18.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                inputCheckBoxVelCrescenti.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                inputLabel44.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                inputLabelMisfit.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                inputLabel45.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                inputNumericBoxMaxIter.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                inputButtonAnalisi.Visibility = C1.Win.InputPanel.Visibility.Hidden;
            }
            else
            {
                xp.RicercaManuale = false;
                inputGroupHeader18.Collapsed = false;
                inputGroupHeader18.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputCheckBoxVelCrescenti.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputLabel44.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputLabelMisfit.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputLabel45.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputNumericBoxMaxIter.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputButtonAnalisi.Visibility = C1.Win.InputPanel.Visibility.Visible;
            }

            // Whichever mode is chosen, the H/V tab is refreshed, Modifica is set and the tab is
            // validated.
            AggiornaTabHV();
            Modifica = true;
            ConvalidaTabHV();

        }
        /// <summary>
        /// Mirror of the manual handler, driven by the automatic button. Checked means automatic
        /// and unchecked means manual, so both handlers agree on xp.RicercaManuale.
        /// </summary>
        private void inputRadioButtonAutomatico_CheckedChanged(object sender, EventArgs e)
        {

            if (inputRadioButtonAutomatico.Checked == false)
            {
                xp.RicercaManuale = true;
                inputGroupHeader18.Collapsed = true;
                inputGroupHeader18.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                inputCheckBoxVelCrescenti.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                inputLabel44.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                inputLabelMisfit.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                inputLabel45.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                inputNumericBoxMaxIter.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                inputButtonAnalisi.Visibility = C1.Win.InputPanel.Visibility.Hidden;
            }
            else
            {
                xp.RicercaManuale = false;
                inputGroupHeader18.Collapsed = false;
                inputGroupHeader18.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputCheckBoxVelCrescenti.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputLabel44.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputLabelMisfit.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputLabel45.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputNumericBoxMaxIter.Visibility = C1.Win.InputPanel.Visibility.Visible;
                inputButtonAnalisi.Visibility = C1.Win.InputPanel.Visibility.Visible;
            }

            AggiornaTabHV();
            Modifica = true;
            ConvalidaTabHV();
        }

        #endregion
    }
}
