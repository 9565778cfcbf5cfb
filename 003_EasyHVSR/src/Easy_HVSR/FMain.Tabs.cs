/*
 * Keeps the form's tabs in step with an editable working copy, Buffer, and the committed project
 * data, xp.HV. The Aggiorna methods copy Buffer values into each tab's controls and grids. The
 * Convalida methods check Buffer and, if the check passes, call xp.SalvaStato and then replace
 * xp.HV with a clone of Buffer. The tab-changing handler links the two: when the user leaves tab
 * 1, 2, 3 or 4 with Modifica set, it asks whether to accept the changes, then commits, restores or
 * discards them, and it blocks entry to tabs whose prerequisite data is missing. Two resize
 * handlers spread the grid columns across the width of their panels.
 */
using C1.Win.InputPanel;
using C1.Win.Command;
using C1.Win.FlexChart;
using System;
using System.Drawing;
using System.Windows.Forms;
using Dormeto.Geophysics;
using Dormeto.WebBrowser;
using System.Security.Cryptography;
using TXTextControl;
using System.Resources;

namespace Easy_HVSR
{
    partial class FMain
    {
        #region Ridimensionamento html

        /// <summary>
        /// Sizes the removal button and the manual-selection grid to the panel. For example, a
        /// panel 1000 px wide gives dim = 980 - 115 - 70 = 795, so the button gets 795 px of left
        /// padding and a width of 910. The grid gets 980 px, which with 3 columns is 326 px per
        /// column.
        /// </summary>
        private void c1InputPanel2_Resize(object sender, EventArgs e)
        {
            // Visto che la standardTab non è ridimensionabile, in quanto allunga tutto il div (quindi il tempo magari rimane fuori l'area visibile)
            // a questo livello risolvo impostando manualmente la dimensione massimo del contenuto con la dimensione della FMain
            int dim = this.c1InputPanel2.Width - 20;
            dim -= 115; // i pizzichi delle colonne (tranne la prima perchè altrimenti mi vanno fuori)
            dim -= 70; // i pizzichi del div aggiunti da c1input

            // The large left padding pushes the button's content to the right. Adding the 115 px
            // back to the width leaves room for the content after the padding.
            this.inputButtonSelezioneRimuovi.Padding = new Padding(dim, 0, 0, 0);
            this.inputButtonSelezioneRimuovi.Width = dim + 115;



            this.flexGridControlHostSelezioneManuale1.Width = this.c1InputPanel2.Width - 20;
            this.inputSeparator4.Width = this.flexGridControlHostSelezioneManuale1.Width;

            C1.Win.FlexGrid.C1FlexGrid fg = (C1.Win.FlexGrid.C1FlexGrid)this.flexGridControlHostSelezioneManuale1.Control;

            dim = this.flexGridControlHostSelezioneManuale1.Width / fg.Cols.Count;
            // This is integer division, so with 3 columns the vertical scroll bar takes 21 / 3 = 7
            // px from each column, leaving 319. With more than 21 columns the deduction becomes 0.
            if (fg.ScrollBarsVisible == ScrollBars.Both || fg.ScrollBarsVisible == ScrollBars.Vertical) dim -= 21 / fg.Cols.Count;
            for (int i = 0; i < fg.Cols.Count; i++)
                fg.Cols[i].Width = dim;

            // With a vertical scroll bar, the first column loses a further Cols.Count pixels. In
            // the 3-column example it ends at 316 px.
            if (fg.ScrollBarsVisible == ScrollBars.Both || fg.ScrollBarsVisible == ScrollBars.Vertical)
                fg.Cols[0].Width -= fg.Cols.Count;
        }

