/*
 * Loads a three-component recording into the HV buffer and turns edits in the main form's controls
 * into changes on the project object xp. Most handlers copy one control value into xp or
 * Buffer.StatoOggetto, then set Modifica and revalidate or redraw. Three lists in xp (Modelli,
 * ModelliAttivi, ModelliMisFit) are kept index-aligned by the store and remove buttons.
 * CaricaTracce picks a reader by file extension and fills Buffer._TracceInput._Registrazioni with
 * the north-south, east-west and vertical traces. It then sets one sampling frequency on all three
 * traces and runs GeneraVettoreTempiTracce before reading TempoRegistrazione. The format helpers
 * read the file name from ofdTracce, so they run only after its dialog has returned OK.
 */
using FileStandard.Fenritix;
using FileStandard.SEG2;
using FileStandard.SEGY;
using FileStandard.SU;
using Dormeto.Geophysics;
using Dormeto.Translation;
using HVInversion;
using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using C1.Win.Command;
using C1.Win.FlexChart;
using C1.Win.FlexGrid;
using C1.Win.InputPanel;
using C1.Win.Ribbon;

namespace Easy_HVSR
{
    public partial class FMain : C1RibbonForm
    {
        private void inputCheckBoxVelCrescenti_CheckedChanged(object sender, EventArgs e)
        {
            // Unlike most handlers here, this one does not check Inserimento, so a programmatic
            // change of the box also writes xp and sets Modifica.
            xp.VelocitaCrescenti = inputCheckBoxVelCrescenti.Checked;
            Modifica = true;
            ConvalidaTabHV(false);
        }

        private void inputCheckBoxRiproducibile_CheckedChanged(object sender, EventArgs e)
        {
            RicercaRiproducibile = inputCheckBoxRiproducibile.Checked;
        }

        private void inputNumericBoxMaxIter_Validated(object sender, EventArgs e)
        {
            // Casting the numeric box value to int truncates toward zero, so 10.7 becomes 10
            // iterations.
            xp.MassimoNumeroIterazioni = (int)inputNumericBoxMaxIter.Value;
            Modifica = true;
            ConvalidaTabHV(false);
        }

        private void inputNumericBoxStendimento_Validated(object sender, EventArgs e)
        {
            // An empty box is stored as 0 instead of throwing on the null value.
            StendimentoDispersione = inputNumericBoxStendimento.ValueIsNull ? 0 : (double)inputNumericBoxStendimento.Value;
            // xp may not exist yet when this runs, so marking it unsaved is guarded;
            // StendimentoDispersione itself is a form field and is set either way.
            if (xp != null)
            {
                xp.Salvato = false;
            }
            // Suggestions are recomputed only while their group is shown, which keeps hidden
            // panels from doing work on every edit.
            if (grpSuggerimenti != null && grpSuggerimenti.Visible)
            {
                RicalcolaSuggerimenti();
            }
        }

        private void inputCheckBoxPiuModelli_CheckedChanged(object sender, EventArgs e)
        {
            // While Inserimento is set, a change of the box writes nothing into xp and triggers no
            // refresh.
            if (Inserimento)
            {
                return;
            }
            xp.PiuModelli = inputCheckBoxPiuModelli.Checked;
            // The model grid and both of its buttons are usable only while several models are
            // allowed.
            flexGridModelliControlHost1.Enabled = this.xp.PiuModelli;
            inputButtonMemorizzaModello.Enabled = this.xp.PiuModelli;
            inputButtonRimuoviModello.Enabled = this.xp.PiuModelli;
            AggiornaContenutoControlli(true);
            AggiornaGraficoHV();
        }

        private void inputButtonMemorizzaModello_Click(object sender, EventArgs e)
        {
            // The three lists are created on first use. They are index-aligned: entry i of each
            // describes the same stored model.
            if (xp.Modelli == null)
            {
                this.xp.Modelli = new System.Collections.Generic.List<HVInversion.cStratigrafia>();
            }
            if (xp.ModelliAttivi == null)
            {
                this.xp.ModelliAttivi = new System.Collections.Generic.List<bool>();
            }
            if (xp.ModelliMisFit == null)
            {
                this.xp.ModelliMisFit = new System.Collections.Generic.List<string>();
            }
            // Nothing is stored for an empty stratigraphy. The lists created just above remain,
            // empty or as they were.
            if (this.Buffer.Stratigrafia == null || this.Buffer.Stratigrafia.Strati == null || this.Buffer.Stratigrafia.Strati.Length == 0)
            {
                return;
            }
            // The three Adds run together to keep the lists aligned. The stored misfit is the
            // label's current text, not a recomputed number.
            this.xp.Modelli.Add(this.Buffer.Stratigrafia.Clona());
            this.xp.ModelliAttivi.Add(true);
            this.xp.ModelliMisFit.Add(inputLabelMisfit.Text);
            flexGridModelliControlHost1.Aggiorna();
        }

