/*
 * Builds two report sections in a rich-text control and computes the misfit that the simplex
 * inversion minimises. The report methods append text at the end of the document, set tab stops
 * before each block of label/value lines, and insert bookmarks before section headings. They turn
 * off redraw of tableLayoutPanel1, rebuild the on-screen charts from the shared xp.HV data, and
 * insert each chart's image through AddImage. AddImage saves the image to a temporary PNG, inserts
 * that file and then deletes it. SimplexValue writes a trial parameter vector into
 * Buffer.Stratigrafia, recomputes the ellipticity and scores it against Buffer.NormHV, optionally
 * mixing in MisfitDispersione. The remaining members are ribbon handlers that open help pages,
 * show licence dialogs or redraw the charts after an interruption.
 */
using C1.Win.Command;
using C1.Win.InputPanel;
using Dormeto.Geophysics;
using Dormeto.Translation;
using HVInversion;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using TXTextControl;

namespace Easy_HVSR
{
    public partial class FMain : C1.Win.Ribbon.C1RibbonForm
    {
    #region Gestione Relazione
        /// <summary>
        /// Appends the selected-windows section: a summary of window and smoothing settings, a
        /// table with one row per window, the three trace charts overlaid with the selection, the
        /// averaged spectra and the stationarity and directionality maps. xp.HV._Windows needs at
        /// least one element, because the window length is read from window 0.
        /// </summary>
        private void Relazione_AggiungiFinestreSelezionate(TXTextControl.TextControl tx, Dormeto.Report.ClassPrintReport rep)
        {
            // Tab stop arrays reused for every block; only the first two entries are set, and the
            // other twelve stay zero.
            int[] i = new int[14];
            int CurrentFontSize;
            TabType[] vv = new TabType[14];
            System.Drawing.Image Image_;

            // Moving the selection start to the text length makes every following Text assignment
            // append at the end of the document.
            tx.Selection.Start = tx.Text.Length;
            CurrentFontSize = tx.Selection.FontSize;
            tx.Selection.Bold = true;
            // The title is written 80 units larger than the current size, and the size is restored
            // right after it.
            tx.Selection.FontSize = CurrentFontSize + 80;
            tx.Selection.Text = ClassTranslate.Translate().Lr(5264, "Finestre selezionate");
            tx.Selection.Bold = false;
            tx.Selection.FontSize = CurrentFontSize;
            tx.Selection.Italic = true;
            tx.Selection.Underline = TXTextControl.FontUnderlineStyle.Single;
            tx.Selection.Text = "\n\n" + ClassTranslate.Translate().Lr(5269, "Dati riepilogativi") + ":\n";
            tx.Selection.Italic = false;
            tx.Selection.Underline = TXTextControl.FontUnderlineStyle.None;
            // First stop right-aligned at 4000 and second left-aligned 100 further on, so each
            // line reads label, right-aligned value and then a unit such as "s".
            i[0] = 4000;
            i[1] = i[0] + 100;
            vv[0] = TabType.Right;
            vv[1] = TabType.Left;
            tx.Selection.ParagraphFormat.TabPositions = i;
            tx.Selection.ParagraphFormat.TabTypes = vv;
            // Total windows counts every element of _Windows, included or not; the next line
            // reports only the active ones.
            tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(5288, "Numero totale finestre selezionate") + ":\t{0}\n", xp.HV._Windows.Length);
            tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(5289, "Numero finestre incluse nel calcolo") + ":\t{0}\n", xp.HV.nFinestreAttive);
            tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(5290, "Dimensione temporale finestre") + ":\t{0:f3}\ts\n", xp.HV._Windows[0]._Registrazioni[0].TempoRegistrazione);
            // The smoothing type is text rather than a number, so both stops become left-aligned
            // and move closer, at 2500.
            i[0] = 2500;
            i[1] = i[0] + 100;
            vv[0] = TabType.Left;
            vv[1] = TabType.Left;
            tx.Selection.ParagraphFormat.TabTypes = vv;
            tx.Selection.ParagraphFormat.TabPositions = i;
            // The enum value is used as the combo box index, so the order of eTipoLisciamento must
            // match the order of the combo items.
            tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(5291, "Tipo di lisciamento") + ":\t{0}\n", inputComboBoxTipoLisciamento.Items[((int)xp.HV.StatoOggetto.TipoLisciamento)].Text);
            // The numeric layout is restored before the percentage line.
            i[0] = 4000;
            i[1] = i[0] + 100;
            vv[0] = TabType.Right;
            vv[1] = TabType.Left;
            tx.Selection.ParagraphFormat.TabTypes = vv;
            tx.Selection.ParagraphFormat.TabPositions = i;
            // The fraction is shown as a percentage, so 0.05 prints as 5.00 %.
            tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(5245, "Percentuale di lisciamento:") + "\t{0:f2}\t%\n", xp.HV.StatoOggetto.Lisciamento * 100);
            // The band coefficient only applies to Konno smoothing, so it is printed only for that
            // type.
            if (xp.HV.StatoOggetto.TipoLisciamento == eTipoLisciamento.Konno)
            {
                tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(5081, "Coefficiente di banda:") + "\t{0:f2}\n", xp.HV.StatoOggetto.CoeffKonno);
            }
            // The filter window and the validity bounds are printed only when filtering was
            // applied; otherwise three blank lines take their place.
            if (xp.HV.StatoOggetto.Filtrato == true)
            {
                tx.Selection.Text = ClassTranslate.Translate().Lr(5292, "Dati filtro applicato") + ":\n";
                tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(5293, "Dimensione finestra di controllo") + ":\t{0:f3}\ts\n", xp.HV._ShortPeriod);
                tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(5294, "Limite superiore dell'intervallo di validità") + ":\t{0:f2}\n", xp.HV._UB_lpa_spa);
                tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(5295, "Limite inferiore dell'intervallo di validità") + ":\t{0:f2}\n", xp.HV._LB_lpa_spa);
            }
            else
            {
                tx.Selection.Text = "\n\n\n";
            }
            rep.InsertBookMark(ClassTranslate.Translate().Lr(5296, "Tabella finestre"), 0, true);
            tx.Selection.Underline = FontUnderlineStyle.Single;
            tx.Selection.Italic = true;
            tx.Selection.Text = ClassTranslate.Translate().Lr(5296, "Tabella finestre") + ":\n";
            tx.Selection.Underline = FontUnderlineStyle.None;
            tx.Selection.Italic = false;
            tx.Selection.Start = tx.Text.Length;
            // Creates the table with one header row plus one row per window and four columns,
            // under id 50; the next line fetches it back by that same id.
            tx.Tables.Add(xp.HV._Windows.Length + 1, 4, 50);
            TXTextControl.Table tab = tx.Tables.GetItem(50);
            // Rows and columns are 1-based, so the header is row 1; each header cell is selected
            // so that centring and bold apply to it.
            tab.Cells.GetItem(1, 1).Text = ClassTranslate.Translate().Lr(5297, "Numero finestra");
            tab.Cells.GetItem(1, 1).Select();
            tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center;
            tx.Selection.Bold = true;
            tab.Cells.GetItem(1, 2).Text = ClassTranslate.Translate().Lr(5298, "Istante iniziale");
            tab.Cells.GetItem(1, 2).Select();
            tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center;
            tx.Selection.Bold = true;
            tab.Cells.GetItem(1, 3).Text = ClassTranslate.Translate().Lr(5299, "Istante finale");
            tab.Cells.GetItem(1, 3).Select();
            tx.Selection.Bold = true;
            tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center;
            tab.Cells.GetItem(1, 4).Text = ClassTranslate.Translate().Lr(401, "Selezione");
            tab.Cells.GetItem(1, 4).Select();
            tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center;
            tx.Selection.Bold = true;

            // Window i2 goes to row i2+2 because row 1 is the header; the window number shown is
            // 1-based.
            for (int i2 = 0; i2 < xp.HV._Windows.Length; i2++)
            {
                tab.Rows.GetItem(i2 + 2).Select();
                tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center;
                tab.Cells.GetItem(i2 + 2, 1).Text = (i2 + 1).ToString();
                tab.Cells.GetItem(i2 + 2, 2).Text = Math.Round(xp.HV._Windows[i2].TempoIniziale, 3).ToString();
                // The end time is the start time plus the length of the window's first recording,
                // rounded to 3 decimals; a start of 12.5 and a length of 20 give 32.5.
                tab.Cells.GetItem(i2 + 2, 3).Text = Math.Round(xp.HV._Windows[i2].TempoIniziale + xp.HV._Windows[i2]._Registrazioni[0].TempoRegistrazione, 3).ToString();
                if (xp.HV._Windows[i2].FinestraSelezionata == true)
                {
                    tab.Cells.GetItem(i2 + 2, 4).Text = ClassTranslate.Translate().Lr(5300, "Inclusa");
                }
                else
                {
                    tab.Cells.GetItem(i2 + 2, 4).Text = ClassTranslate.Translate().Lr(5301, "Esclusa");
                }
            }
            // All four borders of each of the four columns are set to width 1, so every cell of
            // the table is boxed.
            tab.Columns.GetItem(1).CellFormat.LeftBorderWidth = 1;
            tab.Columns.GetItem(1).CellFormat.RightBorderWidth = 1;
            tab.Columns.GetItem(1).CellFormat.TopBorderWidth = 1;
            tab.Columns.GetItem(1).CellFormat.BottomBorderWidth = 1;
            tab.Columns.GetItem(2).CellFormat.LeftBorderWidth = 1;
            tab.Columns.GetItem(2).CellFormat.RightBorderWidth = 1;
            tab.Columns.GetItem(2).CellFormat.TopBorderWidth = 1;
            tab.Columns.GetItem(2).CellFormat.BottomBorderWidth = 1;
            tab.Columns.GetItem(3).CellFormat.LeftBorderWidth = 1;
            tab.Columns.GetItem(3).CellFormat.RightBorderWidth = 1;
            tab.Columns.GetItem(3).CellFormat.TopBorderWidth = 1;
            tab.Columns.GetItem(3).CellFormat.BottomBorderWidth = 1;
            tab.Columns.GetItem(4).CellFormat.LeftBorderWidth = 1;
            tab.Columns.GetItem(4).CellFormat.RightBorderWidth = 1;
            tab.Columns.GetItem(4).CellFormat.TopBorderWidth = 1;
            tab.Columns.GetItem(4).CellFormat.BottomBorderWidth = 1;
            rep.InsertBookMark(ClassTranslate.Translate().Lr(5302, "Grafici tracce con finestre selezionate"), 0, true);
            tx.Selection.Start = tx.Text.Length;
            tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Justify;
            tx.Selection.Text = "\n\n";
            tx.Selection.Italic = true;
            tx.Selection.Underline = FontUnderlineStyle.Single;
            tx.Selection.Text = ClassTranslate.Translate().Lr(5302, "Grafici tracce con finestre selezionate") + ":\n";
            tx.Selection.Italic = false;
            tx.Selection.Underline = FontUnderlineStyle.None;

            // Redraw of the panel stays off while the charts are rebuilt for capture; the matching
            // re-enable is at the end of the method.
            SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0); // Blocca aggiornamento UI

            // The charts are reconfigured for traces, redrawn, and given the window selection
            // overlay before their images are taken.
            ConfigurazioneTracce();
            AggiornaGraficiTracce(false);
            AggiungiSelezione(false);

            tx.Selection.Start = tx.Text.Length;
            tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center;
            // Each trace image is followed by its caption and three blank lines, in the order
            // north-south, east-west, vertical.
            Image_ = ChartNS.GetImage();
            AddImage(Image_, -1, tx);
            tx.Selection.Start = tx.Text.Length;
            tx.Selection.Text = "\n" + ClassTranslate.Translate().Lr(5303, "Traccia e finestre selezionate in direzione Nord-Sud") + "\n\n\n";
            Image_ = ChartEO.GetImage();
            AddImage(Image_, -1, tx);
            tx.Selection.Start = tx.Text.Length;
            tx.Selection.Text = "\n" + ClassTranslate.Translate().Lr(5304, "Traccia e finestre selezionate in direzione Est-Ovest") + "\n\n\n";
            Image_ = ChartUD.GetImage();
            AddImage(Image_, -1, tx);
            tx.Selection.Start = tx.Text.Length;
            tx.Selection.Text = "\n" + ClassTranslate.Translate().Lr(5305, "Traccia e finestre selezionate in direzione Verticale") + "\n\n\n";

            tx.Selection.Start = tx.Text.Length;
            tx.Selection.Underline = FontUnderlineStyle.Single;
            tx.Selection.Italic = true;
            tx.Selection.Text = ClassTranslate.Translate().Lr(5306, "Grafici degli spettri");
            tx.Selection.Underline = FontUnderlineStyle.None;
            tx.Selection.Italic = false;
            // The spectral layout has to be configured and refreshed before ChartSpettri and the
            // two maps are captured; otherwise they would still show the trace view.
            ConfigurazioneSelezione();
            AggiornaConfigurazioneSpettrale();

            // The bookmark is inserted after the heading text here, whereas in the earlier
            // sections it comes before the heading.
            rep.InsertBookMark(ClassTranslate.Translate().Lr(5306, "Grafici degli spettri"), 0, true);
            Image_ = ChartSpettri.GetImage();
            AddImage(Image_, -1, tx);
            tx.Selection.Start = tx.Text.Length;
            tx.Selection.Text = "\n" + ClassTranslate.Translate().Lr(5307, "Spettri medi nelle tre direzioni") + "\n\n\n";
            tx.Selection.Start = tx.Text.Length;
            rep.InsertBookMark(ClassTranslate.Translate().Lr(5010, "Mappa stazionarietà"), 0, true);
            Image_ = ChartMappaStazionarieta.GetImage();
            AddImage(Image_, -1, tx);
            tx.Selection.Start = tx.Text.Length;
            tx.Selection.Text = "\n" + ClassTranslate.Translate().Lr(5308, "Mappa della stazionarietà degli spettri") + "\n\n\n";
            tx.Selection.Start = tx.Text.Length;
            rep.InsertBookMark(ClassTranslate.Translate().Lr(5011, "Mappa direzionalità"), 0, true);
            Image_ = ChartMappaDirezione.GetImage();
            AddImage(Image_, -1, tx);
            tx.Selection.Start = tx.Text.Length;
            tx.Selection.Text = "\n" + ClassTranslate.Translate().Lr(5309, "Mappa della direzionalità degli spettri") + "\n\n\n";
            // Restores drawing, then sets justified alignment for the text that comes after the
            // centred images.
            SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0); // Riattiva aggiornamento UI
            tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Justify;
        }

        /// <summary>
        /// Inserts an in-memory image by saving it as a PNG in the temp folder, handing the file to
        /// the path overload, and deleting it afterwards. A null image adds nothing. Every call
        /// writes to the same temp file name.
        /// </summary>
        public void AddImage(System.Drawing.Image Image_, float Scala = 100, TXTextControl.TextControl tx = null)
        {
            if (Image_ == null)
            {
                return;
            }

            // if scala=-1 scala trasparente in automatico
            if (Scala == -1)
            {
                // With Scala -1, each side is multiplied by 0.2645 and the larger side is fitted
                // to 160 (width) or 150 (height). An 800×600 image gives 211.6 by 158.7, so Scala
                // = 160/211.6 × 100 ≈ 75.6, which the other overload truncates to 75.
                float Larghezza_ = (float)(Image_.Width * 0.2645);
                float Altezza_ = (float)(Image_.Height * 0.2645);
                if (Larghezza_ > Altezza_)
                    Scala = 160 / Larghezza_;
                else
                    Scala = 150f / Altezza_;
                Scala = Scala * 100f;
            }
            string FileName_ = System.IO.Path.GetTempPath() + "temp.png";
            Image_.Save(FileName_, System.Drawing.Imaging.ImageFormat.Png);
            AddImage(FileName_, Scala, tx);
            System.IO.File.Delete(FileName_);
        }

        /// <summary>
        /// Maps the file extension, in any case, to the type code that the text control's image
        /// constructor expects; an unknown extension keeps code 1, the same as BMP. The same Scala
        /// is used for both horizontal and vertical scaling, so the aspect ratio is kept.
        /// </summary>
        public void AddImage(string FileName, float Scala = 100, TXTextControl.TextControl tx = null)
        {
            TXTextControl.Image Image = null;
            System.IO.FileInfo finfo;
            int Tipo = 1;

            finfo = new System.IO.FileInfo(FileName);
            switch (System.IO.Path.GetExtension(FileName).ToUpper())
            {
                case ".BMP":
                    Tipo = 1;
                    break;
                case ".TIF":
                    Tipo = 2;
                    break;
                case ".WMF":
                    Tipo = 3;
                    break;
                case ".PNG":
                    Tipo = 4;
                    break;
                case ".JPG":
                    Tipo = 5;
                    break;
                case ".JPEG":
                    Tipo = 5;
                    break;
                case ".GIF":
                    Tipo = 6;
                    break;
            }
            // Any exception while loading or inserting the image is caught and ignored, so report
            // generation carries on without that image.
            try
            {
                Image = new TXTextControl.Image(FileName, Tipo);
                Image.HorizontalScaling = (int)Scala;
                Image.VerticalScaling = (int)Scala;
                tx.Images.Add(Image, -1);
                tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center;
            }
            catch (Exception)
            {

            }
        }        

        /// <summary>
        /// Appends the input traces section: a summary of trace count, duration, sampling rate,
        /// sample count and directions, followed by the three raw trace charts, each with its
        /// caption.
        /// </summary>
        private void Relazione_AggiungiTracceInput(TXTextControl.TextControl tx, Dormeto.Report.ClassPrintReport rep)
        {
            int[] i = new int[14];
            int CurrentFontSize;
            TabType[] vv = new TabType[14];

            tx.Selection.Start = tx.Text.Length;
            CurrentFontSize = tx.Selection.FontSize;
            tx.Selection.Bold = true;
            tx.Selection.FontSize = CurrentFontSize + 80;
            tx.Selection.Text = ClassTranslate.Translate().Lr(5263, "Tracce in Input");
            tx.Selection.Bold = false;
            tx.Selection.FontSize = CurrentFontSize;
            tx.Selection.Italic = true;
            tx.Selection.Underline = TXTextControl.FontUnderlineStyle.Single;
            tx.Selection.Text = "\n\n" + ClassTranslate.Translate().Lr(5269, "Dati riepilogativi") + ":\n";
            tx.Selection.Italic = false;
            tx.Selection.Underline = TXTextControl.FontUnderlineStyle.None;
            // Same right/left tab pairing as the windows summary, but the first stop is at 5000
            // because these labels are longer.
            i[0] = 5000;
            i[1] = i[0] + 100;
            vv[0] = TabType.Right;
            vv[1] = TabType.Left;
            tx.Selection.ParagraphFormat.TabPositions = i;
            tx.Selection.ParagraphFormat.TabTypes = vv;
            // The trace count is fixed at 3 in the format string; the duration, rate and sample
            // count all come from the first recording of the input traces, with duration shown
            // without decimals.
            tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(5310, "Numero tracce") + ":\t3\t\n" + ClassTranslate.Translate().Lr(5311, "Durata registrazione") + ":\t{0:f0}\ts\n" + ClassTranslate.Translate().Lr(5312, "Frequenza di campionamento") + ":\t{1:f2}\tHz\n" + ClassTranslate.Translate().Lr(5240, "Numero campioni:") + "\t{2}\n", xp.HV._TracceInput._Registrazioni[0].TempoRegistrazione, xp.HV._TracceInput._Registrazioni[0].FrequenzaCampionamento, xp.HV._TracceInput._Registrazioni[0].Traccia.Length);
            // Only the first stop changes to centred, so the direction list lines up around that
            // position.
            vv[0] = TabType.Center;
            tx.Selection.ParagraphFormat.TabTypes = vv;
            tx.Selection.Text = ClassTranslate.Translate().Lr(5313, "Direzioni tracce") + ":\t" + ClassTranslate.Translate().Lr(5192, "Nord-Sud") + "; " + ClassTranslate.Translate().Lr(5193, "Est-Ovest") + "; " + ClassTranslate.Translate().Lr(1266, "Verticale") + ".\n\n\n\n";
            rep.InsertBookMark(ClassTranslate.Translate().Lr(5314, "Grafici tracce"), 0, true);
            // Tab stops and types are reset so that the chart heading and captions do not inherit
            // the summary layout.
            tx.Selection.ParagraphFormat.ResetTabPositions();
            tx.Selection.ParagraphFormat.ResetTabTypes();
            tx.Selection.Italic = true;
            tx.Selection.Underline = TXTextControl.FontUnderlineStyle.Single;
            tx.Selection.Text = ClassTranslate.Translate().Lr(5314, "Grafici tracce") + ":\n\n";
            tx.Selection.Italic = false;
            tx.Selection.Underline = TXTextControl.FontUnderlineStyle.None;

            SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0); // Blocca aggiornamento UI

            ConfigurazioneTracce();
            // Passes true to the chart update, unlike the selected-windows section, and adds no
            // selection overlay.
            AggiornaGraficiTracce(true);

            tx.Selection.Start = tx.Text.Length;
            tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center;
            System.Drawing.Image img = ChartNS.GetImage();
            AddImage(img, -1, tx);
            tx.Selection.Start = tx.Text.Length;
            tx.Selection.Text = "\n" + ClassTranslate.Translate().Lr(5315, "Traccia in direzione Nord-Sud") + "\n\n\n";
            img = ChartEO.GetImage();
            AddImage(img, -1, tx);
            tx.Selection.Start = tx.Text.Length;
            tx.Selection.Text = "\n" + ClassTranslate.Translate().Lr(5316, "Traccia in direzione Est-Ovest") + "\n\n\n";
            img = ChartUD.GetImage();
            AddImage(img, -1, tx);
            tx.Selection.Start = tx.Text.Length;
            tx.Selection.Text = "\n" + ClassTranslate.Translate().Lr(5317, "Traccia in direzione Verticale") + "\n\n\n";

            SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0); // Riattiva aggiornamento UI
            tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Justify;
        }
        #endregion

        private void rbHelpWebContattaci_Click(object sender, EventArgs e)
        {
            // The help handlers hand a fixed web address to Program.ApriShell; the updates and FAQ
            // addresses include the current UI language code in their path.
            Program.ApriShell("http://www.vendor.example/");
        }

        private void rbHelpWebAggiornamenti_Click(object sender, EventArgs e)
        {
            Program.ApriShell("http://www.vendor.example/RSS/" + ClassTranslate.Translate().CurrentLanguage + ".xml");
        }

        private void rbHelpWebFaq_Click(object sender, EventArgs e)
        {
            Program.ApriShell("http://www.vendorinfo.example/" + ClassTranslate.Translate().CurrentLanguage + "/faq.aspx");
        }

        private void rbHelpWebDormeto_Click(object sender, EventArgs e)
        {
            Program.ApriShell("http://www.vendorinfo.example/geoapp/");
        }

        private void rbHelpHelpInformazione_Click(object sender, EventArgs e)
        {
            // If licence information is to be hidden, the cursor is reset and no dialog is shown;
            // boh only supplies the by-ref second argument that ShowAbout requires.
            if (ClassRegistrazione.NascondiInfoLicenza())
            {
                Cursor = Cursors.Default;
                return;
            }
            object boh = 0;
            ClassRegistrazione.LicenzaGPA_WP.ShowAbout(ref ClassRegistrazione.LicenzaGPA_WP, ref boh);
        }

        private void rbHelpHelpHelp_Click(object sender, EventArgs e)
        {
            Program.ApriShell(Program.HelpFile);
        }

        private void rbHelpRegistrazione_Click(object sender, EventArgs e)
        {
            // Shows the wait cursor, opens the activation window, re-evaluates which commands are
            // enabled, stores an empty "User" setting, refreshes the ribbon version button and
            // then restores the cursor.
            Cursor = Cursors.WaitCursor;
            var prog = Application.ProductName;
            if (ClassRegistrazione.NascondiInfoLicenza())
            {
                Cursor = Cursors.Default;
                return;
            }
            ClassRegistrazione.LicenzaGPA_WP.ShowWindowActivation(ref prog, ref ClassRegistrazione.LicenzaGPA_WP);
            AbilitazioneComandi();
            ClassRegistrazione.EVersion v;
            v = ClassRegistrazione.VersionWP(-1);
            if (v == ClassRegistrazione.EVersion.FULL || v == ClassRegistrazione.EVersion.LITE)
            {
                VbNetSettings.SaveSettings(Program.Aggiornamenti.KeyReg, Program.Aggiornamenti.KeySectionSettings, "User", "");
            }
            else
            {
                VbNetSettings.SaveSettings(Program.Aggiornamenti.KeyReg, Program.Aggiornamenti.KeySectionSettings, "User", "");
            }
            setRibbonButtoVerione();
            Cursor = Cursors.Default;
        }

        private void ribbonProgressBar1_ValueChanged(object sender, EventArgs e)
        {

        }

        private void rbHomeInterrompi_Click(object sender, EventArgs e)
        {
            // Calls whatever handler is currently assigned to the Interrompi delegate.
            Interrompi.Invoke();
        }

        /// <summary>
        /// Redraws the charts of tab index 2 to match how far processing got before an
        /// interruption. With no windows it shows only the traces. With windows but no spectra it
        /// adds the selection overlay. With both it also rebuilds the spectral view. Other tabs are
        /// left untouched.
        /// </summary>
        private void AggiornaAttualeConfigurazioneSuInterruzione()
        {
            if (DockTabGlobale.SelectedIndex == 2)
            {
                if (Buffer._Windows == null)
                {
                    SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0); // Blocca aggiornamento UI
                    ConfigurazioneSelezioneSemplice();
                    AggiornaGraficiTracce(false);
                    SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0); // Riattiva aggiornamento UI
                    return;
                }
                if (Buffer._Spettri == null)
                {
                    SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0); // Blocca aggiornamento UI
                    ConfigurazioneSelezioneSemplice();
                    AggiornaGraficiTracce(false);
                    AggiungiSelezione(false);
                    SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0); // Riattiva aggiornamento UI
                    return;
                }
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 0, 0); // Blocca aggiornamento UI
                ConfigurazioneSelezioneSpettrale();
                AggiornaGraficiTracce(false);
                AggiungiSelezione(false);
                AggiornaConfigurazioneSpettrale();
                SendMessage(tableLayoutPanel1.Handle.ToInt32(), WM_SETREDRAW, 1, 0); // Riattiva aggiornamento UI
                return;
            }
        }

        /// <summary>
        /// Calcola il misfit della dispersione misurata contro quella del modello massa-molla corrente.
        /// Misfit normalizzato: sqrt(sum(((1/v_model - v_obs)/v_obs)^2)/N), ~frazione (0.03 = 3%).
        /// Ritorna -1 se la dispersione non è disponibile o nessun punto e' confrontabile.
        /// </summary>
        private double MisfitDispersione()
        {
            // The count of used points is reset first, so it is still 0 when the method returns
            // early with -1.
            PuntiDispersioneUsati = 0;
            if (!UsaDispersioneMasw || DispersioneMasw == null || DispersioneMasw.Vuota)
            {
                return -1;
            }
            // Points may share a frequency across modes, so the distinct sorted frequencies form
            // the grid passed to the solver, and mappa turns a point's frequency back into its
            // column. Every point's frequency comes from this same list, so the dictionary lookup
            // below always finds it.
            List<PuntoDispersione> punti = DispersioneMasw.Punti;
            // Frequenze distinte osservate, ordinate crescenti
            double[] freqObs = punti.Select(p => p.Freq).Distinct().OrderBy(f => f).ToArray();
            // Mappa frequenza -> indice nella griglia
            Dictionary<double, int> mappa = new Dictionary<double, int>();
            for (int i = 0; i < freqObs.Length; i++)
            {
                mappa[freqObs[i]] = i;
            }
            int nf = freqObs.Length;
            double[] omega = new double[nf];
            for (int i = 0; i < nf; i++)
            {
                // The frequencies are converted to angular frequency, so 5 Hz becomes about 31.42
                // rad/s.
                omega[i] = 2 * System.Math.PI * freqObs[i];
            }
            // At least one mode is always requested, even if NumeroModi is 0 or negative.
            int numModi = System.Math.Max(1, DispersioneMasw.NumeroModi);
            // Stratigrafia corrente -> velocita` di fase modello per ciascuna frequenza osservata
            int NlayM = Buffer.Stratigrafia.Strati.Length;
            double[] hM = new double[NlayM];
            double[] vpm = new double[NlayM];
            double[] vsm = new double[NlayM];
            double[] rhom = new double[NlayM];
            for (int i = 0; i < NlayM; i++)
            {
                HVInversion.cLayer st = Buffer.Stratigrafia.Strati[i];
                hM[i] = st.H;
                vsm[i] = st.Vs;
                // P velocity is derived from Vs and the layer's v ratio. For v = 0.25,
                // (1−0.5)/(2·0.75) = 0.333, its root is 0.577, and Vp ≈ 1.732·Vs.
                vpm[i] = st.Vs / System.Math.Sqrt((1 - (2 * st.v)) / (2 * (1 - st.v)));
                // Density is scaled by 1000 before it is passed to the solver, so 1.8 becomes
                // 1800.
                rhom[i] = st.Rho * 1000;
            }
            // SlowM is laid out mode-major: mode m at frequency index k is at m·nf + k. With nf =
            // 3, mode 1 at index 2 reads element 5.
            double[] SlowM = MaswEngine.RayleighSlowness(NlayM, hM, vpm, vsm, rhom, omega, numModi, false);
            double sumQ = 0;
            int nUsati = 0;
            foreach (PuntoDispersione pt in punti)
            {
                // Points of a mode beyond those computed are skipped and not counted.
                if (pt.Modo >= numModi)
                {
                    continue;
                }
                double slowMod = SlowM[(pt.Modo * nf) + mappa[pt.Freq]];
                // A non-positive model slowness cannot be inverted into a velocity, so that point
                // is left out of both the sum and the count.
                if (slowMod <= 0)
                {
                    continue;
                }
                double vModel = 1 / slowMod;
                // Relative error of the model against the observation: a model of 220 against an
                // observed 200 gives 0.1, which adds 0.01 to the sum.
                double qesr = (vModel - pt.Vel) / pt.Vel;
                sumQ += qesr * qesr;
                nUsati++;
            }
            PuntiDispersioneUsati = nUsati;
            if (nUsati == 0)
            {
                return -1;
            }
            return System.Math.Sqrt(sumQ / nUsati);
        }

        /// <summary>
        /// Objective for the simplex. vet holds only the free parameters, ordered by parameter type
        /// (outer, 0..3) and then by layer (inner). With two layers, if type 0 is free in both and
        /// type 1 only in layer 1, then vet[0]→layer 0 type 0, vet[1]→layer 1 type 0 and
        /// vet[2]→layer 1 type 1. The shared stratigraphy is overwritten with these values on every
        /// call.
        /// </summary>
        private double SimplexValue(double[] vet)
        {
            int i, j;

            //Aggiorno Stratigrafia attuale
            int cont = 0;
            for (i = 0; i < 4; i++)
            {
                for (j = 0; j < Buffer.Stratigrafia.Strati.Length; j++)
                {
                    if (Buffer.Stratigrafia.Strati[j].getVincolo((eTipoParametroStrato)i) == false)
                    {
                        Buffer.Stratigrafia.Strati[j].setParametro((eTipoParametroStrato)i, vet[cont]);
                        cont++;
                    }
                }
            }
            // The ellipticity must be recomputed after the stratigraphy is updated, and only row 0
            // of the result is compared.
            Buffer.Ellitticita();
            double[] _Test = new double[Buffer.Stratigrafia._Ellitticita.GetLength(1)];
            for (i = 0; i < _Test.Length; i++)
            {
                _Test[i] = Buffer.Stratigrafia._Ellitticita[0, i];
            }
            double[] _ClassicoNormalizzato;
            _ClassicoNormalizzato = Normalizza(ref _Test);
            double Err = 0;
            int cont_freq = 0, nan_count = 0;
            // Indexes NormHV and _Test by the length of the normalised curve, so all three must be
            // at least that long. Each term is the squared difference divided by the squared
            // observed value; a frequency is used only if the model value is non-zero and the
            // observed value is not NaN.
            for (i = 0; i < _ClassicoNormalizzato.Length; i++)
            {
                if (_Test[i] != 0 && !double.IsNaN(Buffer.NormHV[i]))
                {
                    // For an observed 2.0 and a model of 1.8, the term is 0.04/4 = 0.01.
                    Err += (Math.Pow((Buffer.NormHV[i] - _ClassicoNormalizzato[i]), 2) / Math.Pow(Buffer.NormHV[i], 2));
                    cont_freq++;
                }
                if (double.IsNaN(Buffer.NormHV[i]))
                    nan_count++;
            }

            // ---- Contributo di fit della dispersione (opzionale, peso HV vs dispersione) ----
            double misfitDisp = MisfitDispersione();
            // A negative dispersion misfit means no usable dispersion data, so control falls
            // through to the H/V-only return.
            if (misfitDisp >= 0)
            {
                // Misfit HV classico = radice dell'Err calcolata sopra (normalizzato su cont_freq)
                double misfitHV = Math.Sqrt(Err / cont_freq);
                // Combinazione pesata di misfit HV e misfit dispersione, poi moltiplicata
                // per lo stesso fattore della formula classica. Se non ci sono punti
                // dispersione confrontabili, si usa la formula classica HV-only.
                double misfitComb = (PesoHV * misfitHV + PesoDispersione * misfitDisp) / (PesoHV + PesoDispersione);
                // The penalty factor is 1 plus the count of frequencies skipped only because the
                // model value is zero: with 100 frequencies, 90 used and 5 NaN, the factor is 6.
                // With weights 1 and 3 and misfits 0.2 and 0.04, misfitComb = (0.2 + 0.12)/4 =
                // 0.08.
                return (1 + Buffer.NormHV.Length - cont_freq - nan_count) * misfitComb;
            }
            // With no usable frequency, Err and cont_freq are both 0 and the double division
            // yields NaN.
            return (1 + Buffer.NormHV.Length - cont_freq - nan_count) * Math.Sqrt(Err / cont_freq);
        }
    }
}