        /// <summary>
        /// Works like the handler above, but the per-column width is the grid width divided by the
        /// number of visible columns. That width is then given to every column, hidden ones
        /// included. For example, an 800 px panel gives a 760 px grid, which with 4 visible columns
        /// is 190 px each.
        /// </summary>
        private void c1InputPanel4_Resize(object sender, EventArgs e)
        {
            int dim = this.c1InputPanel4.Width - 20;
            this.flexGridControlHostModello1.Width = dim - 20;
            this.inputSeparator5.Width = dim - 20;
            this.inputSeparator6.Width = dim - 20;
            this.inputSeparator7.Width = dim - 20;
            this.inputSeparator9.Width = dim - 20;

            C1.Win.FlexGrid.C1FlexGrid fg = (C1.Win.FlexGrid.C1FlexGrid)this.flexGridControlHostModello1.Control;

            // ColonneVisibili() is the divisor here, while the scroll-bar deduction divides by the
            // total column count.
            dim = this.flexGridControlHostModello1.Width / this.flexGridControlHostModello1.ColonneVisibili();
            if (fg.ScrollBarsVisible == ScrollBars.Both || fg.ScrollBarsVisible == ScrollBars.Vertical) dim -= 25 / fg.Cols.Count;
            for (int i = 0; i < fg.Cols.Count; i++)
                fg.Cols[i].Width = dim;

            if (fg.ScrollBarsVisible == ScrollBars.Both || fg.ScrollBarsVisible == ScrollBars.Horizontal)
                fg.Cols[0].Width -= fg.Cols.Count;
        }

        #endregion Ridimensionamento html

        /// <summary>
        /// Tab indices used here: 1 is traces, 2 is window selection, 3 is spectral analysis, 4 is
        /// H/V. Setting e.Cancel keeps the user on the current tab. The final block about tab 0
        /// runs whether or not the change is cancelled.
        /// </summary>
        private void DockTabGlobale_SelectedIndexChanging(object sender, C1.Win.Command.SelectedIndexChangingEventArgs e)
        {
            // Controllo se nel passare da un tab all'altro bisogna assolutamente accettare le modifiche
            if (DockTabGlobale.SelectedIndex == 1 && e.NewIndex > 1)
            {
                // Buffer is checked for null before the trace list is read, so a form with no data
                // yet cannot go past the traces tab.
                if (Buffer == null || Buffer._TracceInput._Registrazioni == null)
                {
                    FinestraMessaggi.cMessageBox.ShowForm(
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5170, "Prima di proseguire è necessario caricare delle tracce."),
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
                    e.Cancel = true;
                    return;
                }
            }

            // Leaving the traces tab with pending edits. Yes validates and commits through
            // ConvalidaTabTracce, Cancel stays on the tab, and No throws the edits away by cloning
            // xp.HV back into Buffer.
            if (DockTabGlobale.SelectedIndex != e.NewIndex && DockTabGlobale.SelectedIndex == 1 && Modifica)
            {
                DialogResult dr = FinestraMessaggi.cMessageBox.ShowForm(
                    Dormeto.Translation.ClassTranslate.Translate().Lr(5171, "Accettare le modifiche applicate fino ad ora?"),
                            Dormeto.Translation.ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.YesNoCancel);
                if (dr == DialogResult.Cancel)
                {
                    e.Cancel = true;
                }
                else if (dr == DialogResult.Yes)
                {
                    e.Cancel = !this.ConvalidaTabTracce(true);
                }
                else
                {
                    Buffer = xp.HV.Clona();
                }
                // Modifica is cleared only if navigation goes ahead. After a failed validation the
                // flag stays set, so the next attempt asks again.
                if (!e.Cancel) Modifica = false;
            }
            else if (DockTabGlobale.SelectedIndex != e.NewIndex && DockTabGlobale.SelectedIndex == 2 && Modifica)
            {
                //Controllo se selezionando un'altro tab le cose per il controllo sono da accettare
                DialogResult dr = FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5171, "Accettare le modifiche applicate fino ad ora?"),
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.YesNoCancel);