        private void inputButtonRimuoviModello_Click(object sender, EventArgs e)
        {
            // Grid rows are offset by one from list positions, so RowSel 3 removes Modelli[2]. A
            // selection of row 0 or no selection (-1) gives a negative index and the handler
            // exits.
            int Indice = ((C1FlexGrid)flexGridModelliControlHost1.Control).RowSel - 1;
            if (Indice < 0 || Indice >= xp.Modelli.Count)
            {
                return;
            }
            // The same index is removed from all three lists so they stay aligned.
            xp.Modelli.RemoveAt(Indice);
            xp.ModelliAttivi.RemoveAt(Indice);
            xp.ModelliMisFit.RemoveAt(Indice);
            // When the last model goes, the flag and misfit lists are replaced with new empty
            // lists.
            if (xp.Modelli.Count == 0)
            {
                xp.ModelliAttivi = new System.Collections.Generic.List<bool>();
                xp.ModelliMisFit = new System.Collections.Generic.List<string>();
            }
            AggiornaContenutoControlli(true);
            AggiornaGraficoHV();
        }

        private void inputButtonCercaLocalizzazione_Click_1(object sender, EventArgs e)
        {
            string Zona = inputTextBoxZona.Text;
            // A null or empty zone leaves xp.Zona and the map untouched.
            if (Zona != null && Zona != "")
            {
                xp.Zona = Zona;
                WB.Navigate(xp.Zona, true);
            }
        }

        private void inputButtonCercaCoordinate_Click(object sender, EventArgs e)
        {
            // Both latitude and longitude must be non-empty. Altitude is copied as it stands, even
            // when empty, but it is not passed to the map.
            if (inputTextBoxLatitudine.Text != "" && inputTextBoxLongitudine.Text != "")
            {
                xp.Latitudine = inputTextBoxLatitudine.Text;
                xp.Longitudine = inputTextBoxLongitudine.Text;
                xp.Altitudine = inputTextBoxAltitudine.Text;
                WB.Navigate(xp.Latitudine, xp.Longitudine, true);
            }
        }

