/*
 * Refreshes the H/V tab from Buffer and xp, draws the three component trace charts, and handles
 * form closing, undo/redo, selection-time validation and chart maximize/restore. AggiornaTabHV
 * turns Buffer's verification results into label states, then fills the model grid and summary
 * labels along a manual or an automatic branch chosen by xp.RicercaManuale. The Validated and
 * Validating handlers write edits straight into Buffer or xp and set Modifica. FormClosing reads
 * Modifica to decide whether the current tab must be validated before saving. Undo and Redo
 * replace Buffer with a clone of xp.HV and refresh every control.
 */
using C1.Win.C1Chart;
using C1.Win.FlexChart;
using C1.Win.FlexGrid;
using C1.Win.Ribbon;
using Dormeto;
using Dormeto.Geophysics;
using Dormeto.Report;
using Dormeto.Translation;
using Dormeto.Updater;
using Dormeto.WebBrowser;
using HVInversion;
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO.Compression;
using System.Windows.Forms;
using static System.Resources.ResXFileRef;
using System.Security.Principal;
using System.Security.Cryptography;
using System.Net.Mail;
using Microsoft.Win32;

namespace Easy_HVSR
{
    public partial class FMain : C1RibbonForm
    {
        /// <summary>
        ///  Aggiorna le label TAB HV in funzione ai criteri
        /// </summary>
        public void AggiornaTabHV()
        {
            // Returns with every control untouched when there is no Buffer or no _HVA, so the tab
            // keeps whatever it showed before.
            if (Buffer == null) return;
            if (Buffer._HVA == null) return;

            // Both headers start collapsed and are set again below from the check results.
            inputGroupHeader10.Collapsed = true;
            inputGroupHeader11.Collapsed = true;

            //Criteri affidabilita curva
            int apici = 0;

            // Three curve checks each add one to apici, and the combined label is marked only when
            // all three pass. For example, F0 and Nc passing with Sigma failing gives apici 2, so
            // label 31 shows failure.
            bool _check = Buffer.VerF0();
            if (_check) apici++;
            ModificaLabelDiVerifica(inputLabel17, _check);

            _check = Buffer.VerNc();
            if (_check) apici++;
            ModificaLabelDiVerifica(inputLabel19, _check);

            _check = Buffer.VerSigma();
            if (_check) apici++;
            ModificaLabelDiVerifica(inputLabel21, _check);

            _check = apici == 3 ? true : false;
            ModificaLabelDiVerifica(inputLabel31, _check);

            // A verified section is folded with a "VERIFICATA" title, while a failing one stays
            // open so the failing label stays visible.
            inputGroupHeader10.Collapsed = _check;
            if (_check)
                inputGroupHeader10.Text = ClassTranslate.Translate().Lr(5186, "Affidabilità curva H/V - VERIFICATA");
            else
                inputGroupHeader10.Text = ClassTranslate.Translate().Lr(5187, "Affidabilità curva H/V");

            //Criteri picco affidibile
            apici = 0;

            // Six peak criteria are counted the same way, but the peak passes with at least five
            // of them. Five passes give true and four give false.
            _check = Buffer.VerCrit1();
            if (_check) apici++;
            ModificaLabelDiVerifica(inputLabel23, _check);

            _check = Buffer.VerCrit2();
            if (_check) apici++;
            ModificaLabelDiVerifica(inputLabel25, _check);

            _check = Buffer.VerCrit3();
            if (_check) apici++;
            ModificaLabelDiVerifica(inputLabel27, _check);

            _check = Buffer.VerCrit4();
            if (_check) apici++;
            ModificaLabelDiVerifica(inputLabel29, _check);

            _check = Buffer.VerCrit5();
            if (_check) apici++;
            ModificaLabelDiVerifica(inputLabel33, _check);

            _check = Buffer.VerCrit6();
            if (_check) apici++;
            ModificaLabelDiVerifica(inputLabel35, _check);
            _check = apici >= 5 ? true : false;
            ModificaLabelDiVerifica(inputLabel37, _check);

            inputGroupHeader11.Collapsed = _check;
            if (_check)
                inputGroupHeader11.Text = ClassTranslate.Translate().Lr(5188, "Affidabilità picco - VERIFICATA");
            else
                inputGroupHeader11.Text = ClassTranslate.Translate().Lr(5189, "Affidabilità picco");

            this.Inserimento = true;

            // The single PiuModelli flag sets the checkbox and enables or disables the models grid
            // and both model buttons together.
            inputCheckBoxPiuModelli.Checked = xp.PiuModelli;
            flexGridModelliControlHost1.Enabled = xp.PiuModelli;
            inputButtonMemorizzaModello.Enabled = xp.PiuModelli;
            inputButtonRimuoviModello.Enabled = xp.PiuModelli;

            // With no stored models, the grid is cut to one row. Data rows start at index 1, as
            // the fill loops below show.
            if (xp.Modelli.Count > 0)
                flexGridModelliControlHost1.Aggiorna();
            else
                ((C1FlexGrid)flexGridModelliControlHost1.Control).Rows.Count = 1;

            this.Inserimento = false;

            // The manual branch fills only the value columns 0, 2, 5, 6 and 8. The automatic
            // branch also fills the bounds and constraint columns and styles the cells.
            if (xp.RicercaManuale)
            {
                inputRadioButtonManuale.Checked = true;
                inputRadioButtonAutomatico.Checked = false;
                flexGridControlHostModello1.ConfigurazioneRicercaManuale();

                if (Buffer.Stratigrafia != null && Buffer.Stratigrafia.Strati != null && Buffer.Stratigrafia.Strati.Length > 0)
                {
                    inputNumericBoxModi.Value = Buffer.Stratigrafia.nModi;
                    // ImpostaInserimento is called both before and after the grid writes,
                    // bracketing them.
                    flexGridControlHostModello1.ImpostaInserimento();
                    C1FlexGrid gridModello = (C1FlexGrid)flexGridControlHostModello1.Control;
                    // Row 0 is kept, so the grid gets one row per layer plus one. With 4 layers it
                    // has 5 rows, layer i goes to row i+1, and column 0 holds the 1-based layer
                    // number.
                    gridModello.Rows.Count = Buffer.Stratigrafia.Strati.Length + 1;
                    for (int i = 0; i < Buffer.Stratigrafia.Strati.Length; i++)
                    {
                        gridModello[i + 1, 0] = i + 1;
                        gridModello[i + 1, 2] = Math.Round(Buffer.Stratigrafia.Strati[i].H, 2);
                        // Rho is multiplied by 9.81 before display. For example, Rho 1.8 is shown
                        // as 17.66.
                        gridModello[i + 1, 5] = Math.Round(Buffer.Stratigrafia.Strati[i].Rho * 9.81, 2);
                        gridModello[i + 1, 6] = Math.Round(Buffer.Stratigrafia.Strati[i].v, 2);
                        // Vs is rounded to a whole number, while the other columns keep two
                        // decimals.
                        gridModello[i + 1, 8] = Math.Round(Buffer.Stratigrafia.Strati[i].Vs, 0);
                    }
                    flexGridControlHostModello1.ImpostaInserimento();
                }
                else
                {
                    // With no layers, the models grid is refreshed and the model grid is left with
                    // only its first row.
                    flexGridModelliControlHost1.Aggiorna();
                    ((C1FlexGrid)flexGridControlHostModello1.Control).Rows.Count = 1;
                }

                // f0 is shown unrounded, followed by the standard deviation taken at MaxHVIndex
                // and rounded to two decimals.
                inputLabelMassimoHV.Text = Buffer.f0.ToString() + " Hz" + " (±" + Math.Round(Buffer._StdDev[Buffer.MaxHVIndex], 2).ToString() + ")";// (from spectral maximum)
                if (Buffer.Stratigrafia._Ellitticita != null)
                {
                    // Scans row 0 of _Ellitticita for its largest value, where column i stands for
                    // frequency f_min + i·f_delta. With f_min 0.5, f_delta 0.1 and the maximum at
                    // i = 12, the label shows 1.7 Hz. The strict < keeps the first of equal
                    // maxima, and a maximum at column 0 leaves f_min.
                    double _ampMax = Buffer.Stratigrafia._Ellitticita[0, 0];
                    double _fMax = Buffer.StatoOggetto.f_min;
                    for (int i = 1; i < Buffer.Stratigrafia._Ellitticita.GetLength(1); i++)
                        if (_ampMax < Buffer.Stratigrafia._Ellitticita[0, i])
                        {
                            _ampMax = Buffer.Stratigrafia._Ellitticita[0, i];
                            _fMax = (i * Buffer.StatoOggetto.f_delta) + Buffer.StatoOggetto.f_min;
                        }
                    inputLabelMassimoEllitticita.Text = Math.Round(_fMax, 2).ToString() + " Hz";// (massimo fondamentale)
                }
                else
                    inputLabelMassimoEllitticita.Text = "n.n.";// not determined

                // Vseq is shown only when layers exist; otherwise the label reads "n.c.".
                if (Buffer.Stratigrafia != null && Buffer.Stratigrafia.Strati != null && Buffer.Stratigrafia.Strati.Length > 0)
                    inputLabelvs30.Text = Math.Round(Buffer.Stratigrafia.Vseq, 2).ToString() + " m/s";
                else
                    inputLabelvs30.Text = "n.c.";// not computed
                inputNumericBoxPianoPosa.Value = (decimal)Buffer.Stratigrafia.ProfonditaPianoPosa;
            }
            else
            {
                inputRadioButtonManuale.Checked = false;
                inputRadioButtonAutomatico.Checked = true;
                flexGridControlHostModello1.ConfigurazioneRicercaAutomatica();

                // The automatic branch also loads the increasing-velocity option, the reproducible
                // flag and the iteration limit.
                inputCheckBoxVelCrescenti.Checked = xp.VelocitaCrescenti;
                inputCheckBoxRiproducibile.Checked = RicercaRiproducibile;
                inputNumericBoxMaxIter.Value = xp.MassimoNumeroIterazioni;
                // A spread of zero or less leaves the box empty instead of showing the value.
                if (StendimentoDispersione > 0)
                    inputNumericBoxStendimento.Value = (decimal)StendimentoDispersione;
                else
                    inputNumericBoxStendimento.ValueIsNull = true;

                if (Buffer.Stratigrafia != null && Buffer.Stratigrafia.Strati != null && Buffer.Stratigrafia.Strati.Length > 0)
                {
                    inputNumericBoxModi.Value = Buffer.Stratigrafia.nModi;
                    flexGridControlHostModello1.ImpostaInserimento();
                    C1FlexGrid gridModello = (C1FlexGrid)flexGridControlHostModello1.Control;
                    gridModello.Rows.Count = Buffer.Stratigrafia.Strati.Length + 1;
                    for (int i = 0; i < Buffer.Stratigrafia.Strati.Length; i++)
                    {
                        gridModello[i + 1, 0] = i + 1;
                        // Bounds and constraint flags sit either side of each value. Thickness
                        // uses columns 1–4 around H in column 2, and shear modulus uses columns
                        // 7–10 around Vs in column 8.
                        gridModello[i + 1, 1] = Buffer.Stratigrafia.Strati[i].getLB(HVInversion.eTipoParametroStrato.Spessore);
                        gridModello[i + 1, 2] = Math.Round(Buffer.Stratigrafia.Strati[i].H, 2);
                        gridModello[i + 1, 3] = Buffer.Stratigrafia.Strati[i].getUB(HVInversion.eTipoParametroStrato.Spessore);
                        gridModello[i + 1, 4] = Buffer.Stratigrafia.Strati[i].getVincolo(HVInversion.eTipoParametroStrato.Spessore);
                        gridModello[i + 1, 5] = Math.Round(Buffer.Stratigrafia.Strati[i].Rho * 9.81, 2);
                        gridModello[i + 1, 6] = Math.Round(Buffer.Stratigrafia.Strati[i].v, 2);
                        gridModello[i + 1, 7] = Buffer.Stratigrafia.Strati[i].getLB(HVInversion.eTipoParametroStrato.ModuloTaglio);
                        gridModello[i + 1, 8] = Math.Round(Buffer.Stratigrafia.Strati[i].Vs, 0);
                        gridModello[i + 1, 9] = Buffer.Stratigrafia.Strati[i].getUB(HVInversion.eTipoParametroStrato.ModuloTaglio);
                        gridModello[i + 1, 10] = Buffer.Stratigrafia.Strati[i].getVincolo(HVInversion.eTipoParametroStrato.ModuloTaglio);

                        //metto in grigio le caselle vincolate
                        if (Buffer.Stratigrafia.Strati[i].getVincolo(HVInversion.eTipoParametroStrato.Spessore))
                        {
                            gridModello.SetCellStyle(i + 1, 1, gridModello.Styles["Congelato"]);
                            gridModello.SetCellStyle(i + 1, 3, gridModello.Styles["Congelato"]);
                        }
                        else
                        {
                            gridModello.SetCellStyle(i + 1, 1, gridModello.Styles["Due"]);
                            gridModello.SetCellStyle(i + 1, 3, gridModello.Styles["Due"]);
                        }
                        if (Buffer.Stratigrafia.Strati[i].getVincolo(HVInversion.eTipoParametroStrato.ModuloTaglio))
                        {
                            gridModello.SetCellStyle(i + 1, 7, gridModello.Styles["Congelato"]);
                            gridModello.SetCellStyle(i + 1, 9, gridModello.Styles["Congelato"]);
                        }
                        else
                        {
                            gridModello.SetCellStyle(i + 1, 7, gridModello.Styles["Due"]);
                            gridModello.SetCellStyle(i + 1, 9, gridModello.Styles["Due"]);
                        }
                    }
                    flexGridControlHostModello1.ImpostaInserimento();
                }
                else
                {
                    flexGridModelliControlHost1.Aggiorna();
                    ((C1FlexGrid)flexGridControlHostModello1.Control).Rows.Count = 1;
                }

                // Matches the manual branch except for the "+-" sign and the translated "n.n." and
                // "n.c." texts.
                inputLabelMassimoHV.Text = Buffer.f0.ToString() + " Hz" + " (+-" + Math.Round(Buffer._StdDev[Buffer.MaxHVIndex], 2).ToString() + ")";// (from spectral maximum)
                if (Buffer.Stratigrafia._Ellitticita != null)
                {
                    double _ampMax = Buffer.Stratigrafia._Ellitticita[0, 0];
                    double _fMax = Buffer.StatoOggetto.f_min;
                    for (int i = 1; i < Buffer.Stratigrafia._Ellitticita.GetLength(1); i++)
                        if (_ampMax < Buffer.Stratigrafia._Ellitticita[0, i])
                        {
                            _ampMax = Buffer.Stratigrafia._Ellitticita[0, i];
                            _fMax = (i * Buffer.StatoOggetto.f_delta) + Buffer.StatoOggetto.f_min;
                        }
                    inputLabelMassimoEllitticita.Text = Math.Round(_fMax, 2).ToString() + " Hz";// (massimo fondamentale)
                }
                else
                    inputLabelMassimoEllitticita.Text = ClassTranslate.Translate().Lr(5190, "n.n.");// not determined
                if (Buffer.Stratigrafia != null && Buffer.Stratigrafia.Strati != null && Buffer.Stratigrafia.Strati.Length > 0)
                    inputLabelvs30.Text = Math.Round(Buffer.Stratigrafia.Vseq, 2).ToString() + " m/s";
                else
                    inputLabelvs30.Text = ClassTranslate.Translate().Lr(5191, "n.c.");// not computed
                inputNumericBoxPianoPosa.Value = (decimal)Buffer.Stratigrafia.ProfonditaPianoPosa;
            }

            // Misfit is written only when positive; otherwise the label keeps its previous text.
            // Dispersion counts are appended only when DispersioneMasw exists and is not Vuota.
            if (Buffer.Stratigrafia.MisFit > 0)
            {
                inputLabelMisfit.Text = Math.Round(Buffer.Stratigrafia.MisFit, 4).ToString();
                if (DispersioneMasw != null && !DispersioneMasw.Vuota)
                    inputLabelMisfit.Text += "   (disp: " + DispersioneMasw.Punti.Count.ToString() + " importati, " + PuntiDispersioneUsati.ToString() + " usati)";
            }

            c1InputPanel4.Width += 10;
        }