                if (dr == DialogResult.Cancel)
                {
                    e.Cancel = true;
                }
                else if (dr == DialogResult.Yes)
                {
                    // On Yes, moving back to an earlier tab copies Buffer into xp.HV directly,
                    // with no validation and no SalvaStato call. Moving forward runs the full
                    // selection validation, which can cancel the move.
                    if (DockTabGlobale.SelectedIndex > e.NewIndex)
                    {   // indietro
                        xp.HV = this.Buffer.Clona();
                    }
                    else
                    { // avanti
                        e.Cancel = !this.ConvalidaTabSelezione(true);
                    }
                }
                else
                {
                    Buffer = xp.HV.Clona();
                }
                if (!e.Cancel) Modifica = false;
            }
            else if (DockTabGlobale.SelectedIndex != e.NewIndex && DockTabGlobale.SelectedIndex == 3 && Modifica)
            {
                DialogResult dr;
                // When models are stored, the prompt warns that accepting will lose them. With no
                // models the question matches the other tabs.
                if (xp.Modelli.Count == 0)
                {
                    dr = FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5171, "Accettare le modifiche applicate fino ad ora?"),
                            Dormeto.Translation.ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.YesNoCancel);
                    if (dr == DialogResult.Cancel)
                    {
                        e.Cancel = true;
                    }
                    else if (dr == DialogResult.Yes)
                    {
                        //accetto le scelte fatte
                        if (DockTabGlobale.SelectedIndex > e.NewIndex)
                        {   // indietro
                            xp.HV = this.Buffer.Clona();
                        }
                        else
                        { // avanti
                            e.Cancel = !this.ConvalidaTabSpettrale(true);
                        }
                    }
                    else
                    {
                        Buffer = xp.HV.Clona();
                    }
                }
                else
                {
                    dr = FinestraMessaggi.cMessageBox.ShowForm(
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5172, "Accettare le modifiche applicate fino ad ora?\n ATTENZIONE: procedendo si perderanno anche i modelli sino ad ora memorizzati."),
                            Dormeto.Translation.ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.YesNoCancel);
                    if (dr == DialogResult.Cancel)
                    {
                        e.Cancel = true;
                    }
                    else if (dr == DialogResult.Yes)
                    {
                        //accetto le scelte fatte
                        if (DockTabGlobale.SelectedIndex > e.NewIndex)
                        {   // indietro
                            xp.HV = this.Buffer.Clona();
                        }
                        else
                        { // avanti
                            e.Cancel = !this.ConvalidaTabSpettrale(true);
                        }
                        // On Yes, both model lists are emptied whatever the direction, because the
                        // spectral data the models depended on has been replaced.
                        xp.Modelli.Clear();
                        xp.ModelliAttivi.Clear();
                    }
                    else
                    {
                        Buffer = xp.HV.Clona();
                    }
                }
                if (!e.Cancel) Modifica = false;
            }
            else if (DockTabGlobale.SelectedIndex != e.NewIndex && DockTabGlobale.SelectedIndex == 4 && Modifica)
            {
                DialogResult dr = FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5171, "Accettare le modifiche applicate fino ad ora?"),
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.YesNoCancel);
                if (dr == DialogResult.Cancel)
                {
                    e.Cancel = true;
                }
                else if (dr == DialogResult.Yes)
                {
                    // ConvalidaTabHV is called with messaggi false, so it shows nothing itself;
                    // this generic warning is shown instead. A failed validation does not cancel
                    // navigation, so the user still leaves the tab and the uncommitted Buffer
                    // stays as it is.
                    if (!this.ConvalidaTabHV(false))
                    {
                        FinestraMessaggi.cMessageBox.ShowForm(
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5173, "Le modifiche non sono state accettate per incoerenza dei dati."),
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5174, "Avviso"), MessageBoxButtons.OK);
                    }
                }
                else
                {
                    Buffer = xp.HV.Clona();
                }
                if (!e.Cancel) Modifica = false;
            }

            // The entry checks use xp.HV, the committed data, not Buffer. Tab 2 needs committed
            // traces, tab 3 needs at least two committed windows, and tab 4 needs windows plus a
            // computed north-south spectrum.
            if (e.NewIndex == 2 && xp.HV._TracceInput._Registrazioni == null)
            {
                FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5175, "Prima di proseguire è necessario caricare delle tracce."),
                    "Informazione", MessageBoxButtons.OK);
                e.Cancel = true;
            }
            else
            {
                if (e.NewIndex == 3)
                {
                    // A Length of 1 counts as not enough, because this tab needs at least two time
                    // windows.
                    if (xp.HV._Windows == null || xp.HV._Windows.Length <= 1)
                    {
                        FinestraMessaggi.cMessageBox.ShowForm(
                            Dormeto.Translation.ClassTranslate.Translate().Lr(5177, "Prima di procedere è necessario selezionare almeno due finestre temporali."),
                            Dormeto.Translation.ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
                        e.Cancel = true;
                    }
                }

                if (e.NewIndex == 4 && (xp.HV._Windows == null || xp.HV._Windows.Length == 0 || xp.HV._Spettro_NS == null || xp.HV._Spettro_NS.Length == 0))
                {
                    FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5176, "Prima di procedere è necessario eseguire l'analisi spettrale."),
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
                    e.Cancel = true;
                }
            }

            // The current tab is 0 here, so the web browser view is rendered and stored as the
            // project image before the user leaves it.
            if (this.DockTabGlobale.SelectedIndex == 0)
            {
                this.xp.Immagine = this.WB.Draw();
            }
        }

        /// <summary>
        /// Checks the traces tab before commit. The grid must have at least one data row below the
        /// header, the first recording must have more than one sample, and the sampling frequency
        /// must be positive. Recordings shorter than 20 * 60 = 1200 time units trigger a
        /// confirmation prompt. With messaggi false, the prompt is skipped and short recordings are
        /// accepted.
        /// </summary>
        private bool ConvalidaTabTracce(bool messaggi)
        {
            #region Convalida registrazioni
            C1.Win.FlexGrid.C1FlexGrid fg = (C1.Win.FlexGrid.C1FlexGrid)this.flexGridControlHostDatiGenerali1.Control;
            // Only recording 0 is checked, and _Registrazioni must already be non-null because it
            // is indexed without a null check.
            if (fg.Rows.Count <= 1 || Buffer._TracceInput._Registrazioni[0].Traccia == null || Buffer._TracceInput._Registrazioni[0].Traccia.Length <= 1)
            {
                if (messaggi)
                {
                    FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5178, "Perchè si possa procedere ulteriormente deve essere presente la registrazione."),
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
                }
                return false;
            }

            if (this.inputNumericBoxFrequenzaCampionamento.Value <= 0)
            {
                if (messaggi)
                {
                    FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5179, "La frequenza di campionamento deve essere maggiore di 0"),
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
                }
                return false;
            }

            // Avvertimento se le registrazioni rispettano la norma SESAME
            // chiedo conferma
            if (Buffer._TracceInput._Registrazioni[0].TempoRegistrazione < 20 * 60)
            {
                if (messaggi)
                {
                    if (FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5180, "Secondo le disposizioni del progetto SESAME, la registrazione non ha una durata di almeno 20 minuti.\nProcedere ugualmente?"),
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5181, "Richiesta informazione"), MessageBoxButtons.YesNo) == DialogResult.No)
                    {
                        // Only an explicit No from the user rejects a short recording. The
                        // duration rule is advisory, not enforced.
                        return false;
                    }
                }
            }
            #endregion

            // SalvaStato is called while xp.HV still holds the previously committed data, and only
            // then is it replaced by an independent clone of Buffer. Later edits to Buffer
            // therefore do not affect the committed copy.
            xp.SalvaStato();
            xp.HV = Buffer.Clona();
            this.Modifica = false;
            return true;
        }

        /// <summary>
        /// Commits the window selection if Buffer has at least one window. It also stores the start
        /// and end bounds from the numeric boxes in xp, because those bounds live on the project
        /// object and not on HV.
        /// </summary>
        private bool ConvalidaTabSelezione(bool messaggi)
        {
            #region Convalida Selezione
            if (Buffer._Windows == null || Buffer._Windows.Length == 0)
            {
                if (messaggi)
                {
                    FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5182, "Prima di procedere è necessario selezionare almeno una finestra temporale."),
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
                }
                return false;
            }
            #endregion

            xp.SalvaStato();
            xp.HV = Buffer.Clona();

            xp._selezione_finale = (double)this.inputNumericBoxSelFinale.Value;
            xp._selezione_iniziale = (double)this.inputNumericBoxSelIniziale.Value;

            this.Modifica = false;
            return true;
        }

        /// <summary>
        /// Commits the spectral settings only if at least one window is marked as selected. The
        /// loop stops at the first selected window, so i equals Length only when none are selected.
        /// Buffer._Windows must be non-null here.
        /// </summary>
        private bool ConvalidaTabSpettrale(bool messaggi)
        {
            #region Convalida finestre

            int i = 0;
            for (; i < Buffer._Windows.Length; i++)
                if (Buffer._Windows[i].FinestraSelezionata)
                    break;
            if (i == Buffer._Windows.Length)
            {
                if (messaggi)
                {
                    FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5184, "Almeno una finestra temporale deve essere selezionata."),
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
                }
                return false;
            }
            #endregion

            xp.SalvaStato();
            xp.HV = Buffer.Clona();

            // The project name and location are taken from the text boxes on every commit from
            // this tab.
            xp.NomeProgetto = InputTextBoxNomeProgetto.Text;
            xp.Localita = inputTextBoxLocalita.Text;

            this.Modifica = false;
            return true;
        }

        /// <summary>
        /// Commits the H/V tab when the stratigraphy has at least one layer. Unlike the other
        /// validators it leaves Modifica alone; the tab-change handler resets it.
        /// </summary>
        public bool ConvalidaTabHV(bool messaggi = false)
        {
            if (Buffer.Stratigrafia == null || Buffer.Stratigrafia.Strati == null || Buffer.Stratigrafia.Strati.Length == 0)
            {
                if (messaggi)
                {
                    FinestraMessaggi.cMessageBox.ShowForm(Dormeto.Translation.ClassTranslate.Translate().Lr(5185, "Deve essere presente almeno uno strato."),
                        Dormeto.Translation.ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
                }
                return false;
            }

            xp.SalvaStato();
            xp.HV = Buffer.Clona();

            xp.NomeProgetto = InputTextBoxNomeProgetto.Text;
            xp.Localita = inputTextBoxLocalita.Text;

            return true;
        }

        public void AggiornaTabTracce()
        {
            // With no buffer there is nothing to display, so the controls keep their current
            // values.
            if (Buffer == null) return;

            #region Frequenza di campionamento
            try
            {
                if (Buffer._TracceInput._Registrazioni != null)

                    this.inputNumericBoxFrequenzaCampionamento.Value = (decimal)Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;
                else
                    this.inputNumericBoxFrequenzaCampionamento.ValueIsNull = true;
            }
            catch
            {
                // Any exception while setting the frequency, for example a value the box rejects,
                // falls back to 1.
                this.inputNumericBoxFrequenzaCampionamento.Value = 1;
            }
            #endregion

            #region Tabella delle tracce
            // Row 0 of the grid is the header, so sample i goes in row i + 1. Column 0 is the time
            // and columns 1 to 3 are recordings 0, 1 and 2.
            FlexGridControlHostDatiGenerali hostDati = (FlexGridControlHostDatiGenerali)this.flexGridControlHostDatiGenerali1;
            C1.Win.FlexGrid.C1FlexGrid fg = (C1.Win.FlexGrid.C1FlexGrid)hostDati.Control;

            if (Buffer._TracceInput._Registrazioni == null || Buffer._TracceInput._Registrazioni[0].Traccia == null || Buffer._TracceInput._Registrazioni[0].Traccia.Length == 0)
            {
                // Reducing the grid to its header row clears the old data. The return also skips
                // the relayout and zoom-bar refresh below.
                fg.Rows.Count = 1;
                return;
            }

            fg.Rows.Count = Buffer._TracceInput._Registrazioni[0].Traccia.Length + 1;
            // For example, at 100 Hz dt is 0.01, so the fourth sample (i = 3) is labelled
            // "0.0300".
            double dt = 1 / (Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento);

            for (int i = 0; i < Buffer._TracceInput._Registrazioni[0].Traccia.Length; i++)
            {
                fg[i + 1, 0] = (i * dt).ToString("0.0000");
                fg[i + 1, 1] = Buffer._TracceInput._Registrazioni[0].Traccia[i];
                // Recordings 1 and 2 are read with the same index as recording 0, so they must
                // hold at least as many samples.
                fg[i + 1, 2] = Buffer._TracceInput._Registrazioni[1].Traccia[i];
                fg[i + 1, 3] = Buffer._TracceInput._Registrazioni[2].Traccia[i];
                // DoEvents is called once per row so the window keeps responding while a long
                // trace is loaded into the grid.
                Application.DoEvents();
            }
            #endregion

            // Changing the width by one pixel raises the panel's Resize event, so its contents are
            // laid out again for the new data.
            c1InputPanel1.Width += 1;

            // Aggiornamento dei trackbar di zoom
            if (cProgetto.EsisteProgettoAperto)
            {
                // The zoom levels are doubles, but track bars take integers, so each value is
                // scaled by Amplificazione and then truncated. For example, a Max of 2.5 with
                // Amplificazione 100 becomes 250.
                this.ZoomBarChartNS.Maximum = (int)(this.xp.ZoomGraficoNS.Max * this.xp.ZoomGraficoNS.Amplificazione);
                this.ZoomBarChartNS.Value = (int)(this.xp.ZoomGraficoNS.Level * this.xp.ZoomGraficoNS.Amplificazione);
                this.ZoomBarChartEO.Maximum = (int)(this.xp.ZoomGraficoEO.Max * this.xp.ZoomGraficoEO.Amplificazione);
                this.ZoomBarChartEO.Value = (int)(this.xp.ZoomGraficoEO.Level * this.xp.ZoomGraficoEO.Amplificazione);
                this.ZoomBarChartV.Maximum = (int)(this.xp.ZoomGraficoV.Max * this.xp.ZoomGraficoV.Amplificazione);
                this.ZoomBarChartV.Value = (int)(this.xp.ZoomGraficoV.Level * this.xp.ZoomGraficoV.Amplificazione);
            }
        }

        public void AggiornaTabSelezione()
        {
            if (Buffer == null) return;

            this.inputNumericBoxLONG.Value = (decimal)Buffer._LongPeriod;
            // The overlap is stored as a fraction and shown as a percentage, so 0.5 is displayed
            // as 50.
            this.inputNumericBoxOverlap.Value = (decimal)Buffer._Overlap * 100;
            this.inputCheckBoxPadding.Checked = Buffer.StatoOggetto.Padding;
            this.inputNumericBoxSelIniziale.Value = (decimal)Math.Round(xp._selezione_iniziale, 2);
            this.inputNumericBoxSelFinale.Value = (decimal)Math.Round(xp._selezione_finale, 2);

            C1.Win.FlexGrid.C1FlexGrid fg = (C1.Win.FlexGrid.C1FlexGrid)this.flexGridControlHostSelezioneManuale1.Control;
            // The grid is reset to its header row first, so the size check below passes whenever
            // windows exist, even an empty array. The rows are then rebuilt.
            fg.Rows.Count = 1;
            if (Buffer._Windows != null && Buffer._Windows.Length != fg.Rows.Count - 1)
            {
                fg.Rows.Count = Buffer._Windows.Length + 1;

                // Riempio la griglia
                for (int i = 0; i < Buffer._Windows.Length; i++)
                {
                    fg[i + 1, 0] = (i + 1);
                    fg[i + 1, 1] = Math.Round(Buffer._Windows[i].TempoIniziale, 3);
                    // A window ends at its start time plus the duration of its first recording,
                    // rounded to three decimals.
                    fg[i + 1, 2] = Math.Round(Buffer._Windows[i].TempoIniziale + Buffer._Windows[i]._Registrazioni[0].TempoRegistrazione, 3);
                }
            }

            this.inputNumericBoxSHORT.Value = (decimal)Buffer._ShortPeriod;
            this.inputNumericBoxSuperiore.Value = (decimal)Buffer._UB_lpa_spa;
            this.inputNumericBoxInferiore.Value = (decimal)Buffer._LB_lpa_spa;
			this.inputCheckBoxResiduali.Checked = xp.FinestreResiduali;

			c1InputPanel2.Width += 1;
        }

        /// <summary>
        /// Fills the spectral tab from Buffer. The grid fill is wrapped in ImpostaInserimento and
        /// TerminaInserimento calls on the host. Column 3 holds each window's selection flag, which
        /// ConvalidaTabSpettrale later reads back through Buffer.
        /// </summary>
        public void AggiornaTabSpettrale()
        {
            if (Buffer == null) return;

            this.inputNumericBoxFreqMassima.Value = (decimal)Buffer.StatoOggetto.f_max;
            this.inputNumericBoxFreqMinima.Value = (decimal)Buffer.StatoOggetto.f_min;
            this.inputNumericBoxFreqPasso.Value = (decimal)Buffer.StatoOggetto.f_delta;

            this.flexGridControlHostSelezioneSpettrale1.ImpostaInserimento();

            C1.Win.FlexGrid.C1FlexGrid fg = (C1.Win.FlexGrid.C1FlexGrid)this.flexGridControlHostSelezioneSpettrale1.Control;

            // When there are no windows, the row count is left as it was.
            if (Buffer._Windows != null && Buffer._Windows.Length != 0)
            {
                fg.Rows.Count = Buffer._Windows.Length + 1;
                // Riempio la griglia
                for (int i = 0; i < Buffer._Windows.Length; i++)
                {
                    fg[i + 1, 0] = (i + 1);
                    fg[i + 1, 1] = Math.Round(Buffer._Windows[i].TempoIniziale, 3);
                    fg[i + 1, 2] = Math.Round(Buffer._Windows[i].TempoIniziale + Buffer._Windows[i]._Registrazioni[0].TempoRegistrazione, 3);
                    fg[i + 1, 3] = Buffer._Windows[i].FinestraSelezionata;
                }
            }

            this.flexGridControlHostSelezioneSpettrale1.TerminaInserimento();

            // The combo index is the enum value cast to int, so the combo items must stay in the
            // same order as eTipoLisciamento. The same applies to SommaDirezionale below.
            this.inputComboBoxTipoLisciamento.SelectedIndex = (int)Buffer.StatoOggetto.TipoLisciamento;
            this.inputNumericBoxLisciamento.Value = (decimal)Buffer.StatoOggetto.Lisciamento;

            // The Konno coefficient label and box are shown only for Konno smoothing. For other
            // types they are hidden, and their value is not refreshed.
            if (Buffer.StatoOggetto.TipoLisciamento == HVInversion.eTipoLisciamento.Konno)
            {
                this.inputLabel40.Visibility = C1.Win.InputPanel.Visibility.Visible;
                this.inputNumericBoxKonno.Visibility = C1.Win.InputPanel.Visibility.Visible;
                this.inputNumericBoxKonno.Value = (decimal)Buffer.StatoOggetto.CoeffKonno;
            }
            else
            {
                this.inputLabel40.Visibility = C1.Win.InputPanel.Visibility.Hidden;
                this.inputNumericBoxKonno.Visibility = C1.Win.InputPanel.Visibility.Hidden;
            }

            this.inputCheckBoxTapering.Checked = Buffer.StatoOggetto.TAPERED;
            // The taper value can be edited only while tapering is switched on.
            this.inputNumericBoxTapering.Enabled = Buffer.StatoOggetto.TAPERED;
            this.inputNumericBoxTapering.Value = (decimal)Buffer.StatoOggetto.Tapering;
            this.inputComboBoxTipoSomma.SelectedIndex = (int)Buffer.StatoOggetto.SommaDirezionale;
            // The group header shows the peak frequency and its spread, for example "... 2.5 ± 0.3
            // Hz", using the default number formatting.
            this.inputGroupHeader15.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(5087, "Frequenza di picco: ") + Buffer.f0.ToString() + " ± " + Buffer.Sigmaf.ToString() + " Hz";

            this.c1InputPanel3.Width += 1;
        }

        /// <summary>
        /// Marks a check result on a label: translated "OK" in green when stato is true, translated
        /// "NO" in red otherwise.
        /// </summary>
        private void ModificaLabelDiVerifica(C1.Win.InputPanel.InputLabel lab, bool stato)
        {
            if (stato)
            {
                lab.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(1400, "OK");
                lab.ForeColor = Color.Green;
            }
            else
            {
                lab.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(1408, "NO");
                lab.ForeColor = Color.Red;
            }
        }
    }
}