        private void inputTextBoxZona_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                // Return in the zone box calls the search handler directly with a fresh EventArgs.
                inputButtonCercaLocalizzazione_Click_1(sender, new System.EventArgs());
            }
        }

        private void inputTextBoxLatitudine_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                // Return in either coordinate box goes through the search button's click.
                inputButtonCercaCoordinate.PerformClick();
            }
        }

        private void inputTextBoxLongitudine_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                inputButtonCercaCoordinate.PerformClick();
            }
        }

        private void ValidaControlliTabGenerale(object sender, EventArgs e)
        {
            ConvalidaTabGenerale(false);
        }

        private void inputButtonImporta_Click(object sender, EventArgs e)
        {
            // LeggiXML runs first, so the controls refresh from whatever state it leaves.
            LeggiXML();
            AggiornaContenutoControlli(true);
        }

        private void inputNumericBoxTapering_Validated(object sender, EventArgs e)
        {
            // The tapering amount is written to the buffer state with no range check here.
            Buffer.StatoOggetto.Tapering = (double)inputNumericBoxTapering.Value;
        }

        private void inputCheckBoxTapering_CheckedChanged(object sender, EventArgs e)
        {
            Buffer.StatoOggetto.TAPERED = inputCheckBoxTapering.Checked;
            // The amount box is editable only while tapering is on.
            inputNumericBoxTapering.Enabled = this.Buffer.StatoOggetto.TAPERED;
        }

        public void CaricaTracce()
        {
            // Every load path below starts from the file chosen here. The format helpers read
            // ofdTracce.FileName again.
            if (ofdTracce.ShowDialog() == DialogResult.OK)
            {
                // The previous cursor is kept so the exit paths can put it back.
                Cursor cursor = Cursor.Current;
                Cursor.Current = Cursors.WaitCursor;
                try
                {
                    // The raw file bytes are kept in xp under the bare file name, for example
                    // "rec.sg2" for a full path ending in that name. The dictionary is replaced,
                    // so only the latest file is held. Any read error is swallowed and loading
                    // goes on.
                    if (File.Exists(ofdTracce.FileName))
                    {
                        string fn = Path.GetFileName(ofdTracce.FileName);
                        xp.FileSorgenteTracce = new Dictionary<string, byte[]> { [fn] = File.ReadAllBytes(ofdTracce.FileName) };
                    }
                }
                catch { /* best effort */ }
                // Upper-casing makes the extension match case-insensitive, so ".sg2" is handled as
                // ".SG2".
                string Estensione = Path.GetExtension(ofdTracce.FileName).ToUpper();

                // With no buffer yet, the project's HV object becomes the target of the load.
                if (Buffer == null)
                {
                    Buffer = xp.HV;
                }
                // An existing window selection is cleared before new traces are loaded.
                if (Buffer._Windows != null && Buffer._Windows.Length != 0)
                {
                    Buffer.AzzeraSelezioneFinestre();
                }

                // This branch covers .SEG2, .SG2 and .DAT. Like .SAF, it is not gated by
                // FunzioneAbilitata, unlike the other formats.
                if (Estensione == ".SEG2" || Estensione == ".SG2" || Estensione == ".DAT")
                {

                    ClassSeg2 seg = new ClassSeg2();
                    seg.Estrai(ofdTracce.FileName);


                    // At least three traces are needed for the three components. Otherwise the
                    // user may choose text import instead, and loading stops here.
                    if (seg.Tracce == null || seg.Tracce.Count < 3)
                    {
                        if (FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5211), ClassTranslate.Translate().Lr(5163), MessageBoxButtons.YesNo) == DialogResult.Yes)
                        {
                            ImportaComeFileDiTesto();
                        }

                        Cursor.Current = cursor;
                        return;
                    }

                    // A fresh three-slot array replaces any earlier traces. Slot 0 is north-south,
                    // 1 east-west and 2 vertical, as the dialog's index names show.
                    Buffer._TracceInput._Registrazioni = new HVInversion.sTraccia[3];
                    FormOrdinaTracceSEG2 FormOrdina = new FormOrdinaTracceSEG2();
                    Application.UseWaitCursor = false;
                    Application.DoEvents(); // per togliere la clessidra dalla finestra seguente perchč scompare dopo la selezione
                    FormOrdina.StartPosition = FormStartPosition.CenterScreen;
                    FormOrdina.ShowDialog(this);

                    // The user maps file traces to components in the ordering dialog, and its
                    // three indices pick the traces.
                    int Ind1 = FormOrdina.IndexNS;
                    int Ind2 = FormOrdina.IndexEO;
                    int Ind3 = FormOrdina.IndexV;

                    FormOrdina.Dispose();

                    // The selected traces' sample arrays are assigned into the component slots in
                    // the order north-south, east-west, vertical.
                    Buffer._TracceInput._Registrazioni[0].Traccia = seg.Tracce[Ind1].Samples;
                    Buffer._TracceInput._Registrazioni[1].Traccia = seg.Tracce[Ind2].Samples;
                    Buffer._TracceInput._Registrazioni[2].Traccia = seg.Tracce[Ind3].Samples;

                    // TryParse sets Intervallo to 0 when parsing fails, so the initial 1 never
                    // survives a bad string. A string of "0.004" gives 0.004 s.
                    double Intervallo = 1;
                    double.TryParse(seg.Tracce[0].SAMPLE_INTERVAL,out Intervallo);
                    // An unreadable or zero interval makes the user enter the frequency. With 200
                    // entered, Intervallo becomes 0.005 and the frequency becomes 200 Hz again.
                    if (Intervallo == 0)
                    {
                        FormFreq FormFreq = new FormFreq();
                        FormFreq.StartPosition = FormStartPosition.CenterScreen;
                        FormFreq.ShowDialog();
                        Intervallo = (double)1 / FormFreq.freq;
                    }
                    Application.UseWaitCursor = true;
                    Application.DoEvents(); // per togliere la clessidra dalla finestra seguente perchč scompare dopo la selezione
                    // The frequency is the reciprocal of the interval, rounded to two decimals. An
                    // interval of 0.003 gives 333.33 Hz.
                    Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento = Math.Round(1 / Intervallo, 2);

                    // This format accepts up to 3000 Hz. An interval of 0.00025 s gives 4000 Hz,
                    // which drops the loaded traces and shows a message.
                    if (Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento > 3000)
                    {
                        Buffer._TracceInput._Registrazioni = null;
                        FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5212), ClassTranslate.Translate().Lr(5163), MessageBoxButtons.OK);

                        Cursor.Current = cursor;
                        return;
                    }
                    // All three components share the first trace's frequency.
                    Buffer._TracceInput._Registrazioni[1].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;
                    Buffer._TracceInput._Registrazioni[2].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;

                    // Time vectors are generated only after all three frequencies are set.
                    GeneraVettoreTempiTracce();

                    // The final selection is set to the first trace's recording time, which is
                    // read after GeneraVettoreTempiTracce has run.
                    xp._selezione_finale = Buffer._TracceInput._Registrazioni[0].TempoRegistrazione;

                    // Zoom is updated before the controls and the trace charts are redrawn.
                    AggiornaZoomTracce();
                    AggiornaContenutoControlli(true);
                    AggiornaGraficiTracce(false);
                }
                else if (Estensione == ".SEGY" || Estensione == ".SGY")
                {
                    // When FunzioneAbilitata returns false, the method returns without loading
                    // this format.
                    if (!ClassRegistrazione.FunzioneAbilitata())
                    {
                        return;
                    }

                    // On a false result the helper has already put back the cursor, and
                    // CaricaTracce ends without setting Modifica.
                    if (!LeggiTracceSEGY(cursor)) return;
                }
                else if (Estensione == ".SU")
                {
                    if (!ClassRegistrazione.FunzioneAbilitata())
                    {
                        return;
                    }

                    if (!LeggiTracceSU(cursor)) return;
                }
                else if (Estensione == ".TXT")
                {
                    if (!ClassRegistrazione.FunzioneAbilitata())
                    {
                        return;
                    }
                    // The import dialog returns the traces, their unit and the sampling frequency
                    // through its ref arguments.
                    ImportaDialog importa = new ImportaDialog(this);
                    double[][] Tracce = null;
                    string Unita = "";
                    double Frq = 1;
                    Application.UseWaitCursor = false;
                    Application.DoEvents(); // per togliere la clessidra dalla finestra seguente perchč scompare dopo la selezione
                    // A cancelled import leaves the buffer as it was.
                    if (importa.FinstraDialogo(ofdTracce.FileName, ref Tracce, ref Unita, ref Frq) == DialogResult.Cancel)
                    {
                        Cursor.Current = cursor;
                        return;
                    }
                    Application.UseWaitCursor = true;
                    Application.DoEvents(); // per togliere la clessidra dalla finestra seguente perchč scompare dopo la selezione

                    // The first returned trace must exist and hold samples. Tracce[1] and
                    // Tracce[2] are then used without further checks.
                    if (Tracce == null||Tracce[0] == null || Tracce[0].Length == 0)
                    {
                        return;
                    }

                    // The existing array is reused when present, and a three-slot one is created
                    // otherwise.
                    if (Buffer._TracceInput._Registrazioni == null)
                    {
                        Buffer._TracceInput._Registrazioni = new HVInversion.sTraccia[3];
                    }
                    Buffer._TracceInput._Registrazioni[0].Traccia = Tracce[0];
                    Buffer._TracceInput._Registrazioni[1].Traccia = Tracce[1];
                    Buffer._TracceInput._Registrazioni[2].Traccia = Tracce[2];

                    // The frequency comes straight from the dialog with no rounding. Text input
                    // accepts at most 1000 Hz.
                    Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento = Frq;
                    xp.UnitaMisura = Unita;
                    if (Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento > 1000)
                    {
                        // Clearing the array on rejection leaves no partly loaded traces behind.
                        Buffer._TracceInput._Registrazioni = null;
                        FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5212), ClassTranslate.Translate().Lr(5163), MessageBoxButtons.OK);

                        Cursor.Current = cursor;
                        return;
                    }
                    Buffer._TracceInput._Registrazioni[1].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;
                    Buffer._TracceInput._Registrazioni[2].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;

                    GeneraVettoreTempiTracce();

                    // This runs after GeneraVettoreTempiTracce, as in every branch.
                    xp._selezione_finale = Buffer._TracceInput._Registrazioni[0].TempoRegistrazione;

                    AggiornaZoomTracce();
                    AggiornaContenutoControlli(true);
                    AggiornaGraficiTracce(false);

                }
                else if (Estensione == ".SAF")
                {
                    // importazione come txt
                    ImportaDialog importa = new ImportaDialog(this);
                    // .SAF is read with the same text import dialog and steps as .TXT, but without
                    // the FunzioneAbilitata check.
                    double[][] Tracce = null;
                    string Unita = "";
                    double Frq = 1;
                    Application.UseWaitCursor = false;
                    Application.DoEvents(); // per togliere la clessidra dalla finestra seguente perchč scompare dopo la selezione
                    if (importa.FinstraDialogo(ofdTracce.FileName, ref Tracce, ref Unita, ref Frq) == DialogResult.Cancel)
                    {
                        Cursor.Current = cursor;
                        return;
                    }
                    Application.UseWaitCursor = true;
                    Application.DoEvents(); // per togliere la clessidra dalla finestra seguente perchč scompare dopo la selezione

                    // Unlike the .TXT branch, an empty result here also puts back the cursor.
                    if (Tracce == null || Tracce[0] == null || Tracce[0].Length == 0)
                    {
                        Cursor.Current = cursor;
                        return;
                    }

                    if (Buffer._TracceInput._Registrazioni == null)
                    {
                        Buffer._TracceInput._Registrazioni = new HVInversion.sTraccia[3];
                    }
                    Buffer._TracceInput._Registrazioni[0].Traccia = Tracce[0];
                    Buffer._TracceInput._Registrazioni[1].Traccia = Tracce[1];
                    Buffer._TracceInput._Registrazioni[2].Traccia = Tracce[2];

                    Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento = Frq;
                    xp.UnitaMisura = Unita;
                    // The same 1000 Hz limit as for text input applies.
                    if (Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento > 1000)
                    {
                        Buffer._TracceInput._Registrazioni = null;
                        FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5212), ClassTranslate.Translate().Lr(5163), MessageBoxButtons.OK);

                        Cursor.Current = cursor;
                        return;
                    }
                    Buffer._TracceInput._Registrazioni[1].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;
                    Buffer._TracceInput._Registrazioni[2].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;

                    GeneraVettoreTempiTracce();

                    xp._selezione_finale = Buffer._TracceInput._Registrazioni[0].TempoRegistrazione;

                    AggiornaZoomTracce();
                    AggiornaContenutoControlli(true);
                    AggiornaGraficiTracce(false);

                }
                else if (Estensione == ".DTA")
                {
                    // .DTA loading also requires FunzioneAbilitata.
                    if (!ClassRegistrazione.FunzioneAbilitata())
                    {
                        return;
                    }

                    // A false result from the helper ends the method here, the same way as the
                    // SEG-Y and SU branches.
                    if (!LeggiTracceDTA(cursor)) return;
                }
                else if (Estensione == ".DRM")
                {
                    if (!ClassRegistrazione.FunzioneAbilitata())
                    {
                        return;
                    }

                    // A false result from the .DRM helper ends the method in the same way.
                    if (!LeggiTracceDRM(cursor)) return;
                }
                else
                {
                    // An unknown extension loads nothing. Modifica is still set to true at the end
                    // of the method.
                    Modifica = false;
                }
                Cursor.Current = cursor;
            }
            else
            {
                Modifica = false;
            }
            // Every path that reaches this point, including a cancelled file dialog, leaves
            // Modifica true.
            Modifica = true;
        }

        /// <summary>
        /// The SEG-Y branch of CaricaTracce behind the licence check, on ofdTracce.FileName; false
        /// where CaricaTracce stops there.
        /// </summary>
        private bool LeggiTracceSEGY(Cursor cursor)
        {
            // Estrai parses the file into seg.Tracce.
            ClassSEGY seg = new ClassSEGY();
            seg.Estrai(ofdTracce.FileName);


            // As in the SEG-2 branch, fewer than three traces offers text import and returns
            // false.
            if (seg.Tracce == null || seg.Tracce.Count < 3)
            {
                if (FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5211), ClassTranslate.Translate().Lr(5163), MessageBoxButtons.YesNo) == DialogResult.Yes)
                {
                    ImportaComeFileDiTesto();
                }

                Cursor.Current = cursor;
                return false;
            }


            // The same ordering dialog as for SEG-2 picks the three component indices.
            FormOrdinaTracceSEG2 FormOrdina = new FormOrdinaTracceSEG2();
            Application.UseWaitCursor = false;
            Application.DoEvents(); // per togliere la clessidra dalla finestra seguente perchč scompare dopo la selezione
            FormOrdina.StartPosition = FormStartPosition.CenterScreen;
            FormOrdina.ShowDialog(this);

            int Ind1 = FormOrdina.IndexNS;
            int Ind2 = FormOrdina.IndexEO;
            int Ind3 = FormOrdina.IndexV;

            FormOrdina.Dispose();
            Application.UseWaitCursor = true;
            Application.DoEvents(); // per togliere la clessidra dalla finestra precedente perchč scompare dopo la selezione

            // Each component gets a new array sized to the first trace's sample count, and the
            // selected samples are copied into it one by one.
            Buffer._TracceInput._Registrazioni = new HVInversion.sTraccia[3];
            for (int k = 0; k < 3; k++) Buffer._TracceInput._Registrazioni[k].Traccia = new double[seg.Tracce[0].Samples.Length];
            // The loop bound comes from trace 0, so every component ends up with exactly that many
            // samples.
            for (int i = 0; i < seg.Tracce[0].Samples.Length; i++)
            {
                Buffer._TracceInput._Registrazioni[0].Traccia[i] = seg.Tracce[Ind1].Samples[i];
                Buffer._TracceInput._Registrazioni[1].Traccia[i] = seg.Tracce[Ind2].Samples[i];
                Buffer._TracceInput._Registrazioni[2].Traccia[i] = seg.Tracce[Ind3].Samples[i];
            }


            // SampleInterval is in µs.
            Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento = seg.Tracce[0].SampleInterval / 1000000.0;
            // The interval is converted to seconds first and then inverted. 2000 µs becomes 0.002
            // s, which gives 500 Hz. 500 µs would give 2000 Hz and be rejected below.
            Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento = (double)1 / Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;

            // SEG-Y accepts at most 1000 Hz. On rejection the traces are dropped and false is
            // returned.
            if (Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento > 1000)
            {
                Buffer._TracceInput._Registrazioni = null;
                FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5212), ClassTranslate.Translate().Lr(5163), MessageBoxButtons.OK);

                Cursor.Current = cursor;
                return false;
            }
            Buffer._TracceInput._Registrazioni[1].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;
            Buffer._TracceInput._Registrazioni[2].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;

            // The frequencies are copied to all three components before time generation, as in
            // CaricaTracce.
            GeneraVettoreTempiTracce();

            xp._selezione_finale = Buffer._TracceInput._Registrazioni[0].TempoRegistrazione;


            AggiornaZoomTracce();
            AggiornaContenutoControlli(true);
            AggiornaGraficiTracce(false);
            return true;
        }

        /// <summary>
        /// The SU branch of CaricaTracce behind the licence check, on ofdTracce.FileName; false
        /// where CaricaTracce stops there.
        /// </summary>
        private bool LeggiTracceSU(Cursor cursor)
        {
            // The constructor reads the file itself, and no separate extraction call follows.
            ClassSU seg = new ClassSU(ofdTracce.FileName);

            // Fewer than three traces leads to the same text-import offer as in the other readers.
            if (seg.Tracce == null || seg.Tracce.Count < 3)
            {
                if (FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5211), ClassTranslate.Translate().Lr(5163), MessageBoxButtons.YesNo) == DialogResult.Yes)
                {
                    ImportaComeFileDiTesto();
                }

                Cursor.Current = cursor;
                return false;
            }

            Application.UseWaitCursor = false;
            Application.DoEvents(); // per togliere la clessidra dalla finestra seguente perchč scompare dopo la selezione
            FormOrdinaTracceSEG2 FormOrdina = new FormOrdinaTracceSEG2();
            FormOrdina.StartPosition = FormStartPosition.CenterScreen;
            FormOrdina.ShowDialog(this);

            int Ind1 = FormOrdina.IndexNS;
            int Ind2 = FormOrdina.IndexEO;
            int Ind3 = FormOrdina.IndexV;

            FormOrdina.Dispose();
            Application.UseWaitCursor = true;
            Application.DoEvents(); // per togliere la clessidra dalla finestra precedente perchč scompare dopo la selezione

            Buffer._TracceInput._Registrazioni = new HVInversion.sTraccia[3];
            // SU traces are read through ClassTracciaSEGY to reach Samples and SampleInterval.
            // Array sizes come from trace 0.
            for (int k = 0; k < 3; k++) Buffer._TracceInput._Registrazioni[k].Traccia = new double[((ClassTracciaSEGY)seg.Tracce[0]).Samples.Length];
            for (int i = 0; i < ((ClassTracciaSEGY)seg.Tracce[0]).Samples.Length; i++)
            {
                Buffer._TracceInput._Registrazioni[0].Traccia[i] = ((ClassTracciaSEGY)seg.Tracce[Ind1]).Samples[i];
                Buffer._TracceInput._Registrazioni[1].Traccia[i] = ((ClassTracciaSEGY)seg.Tracce[Ind2]).Samples[i];
                Buffer._TracceInput._Registrazioni[2].Traccia[i] = ((ClassTracciaSEGY)seg.Tracce[Ind3]).Samples[i];
            }


            // SampleInterval is in µs.
            Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento = ((ClassTracciaSEGY)seg.Tracce[0]).SampleInterval / 1000000.0;
            // The same µs-to-Hz conversion as for SEG-Y is used: 4000 µs gives 0.004 s, which
            // gives 250 Hz.
            Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento = (double)1 / Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;

            // The upper limit is 1000 Hz, as for SEG-Y.
            if (Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento > 1000)
            {
                Buffer._TracceInput._Registrazioni = null;
                FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5212), ClassTranslate.Translate().Lr(5163), MessageBoxButtons.OK);

                Cursor.Current = cursor;
                return false;
            }
            Buffer._TracceInput._Registrazioni[1].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;
            Buffer._TracceInput._Registrazioni[2].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;

            GeneraVettoreTempiTracce();

            xp._selezione_finale = Buffer._TracceInput._Registrazioni[0].TempoRegistrazione;


            AggiornaZoomTracce();
            AggiornaContenutoControlli(true);
            AggiornaGraficiTracce(false);
            return true;
        }

        /// <summary>
        /// The Fenritix .DTA branch of CaricaTracce behind the licence check, on ofdTracce.FileName;
        /// false where CaricaTracce stops there.
        /// </summary>
        private bool LeggiTracceDTA(Cursor cursor)
        {
            // estrai parses the file into ar.Tracce.
            ClassFenritix ar = new ClassFenritix();
            ar.estrai(ofdTracce.FileName);

            // This check needs at least four traces. A file with exactly three is treated as too
            // short.
            if (ar.Tracce == null || ar.Tracce.Count <= 3)
            {
                if (FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5211), ClassTranslate.Translate().Lr(5163), MessageBoxButtons.YesNo) == DialogResult.Yes)
                {
                    ImportaComeFileDiTesto();
                }

                Cursor.Current = cursor;
                return false;
            }

            // No ordering dialog is shown. Trace 0 goes to the vertical slot, trace 1 to
            // north-south and trace 2 to east-west.
            Buffer._TracceInput._Registrazioni = new HVInversion.sTraccia[3];
            Buffer._TracceInput._Registrazioni[2].Traccia = ar.Tracce[0].Samples;
            Buffer._TracceInput._Registrazioni[0].Traccia = ar.Tracce[1].Samples;
            Buffer._TracceInput._Registrazioni[1].Traccia = ar.Tracce[2].Samples;


            // SAMPLE_INTERVAL is numeric here, so no parsing is done. Its reciprocal is taken
            // without rounding, so 0.005 gives 200 Hz.
            Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento = ar.Tracce[0].SAMPLE_INTERVAL;
            Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento = (double)1 / Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;

            // Values above 1000 Hz are rejected, the same as the other helpers.
            if (Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento > 1000)
            {
                Buffer._TracceInput._Registrazioni = null;
                FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5212), ClassTranslate.Translate().Lr(5163), MessageBoxButtons.OK);

                Cursor.Current = cursor;
                return false;
            }
            Buffer._TracceInput._Registrazioni[1].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;
            Buffer._TracceInput._Registrazioni[2].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;

            // Time vectors are generated only after all three frequencies are set.
            GeneraVettoreTempiTracce();

            xp._selezione_finale = Buffer._TracceInput._Registrazioni[0].TempoRegistrazione;

            

            AggiornaZoomTracce();
            AggiornaContenutoControlli(true);
            AggiornaGraficiTracce(false);
            return true;
        }

        /// <summary>
        /// The Sara .DRM branch of CaricaTracce behind the licence check, on ofdTracce.FileName;
        /// false where CaricaTracce stops there.
        /// </summary>
        private bool LeggiTracceDRM(Cursor cursor)
        {
            // Estrai parses the file. The traces are then read through the object's ClassSeg2
            // view.
            ClassDRMSara seg = new ClassDRMSara();
            seg.Estrai(ofdTracce.FileName);

            // Fewer than three traces leads to the text-import offer and a false result.
            if (((ClassSeg2)seg).Tracce == null || ((ClassSeg2)seg).Tracce.Count < 3)
            {
                if (FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5211), ClassTranslate.Translate().Lr(5163), MessageBoxButtons.YesNo) == DialogResult.Yes)
                {
                    ImportaComeFileDiTesto();
                }
                Cursor.Current = cursor;
                return false;
            }

            // The component array is created before the ordering dialog opens, so a rejection
            // below sets it back to null.
            Buffer._TracceInput._Registrazioni = new HVInversion.sTraccia[3];

            FormOrdinaTracceSEG2 FormOrdina = new FormOrdinaTracceSEG2();
            Application.UseWaitCursor = false;
            Application.DoEvents(); // per togliere la clessidra dalla finestra seguente perchč scompare dopo la selezione
            FormOrdina.StartPosition = FormStartPosition.CenterScreen;
            FormOrdina.ShowDialog(this);

            int Ind1 = FormOrdina.IndexNS;
            int Ind2 = FormOrdina.IndexEO;
            int Ind3 = FormOrdina.IndexV;

            FormOrdina.Dispose();
            Application.UseWaitCursor = true;
            Application.DoEvents(); // per togliere la clessidra dalla finestra precedente perchč scompare dopo la selezione

            // As in the SEG-2 branch, the selected traces' sample arrays are assigned into the
            // component slots.
            Buffer._TracceInput._Registrazioni[0].Traccia = ((ClassSeg2)seg).Tracce[Ind1].Samples;
            Buffer._TracceInput._Registrazioni[1].Traccia = ((ClassSeg2)seg).Tracce[Ind2].Samples;
            Buffer._TracceInput._Registrazioni[2].Traccia = ((ClassSeg2)seg).Tracce[Ind3].Samples;

            double Frq = 1;
            // TryParse sets Frq to 0 on failure. Despite its name, Frq holds the parsed sample
            // interval.
            double.TryParse(((ClassSeg2)seg).Tracce[0].SAMPLE_INTERVAL, out Frq);
            
                // An interval of 0.002 gives 500 Hz. An interval of 0 gives positive infinity,
                // which Math.Round keeps, so the limit check below rejects the file.
                Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento = Math.Round(1 / Frq, 2);

            // Values above 1000 Hz are rejected here, while the SEG-2 branch allows up to 3000 Hz.
            if (Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento > 1000)
            {
                Buffer._TracceInput._Registrazioni = null;
                FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5212), ClassTranslate.Translate().Lr(5163), MessageBoxButtons.OK);

                Cursor.Current = cursor;
                return false;
            }
            Buffer._TracceInput._Registrazioni[1].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;
            Buffer._TracceInput._Registrazioni[2].FrequenzaCampionamento = Buffer._TracceInput._Registrazioni[0].FrequenzaCampionamento;

            // Time generation and the TempoRegistrazione read run in the same order as in
            // CaricaTracce.
            GeneraVettoreTempiTracce();

            xp._selezione_finale = Buffer._TracceInput._Registrazioni[0].TempoRegistrazione;


            // True is returned only after the zoom, controls and charts have been refreshed.
            AggiornaZoomTracce();
            AggiornaContenutoControlli(true);
            AggiornaGraficiTracce(false);
            return true;
        }
    }
}