        /// <summary>
        /// Creazione e visualizzazione grafici hv
        /// </summary>
        public void AggiornaGraficiTracce(bool CancellaTracce = false)
        {
            // With no usable first recording, all three charts are emptied and nothing is drawn.
            // Recordings 1 and 2 are read later without their own check.
            if (Buffer == null || Buffer._TracceInput._Registrazioni == null || Buffer._TracceInput._Registrazioni[0].Traccia == null || Buffer._TracceInput._Registrazioni[0].Traccia.Length == 0)
            {
                ChartNS.ChartGroups.Group0.ChartData.SeriesList.Clear();
                ChartEO.ChartGroups.Group0.ChartData.SeriesList.Clear();
                ChartUD.ChartGroups.Group0.ChartData.SeriesList.Clear();
                return;
            }

            // When CancellaTracce is false, no data is redrawn. Only series after index 0 are
            // removed, working backwards so each RemoveAt index stays valid. The count comes from
            // ChartNS alone and is applied to all three charts.
            if (!CancellaTracce)
            {
                if (ChartNS.ChartGroups.Group0.ChartData.SeriesList.Count > 1)
                    for (int i = ChartNS.ChartGroups.Group0.ChartData.SeriesList.Count - 1; i >= 1; i--) //Rimuovo ma lascio la serie in prima posizione
                    {
                        ChartNS.ChartGroups.Group0.ChartData.SeriesList.RemoveAt(i);
                        ChartEO.ChartGroups.Group0.ChartData.SeriesList.RemoveAt(i);
                        ChartUD.ChartGroups.Group0.ChartData.SeriesList.RemoveAt(i);
                    }
                return;
            }

            // The time vector is built only once, when xp.TempiTracce is still null.
            if (xp.TempiTracce == null)
                GeneraVettoreTempiTracce();

            //Label orizzontale
            ChartNS.ChartArea.AxisY.Text = "";
            ChartEO.ChartArea.AxisY.Text = "";
            ChartUD.ChartArea.AxisY.Text = "";
            // Takes the part of UnitaMisura after the first '/', so "mm/s" gives "s". Without a
            // '/', IndexOf returns -1, the start index becomes 0 and the whole string is used.
            string _unita = xp.UnitaMisura.Substring(xp.UnitaMisura.IndexOf('/') + 1);
            ChartNS.ChartArea.AxisX.Text = _unita;
            ChartEO.ChartArea.AxisX.Text = _unita;
            ChartUD.ChartArea.AxisX.Text = _unita;

            // Clearing and then adding one series leaves index 0 as the only series in each chart.
            ChartNS.ChartGroups.Group0.ChartData.SeriesList.Clear();
            ChartEO.ChartGroups.Group0.ChartData.SeriesList.Clear();
            ChartUD.ChartGroups.Group0.ChartData.SeriesList.Clear();

            ChartNS.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
            ChartEO.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();
            ChartUD.ChartGroups.Group0.ChartData.SeriesList.AddNewSeries();

            ChartNS.ChartGroups.Group0.ChartData.SeriesList[0].Label = ClassTranslate.Translate().Lr(5192, "Nord-Sud");
            ChartEO.ChartGroups.Group0.ChartData.SeriesList[0].Label = ClassTranslate.Translate().Lr(5193, "Est-Ovest");
            ChartUD.ChartGroups.Group0.ChartData.SeriesList[0].Label = ClassTranslate.Translate().Lr(1266, "Verticale");

            //Parametri grafico
            ChartNS.Legend.Visible = true;
            // Places each legend 20 pixels in from the right edge and 20 pixels down from the top
            // of its chart area.
            ChartNS.Legend.Location = new Point((ChartNS.ChartArea.Size.Width - ChartNS.Legend.Size.Width) - 20, 20);
            ChartNS.Legend.Style.BackColor = Color.White;

            ChartEO.Legend.Visible = true;
            ChartEO.Legend.Location = new Point((ChartEO.ChartArea.Size.Width - ChartEO.Legend.Size.Width) - 20, 20);
            ChartEO.Legend.Style.BackColor = Color.White;

            ChartUD.Legend.Visible = true;
            ChartUD.Legend.Location = new Point((ChartUD.ChartArea.Size.Width - ChartUD.Legend.Size.Width) - 20, 20);
            ChartUD.Legend.Style.BackColor = Color.White;

            //Parametri traccia
            ChartNS.ChartGroups.Group0.ChartData.SeriesList[0].LineStyle.Color = Configurazione.ColoreTracciaNS;
            ChartEO.ChartGroups.Group0.ChartData.SeriesList[0].LineStyle.Color = Configurazione.ColoreTracciaEO;
            ChartUD.ChartGroups.Group0.ChartData.SeriesList[0].LineStyle.Color = Configurazione.ColoreTracciaUD;

            ChartNS.ChartGroups.Group0.ChartData.SeriesList[0].SymbolStyle.Shape = SymbolShapeEnum.None;
            ChartEO.ChartGroups.Group0.ChartData.SeriesList[0].SymbolStyle.Shape = SymbolShapeEnum.None;
            ChartUD.ChartGroups.Group0.ChartData.SeriesList[0].SymbolStyle.Shape = SymbolShapeEnum.None;

            // All three charts share the same X time vector. Recordings 0, 1 and 2 fill the NS, EO
            // and UD charts in that order.
            ChartNS.ChartGroups.Group0.ChartData.SeriesList[0].X.CopyDataIn(xp.TempiTracce);
            ChartEO.ChartGroups.Group0.ChartData.SeriesList[0].X.CopyDataIn(xp.TempiTracce);
            ChartUD.ChartGroups.Group0.ChartData.SeriesList[0].X.CopyDataIn(xp.TempiTracce);
            ChartNS.ChartGroups.Group0.ChartData.SeriesList[0].Y.CopyDataIn(Buffer._TracceInput._Registrazioni[0].Traccia);
            ChartEO.ChartGroups.Group0.ChartData.SeriesList[0].Y.CopyDataIn(Buffer._TracceInput._Registrazioni[1].Traccia);
            ChartUD.ChartGroups.Group0.ChartData.SeriesList[0].Y.CopyDataIn(Buffer._TracceInput._Registrazioni[2].Traccia);

            // Each Y axis is symmetric around zero, spanning minus to plus its component's zoom
            // Level.
            ChartNS.ChartArea.AxisY.Max = xp.ZoomGraficoNS.Level;
            ChartNS.ChartArea.AxisY.Min = -xp.ZoomGraficoNS.Level;
            ChartEO.ChartArea.AxisY.Max = xp.ZoomGraficoEO.Level;
            ChartEO.ChartArea.AxisY.Min = -xp.ZoomGraficoEO.Level;
            ChartUD.ChartArea.AxisY.Max = xp.ZoomGraficoV.Level;
            ChartUD.ChartArea.AxisY.Min = -xp.ZoomGraficoV.Level;
        }

        private void FMain_FormClosing(object sender, FormClosingEventArgs e)
        {
            // With no xp, the form closes without any prompt.
            if (xp is null) return;
            // Asks only when the data is not saved or an edit is pending.
            if (!xp.Salvato || Modifica)
            {
                DialogResult _res = FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5194, "Salvare i dati prima di chiudere l'applicazione?"), ClassTranslate.Translate().Lr(5163, "Informazione"),
                        MessageBoxButtons.YesNoCancel);
                if (_res == DialogResult.Yes)
                {
                    // A pending edit is validated on the tab currently shown, indexes 0 to 4,
                    // before saving. Any other index skips validation.
                    if (Modifica)
                    {
                        //Il focus in TabPage non potendo perdersi i dati vanno salvati altrimenti persi
                        switch (DockTabGlobale.SelectedIndex)
                        {
                            case 0:
                                if (!ConvalidaTabGenerale(true))
                                    e.Cancel = true;
                                break;
                            case 1:
                                if (!ConvalidaTabTracce(true))
                                    e.Cancel = true;
                                break;
                            case 2:
                                if (!ConvalidaTabSelezione(true))
                                    e.Cancel = true;
                                break;
                            case 3:
                                if (!ConvalidaTabSpettrale(true))
                                    e.Cancel = true;
                                break;
                            case 4:
                                if (!ConvalidaTabHV(true))
                                    e.Cancel = true;
                                break;
                        }
                        // A tab that does not validate keeps the window open, without saving.
                        if (e.Cancel)
                            return;
                    }
                    // Closing is cancelled when saving fails, so the form stays open and the data
                    // is kept.
                    e.Cancel = SalvaProgetto(xp.NomeFile) == false;
                }
                else
                    e.Cancel = _res == DialogResult.Cancel;
            }
        }

        /// <summary>
        /// Undo works only when xp allows it. Buffer then becomes a clone of xp.HV, so later edits
        /// to Buffer do not change the stored history state.
        /// </summary>
        private void rbHomeModificaUndo_Click(object sender, EventArgs e)
        {
            if (!xp.UndoPossibile) return;
            xp.Undo();
            Buffer = xp.HV.Clona();
            AggiornaContenutoControlli(true);
        }

        private void rbHomeModificaRedo_Click(object sender, EventArgs e)
        {
            // Same flow as undo, but going forward through the history.
            if (!xp.RedoPossible) return;
            xp.Redo();
            Buffer = xp.HV.Clona();
            AggiornaContenutoControlli(true);
        }
        private void inputNumericBoxLONG_Validated(object sender, EventArgs e)
        {
            // Validated handlers copy the value into Buffer and flag the data as modified.
            Buffer._LongPeriod = (double)inputNumericBoxLONG.Value;
            Modifica = true;
        }
        private void inputNumericBoxOverlap_Validated(object sender, EventArgs e)
        {
            // The overlap is entered as a percentage and stored as a fraction, so 50 becomes 0.5.
            Buffer._Overlap = ((double)inputNumericBoxOverlap.Value / 100);
            Modifica = true;
        }
        /// <summary>
        /// Limits come from recording 0's duration. An end time beyond it is reset to that
        /// duration, rounded to two decimals, and e.Cancel keeps the focus in the box.
        /// </summary>
        private void inputNumericBoxSelFinale_Validating(object sender, CancelEventArgs e)
        {

            double selFinale = (double)inputNumericBoxSelFinale.Value;
            if (selFinale > Buffer._TracceInput._Registrazioni[0].TempoRegistrazione)
            {
                FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5195, "Il valore del tempo finale di selezione non può essere maggiore della durata della registrazione."), ClassTranslate.Translate().Lr(5165,// Max selection time cannot exceeds the measure duration.
                    "Messaggio di errore"), MessageBoxButtons.OK);
                inputNumericBoxSelFinale.Value = (decimal)Math.Round(Buffer._TracceInput._Registrazioni[0].TempoRegistrazione, 2);
                e.Cancel = true;
                return;
            }
            double selIniziale = (double)inputNumericBoxSelIniziale.Value;
            // An end not greater than the start is rejected and the typed value is left as it is.
            // Only a value passing both checks reaches xp._selezione_finale.
            if (selFinale <= selIniziale)
            {
                FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5196, "Il valore del tempo finale di selezione deve essere maggiore di quello iniziale."), ClassTranslate.Translate().Lr(5165, // End selection time must exceeds the initial selection time.
                    "Messaggio di errore"), MessageBoxButtons.OK);
                e.Cancel = true;
                return;
            }
            xp._selezione_finale = (double)inputNumericBoxSelFinale.Value;
            Modifica = true;
        }
        private void inputNumericBoxSelIniziale_Validating(object sender, CancelEventArgs e)
        {

            double selIniziale = (double)inputNumericBoxSelIniziale.Value;
            // A start beyond the recording is reset to 0 and the focus is held.
            if (selIniziale > Buffer._TracceInput._Registrazioni[0].TempoRegistrazione)
            {
                FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5197, "Il valore del tempo iniziale di selezione deve essere inferirore alla durata totale della registrazione."), ClassTranslate.Translate().Lr(5165, // Initial selection time must be less than the total measure duration.
                    "Messaggio di errore"), MessageBoxButtons.OK);
                inputNumericBoxSelIniziale.Value = 0;
                e.Cancel = true;
                return;
            }
            double selFinale = (double)inputNumericBoxSelFinale.Value;
            // Equal start and end are rejected too. For example, 30 and 30 fail because of the >=.
            if (selIniziale >= selFinale)
            {
                FinestraMessaggi.cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5198, "Il valore del tempo iniziale di selezione deve essere minore di quello finale."), ClassTranslate.Translate().Lr(5165, // Initial selection time must be less than the end selection time.
                    "Messaggio di errore"), MessageBoxButtons.OK);
                e.Cancel = true;
                return;
            }
            xp._selezione_iniziale = (double)inputNumericBoxSelIniziale.Value;
            Modifica = true;
        }

        /// <summary>
        /// Tiene in primo piano o minimizza i grafici nel tab Registrazioni
        /// </summary>
        private void PrimoPiano(int r, int c)
        {
            // Row 3 also moves ChartSpettri's area back to the origin.
            if (r == 3)
                ChartSpettri.ChartArea.Location = new Point(0, 0);
            // The chosen row and column get 100% and all others get 0%, so the cell at (r, c)
            // fills the panel. With three rows and r = 1, the heights become 0, 100 and 0.
            for (int i = 0; i < tableLayoutPanel1.RowCount; i++)
            {
                tableLayoutPanel1.RowStyles[i].SizeType = SizeType.Percent;
                if (i == r)
                    tableLayoutPanel1.RowStyles[i].Height = 100.0f;
                else
                    tableLayoutPanel1.RowStyles[i].Height = 0.0f;
            }

            for (int i = 0; i < tableLayoutPanel1.ColumnCount; i++)
            {
                tableLayoutPanel1.ColumnStyles[i].SizeType = SizeType.Percent;
                if (i == c)
                    tableLayoutPanel1.ColumnStyles[i].Width = 100.0f;
                else
                    tableLayoutPanel1.ColumnStyles[i].Width = 0.0f;
            }

        }

        /// <summary>
        /// Metodo invocato con il double click ripristina il grafico nel tab
        /// </summary>
        private void RipristinaConfigurazione()
        {
            // Rebuilds the default layout for the selected tab, indexes 0 to 4. Other indexes
            // change nothing.
            switch (DockTabGlobale.SelectedIndex)
            {
                case 0:
                    ConfigurazioneDatiGenerali();
                    break;
                case 1:
                    ConfigurazioneTracce();
                    break;
                case 2:
                    ConfigurazioneSelezione();
                    break;
                case 3:
                    ConfigurazioneAnalisiSpettrale();
                    break;
                case 4:
                    ConfigurazioneSpettroHV();
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// Evento doppio clic sul grafico richiama il grafico a tutta schermata
        /// </summary>
        private void Grafici_DoubleClick(object sender, EventArgs e)
        {

            SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0);
            Control ctr = (Control)sender;
            // When the chart sits on its own Panel, the panel is the cell of the table, so row and
            // column are read from it.
            if (ctr.Parent.GetType() == typeof(Panel)) //Caso in cui il controllo ha un pannello sovrapposto
                ctr = ctr.Parent;
            // A row already at 100% means the chart is maximized, so a double click restores it.
            // Otherwise the chart is maximized, and the menu items are swapped to match.
            if (tableLayoutPanel1.RowStyles[(tableLayoutPanel1.GetRow(ctr))].Height == 100)
            {
                RipristinaConfigurazione();
                toolStripMenuItemMassimizza.Visible = true; //Gestione menu contestuale del risultato del behavior
                toolStripMenuItemRipristina.Visible = false;
                try
                {
                    toolStripMenuRipristina2.Visible = false; //Gestione menu contestuale del risultato del behavior
                    toolStripMenuMassimizza2.Visible = true;
                }
                catch (Exception)
                {
                }
            }
            else
            {
                PrimoPiano(tableLayoutPanel1.GetRow(ctr), tableLayoutPanel1.GetColumn(ctr));
                toolStripMenuItemMassimizza.Visible = false; //Gestione menu contestuale del risultato del behavior
                toolStripMenuItemRipristina.Visible = true;

                try
                {
                    toolStripMenuRipristina2.Visible = true; //Gestione menu contestuale del risultato del behavior
                    toolStripMenuMassimizza2.Visible = false;
                }
                catch (Exception)
                {
                }
            }
            SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0);
            tableLayoutPanel1.Refresh();

            // The stratigraphy chart is redrawn after the layout change while its panel is
            // visible.
            if (panelStratigrafia.Visible)
                AggiornaGraficoStratigrafia();
        }
        /// <summary>
        /// Configura grafico del tab Selezione
        /// </summary>
        private void ConfigurazioneSelezione()
        {
            // The layout depends on whether Buffer has _Windows: the simple one without them, the
            // spectral one with them.
            if (Buffer._Windows == null)
                ConfigurazioneSelezioneSemplice();
            else
                ConfigurazioneSelezioneSpettrale();
        }

        private void toolStripMenuItemOpzioniGrafici_Click(object sender, EventArgs e)
        {
            // Opens the same options as the ribbon button, passing the same sender and event
            // arguments.
            ribbonButtonOpzioni_Click(sender, e);
        }
    }}
