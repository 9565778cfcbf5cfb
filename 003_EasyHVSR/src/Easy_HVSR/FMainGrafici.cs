/*
 * Saves the form's charts as image files, prints them, stores printer and page setup, and builds
 * the written report. The per-chart export methods check that their chart has content, suggest a
 * file name in the shared save dialog and pass the chosen path to an EsportaGrafico overload. That
 * overload picks the image format from the file extension. Printing stores the chart picture in
 * ImmagineDiStampa, which pdStampa_PrintPage later draws, while printer and page choices are
 * written back to Configurazione. ComponiRelazione fills a report editor section by section, with
 * a bookmark and a progress step for each section.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.IO;
using System.Windows.Forms;
using C1.Win.Command;
using C1.Win.Ribbon;
using FinestraMessaggi;
using Dormeto.Report;
using Dormeto.Translation;
using HVInversion;
using ProgressForm;
using TXTextControl;
using Image = System.Drawing.Image;

namespace Easy_HVSR;

public partial class FMain : C1RibbonForm
{
    /// <summary>
    /// Maps the direction to its chart, shows the save dialog and exports. A direction value with
    /// no case leaves chart2D null and returns false without any message. Cancelling the dialog
    /// also returns false; otherwise the result of EsportaGrafico is returned.
    /// </summary>
    private bool EsportaGraficoTraccia(eDirezioniTracce dir)
    {
        // An empty series list means there is nothing to draw, so the user is told and no dialog
        // opens.
        if (ChartNS.ChartGroups.Group0.ChartData.SeriesList.Count == 0)
        {
            cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5251, "La traccia da esportare è vuota.\nImpossibile procedere."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
            return false;
        }
        Chart2D chart2D = null;
        switch (dir)
        {
            case eDirezioniTracce.Nord:
                chart2D = ChartNS;
                break;
            case eDirezioniTracce.Est:
                chart2D = ChartEO;
                break;
            case eDirezioniTracce.UpDown:
                chart2D = ChartUD;
                break;
        }
        if (chart2D == null)
        {
            return false;
        }
        // The suggested name is the translated word plus the enum name, so with the default text
        // Nord gives "TracciaNord". The save dialog may add its own extension according to its
        // filter.
        sfdEsportazioneGrafica.FileName = ClassTranslate.Translate().Lr(2524, "Traccia") + dir.ToString();
        if (sfdEsportazioneGrafica.ShowDialog() != DialogResult.OK)
        {
            return false;
        }
        return EsportaGrafico(chart2D, sfdEsportazioneGrafica.FileName);
    }

    /// <summary>
    /// Same check, dialog and export steps as the trace export, applied to the averaged spectra
    /// chart.
    /// </summary>
    private bool EsportaGraficoSpettriMedi()
    {
        if (ChartSpettri.ChartGroups.Group0.ChartData.SeriesList.Count == 0)
        {
            cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5252, "Gli spettri da esportare non sono stati ancora elaborati."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
            return false;
        }
        sfdEsportazioneGrafica.FileName = ClassTranslate.Translate().Lr(5253, "SpettriMedio");
        if (sfdEsportazioneGrafica.ShowDialog() != DialogResult.OK)
        {
            return false;
        }
        return EsportaGrafico(ChartSpettri, sfdEsportazioneGrafica.FileName);
    }

    /// <summary>
    /// Same steps as above for the averaged H/V chart; an empty series list means the ratio has not
    /// been computed yet.
    /// </summary>
    private bool EsportaGraficoSpettroHV()
    {
        if (ChartHV.ChartGroups.Group0.ChartData.SeriesList.Count == 0)
        {
            cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5254, "Lo spettro H/V medio non è stato ancora elaborato."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
            return false;
        }
        sfdEsportazioneGrafica.FileName = ClassTranslate.Translate().Lr(5248, "SpettroHV");
        if (sfdEsportazioneGrafica.ShowDialog() != DialogResult.OK)
        {
            return false;
        }
        return EsportaGrafico(ChartHV, sfdEsportazioneGrafica.FileName);
    }

    /// <summary>
    /// The maps are 3D charts, so they have no series to count; content is judged by the presence
    /// of the grid and its GridData. Either one being null counts as not yet available.
    /// </summary>
    private bool EsportaGraficoMappaStazionarieta()
    {
        if (ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid == null || ChartMappaStazionarieta.ChartGroups.Group0.ChartData.SetIrGrid.GridData == null)
        {
            cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5255, "Mappa della stazionarietà non ancora disponibile."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
            return false;
        }
        sfdEsportazioneGrafica.FileName = ClassTranslate.Translate().Lr(5256, "MappaStazionarietà");
        if (sfdEsportazioneGrafica.ShowDialog() != DialogResult.OK)
        {
            return false;
        }
        return EsportaGrafico(ChartMappaStazionarieta, sfdEsportazioneGrafica.FileName);
    }

    /// <summary>
    /// Same grid-based check as the stationarity map, applied to the directionality map, followed
    /// by the save dialog and the 3D export overload.
    /// </summary>
    private bool EsportaGraficoMappaDirezionalita()
    {
        if (ChartMappaDirezione.ChartGroups.Group0.ChartData.SetIrGrid == null || ChartMappaDirezione.ChartGroups.Group0.ChartData.SetIrGrid.GridData == null)
        {
            cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5257, "Mappa della direzionalità non ancora disponibile."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
            return false;
        }
        sfdEsportazioneGrafica.FileName = ClassTranslate.Translate().Lr(5258, "MappaDirezionalità");
        if (sfdEsportazioneGrafica.ShowDialog() != DialogResult.OK)
        {
            return false;
        }
        return EsportaGrafico(ChartMappaDirezione, sfdEsportazioneGrafica.FileName);
    }

    /// <summary>
    /// Chooses the ImageFormat from the file extension and lets the chart write the file. Any
    /// exception from SaveImage, such as a locked or read-only target, is shown with its message
    /// and turns into false.
    /// </summary>
    private bool EsportaGrafico(Chart2D grafico, string filename)
    {
        try
        {
            // ToUpper makes the match case-insensitive, so "grafico.png" and "GRAFICO.PNG" both
            // reach the Png case. An extension with no case, or no extension at all, writes no
            // file and still falls through to return true.
            switch (Path.GetExtension(filename).ToUpper())
            {
                case ".BMP":
                    grafico.SaveImage(filename, ImageFormat.Bmp);
                    break;
                case ".EMF":
                    grafico.SaveImage(filename, ImageFormat.Emf);
                    break;
                case ".EXIF":
                    grafico.SaveImage(filename, ImageFormat.Exif);
                    break;
                case ".GIF":
                    grafico.SaveImage(filename, ImageFormat.Gif);
                    break;
                // Both the long and short spellings map to one format; the same holds for TIFF/TIF
                // below.
                case ".JPEG":
                case ".JPG":
                    grafico.SaveImage(filename, ImageFormat.Jpeg);
                    break;
                case ".PNG":
                    grafico.SaveImage(filename, ImageFormat.Png);
                    break;
                case ".TIFF":
                case ".TIF":
                    grafico.SaveImage(filename, ImageFormat.Tiff);
                    break;
                case ".WMF":
                    grafico.SaveImage(filename, ImageFormat.Wmf);
                    break;
            }
        }
        catch (Exception ex)
        {
            cMessageBox.ShowForm(ex.Message, ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
            return false;
        }
        return true;
    }

    /// <summary>
    /// Same extension-to-format mapping and error handling as the Chart2D overload, for the 3D map
    /// charts.
    /// </summary>
    private bool EsportaGrafico(Chart3D grafico, string filename)
    {
        try
        {
            switch (Path.GetExtension(filename).ToUpper())
            {
                case ".BMP":
                    grafico.SaveImage(filename, ImageFormat.Bmp);
                    break;
                case ".EMF":
                    grafico.SaveImage(filename, ImageFormat.Emf);
                    break;
                case ".EXIF":
                    grafico.SaveImage(filename, ImageFormat.Exif);
                    break;
                case ".GIF":
                    grafico.SaveImage(filename, ImageFormat.Gif);
                    break;
                case ".JPEG":
                case ".JPG":
                    grafico.SaveImage(filename, ImageFormat.Jpeg);
                    break;
                case ".PNG":
                    grafico.SaveImage(filename, ImageFormat.Png);
                    break;
                case ".TIFF":
                case ".TIF":
                    grafico.SaveImage(filename, ImageFormat.Tiff);
                    break;
                case ".WMF":
                    grafico.SaveImage(filename, ImageFormat.Wmf);
                    break;
            }
        }
        catch (Exception ex)
        {
            cMessageBox.ShowForm(ex.Message, ClassTranslate.Translate().Lr(5165, "Messaggio di errore"), MessageBoxButtons.OK);
            return false;
        }
        return true;
    }

    /// <summary>
    /// Same steps as the other series-based exports. The suggested name here is a literal that is
    /// not passed through translation.
    /// </summary>
    private bool EsportaGraficoProfiloVelocita()
    {
        if (ChartProfilo.ChartGroups.Group0.ChartData.SeriesList.Count == 0)
        {
            cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5259, "Il profilo delle velocità delle onde di taglio non è stato ancora elaborato."), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.OK);
            return false;
        }
        // Suggested file name for the velocity profile chart.
        sfdEsportazioneGrafica.FileName = "Profilo";
        if (sfdEsportazioneGrafica.ShowDialog() != DialogResult.OK)
        {
            return false;
        }
        return EsportaGrafico(ChartProfilo, sfdEsportazioneGrafica.FileName);
    }

    /// <summary>
    /// Returns false only when there is no chart or it has no series. Once the preview dialog has
    /// been shown, it returns true whether the user printed or cancelled.
    /// </summary>
    private bool StampaGrafico(Chart2D grafico)
    {
        if (grafico != null && grafico.ChartGroups.Group0.ChartData.SeriesList.Count > 0)
        {
            // The image must be stored before the dialog opens, because pdStampa_PrintPage draws
            // ImmagineDiStampa while the preview is rendered.
            ImmagineDiStampa = grafico.GetImage();
            // Falls back to default PageSettings when no page setup has been saved yet.
            ppdStampa.Document.DefaultPageSettings = Configurazione.SettingsPagina ?? new PageSettings();
            if (((Form)ppdStampa).ShowDialog() == DialogResult.OK)
            {
                grafico.PrintChart();
            }
            return true;
        }
        return false;
    }

    /// <summary>
    /// 3D counterpart: content is judged by the grid instead of the series list. Unlike the 2D
    /// overload, it leaves the dialog document's page settings as they are.
    /// </summary>
    private bool StampaGrafico(Chart3D grafico)
    {
        if (grafico != null && grafico.ChartGroups.Group0.ChartData.SetIrGrid != null)
        {
            ImmagineDiStampa = grafico.GetImage();
            if (((Form)ppdStampa).ShowDialog() == DialogResult.OK)
            {
                grafico.PrintChart();
            }
            return true;
        }
        return false;
    }

    /// <summary>
    /// Draws one page from whichever content is set. ImmagineDiStampa wins over StringaDiStampa,
    /// and an empty or null string with no image leaves the page blank. Both are drawn at the
    /// top-left origin and are not scaled to the page.
    /// </summary>
    private void pdStampa_PrintPage(object sender, PrintPageEventArgs e)
    {
        if (ImmagineDiStampa != null)
        {
            // Printer and page settings are copied from the configuration on each page event, so
            // later changes in the setup dialogs take effect on the next print.
            pdStampa.PrinterSettings = Configurazione.SettingsStampante;
            pdStampa.DefaultPageSettings = Configurazione.SettingsPagina ?? new PageSettings();
            e.Graphics.DrawImage(ImmagineDiStampa, 0, 0);
        }
        else if (StringaDiStampa != null && StringaDiStampa != "")
        {
            pdStampa.PrinterSettings = Configurazione.SettingsStampante;
            pdStampa.DefaultPageSettings = Configurazione.SettingsPagina ?? new PageSettings();
            // Text uses the form's own Font in black.
            e.Graphics.DrawString(StringaDiStampa, Font, Brushes.Black, 0f, 0f);
        }
    }

    /// <summary>
    /// Seeds the printer dialog with the stored settings. Only on OK are the new settings saved and
    /// the configuration written to NomeFileConfigurazione; cancelling keeps the old values.
    /// </summary>
    private void rbMenuStampante_Click(object sender, EventArgs e)
    {
        pdStampante.PrinterSettings = Configurazione.SettingsStampante;
        if (pdStampante.ShowDialog() == DialogResult.OK)
        {
            Configurazione.SettingsStampante = pdStampante.PrinterSettings;
            cConfigurazioneApplicazione.ScriviConfigurazione(NomeFileConfigurazione, ref Configurazione);
        }
    }

    /// <summary>
    /// Page setup needs printer settings to list paper sizes, so the stored printer is assigned
    /// first.
    /// </summary>
    private void rbMenuPagina_Click(object sender, EventArgs e)
    {
        psdPagina.PrinterSettings = Configurazione.SettingsStampante;
        if (Configurazione.SettingsPagina != null)
        {
            psdPagina.PageSettings = Configurazione.SettingsPagina;
        }
        else
        {
            // With no saved page setup, the starting page settings are built from the stored
            // printer.
            psdPagina.PageSettings = new PageSettings(Configurazione.SettingsStampante);
        }
        if (psdPagina.ShowDialog() == DialogResult.OK)
        {
            Configurazione.SettingsPagina = psdPagina.PageSettings;
            // The configuration file is rewritten at once, so the page choice survives a restart.
            cConfigurazioneApplicazione.ScriviConfigurazione(NomeFileConfigurazione, ref Configurazione);
        }
    }

    /// <summary>
    /// Builds the report in a report editor form. With unsaved edits, the user picks Yes (validate
    /// the current tab first), No (continue without validating) or Cancel (stop). A failed
    /// validation of the active tab also stops. Tab indices outside 0–4 are not validated. After
    /// that, eight sections are written, each followed by one progress step. The progress form runs
    /// from 0 to 8 with step 1, so the eight PerformStep calls fill it exactly.
    /// </summary>
    private void ComponiRelazione()
    {
        if (Modifica)
        {
            DialogResult dialogResult = cMessageBox.ShowForm(ClassTranslate.Translate().Lr(5171, "Accettare le modifiche applicate fino ad ora?"), ClassTranslate.Translate().Lr(5163, "Informazione"), MessageBoxButtons.YesNoCancel);
            if (dialogResult == DialogResult.Cancel)
            {
                return;
            }
            if (dialogResult == DialogResult.Yes)
            {
                switch (DockTabGlobale.SelectedIndex)
                {
                    case 0:
                        if (!ConvalidaTabGenerale(true))
                        {
                            return;
                        }
                        break;
                    case 1:
                        if (!ConvalidaTabTracce(true))
                        {
                            return;
                        }
                        break;
                    case 2:
                        if (!ConvalidaTabSelezione(true))
                        {
                            return;
                        }
                        break;
                    case 3:
                        if (!ConvalidaTabSpettrale(true))
                        {
                            return;
                        }
                        break;
                    case 4:
                        if (!ConvalidaTabHV(true))
                        {
                            return;
                        }
                        break;
                }
            }
        }
        ClassPrintReport classPrintReport = new ClassPrintReport();
        classPrintReport.SelectedLanguage = ClassTranslate.Translate().CurrentLanguage;
        classPrintReport.showForm(visualizza: true);
        // Lets the newly shown report form paint before it is disabled for the fill.
        Application.DoEvents();
        classPrintReport.Enabled = false;
        cProgressForm cProgressForm = new cProgressForm(ClassTranslate.Translate().Lr(5261, "Compilazione..."), 0, 8, 1);
        cProgressForm.ShowForm();
        TextControl textControl = classPrintReport.getTxTextControl();
        // The current font is recorded before the cover and technique documents are loaded,
        // because they can change the selection font. It is restored afterwards so the generated
        // sections use the original font.
        string fontName = textControl.Selection.FontName;
        int fontSize = textControl.Selection.FontSize;
        // Each section sits in its own empty catch, so one failing section is left out while the
        // others are still written.
        try
        {
            Relazione_AggiungiCopertina(textControl, classPrintReport);
        }
        catch (Exception)
        {
        }
        cProgressForm.PerformStep();
        // The cover has no bookmark. Each later section's bookmark is inserted just before its
        // content is appended.
        classPrintReport.InsertBookMark(ClassTranslate.Translate().Lr(5262, "Cenni tecnica HVSR"), 0, visible: true);
        try
        {
            Relazione_AggiungiTecnica(textControl, classPrintReport);
        }
        catch (Exception)
        {
        }
        cProgressForm.PerformStep();
        textControl.Selection.FontName = fontName;
        textControl.Selection.FontSize = fontSize;
        classPrintReport.InsertBookMark(ClassTranslate.Translate().Lr(501, "Dati generali"), 0, visible: true);
        try
        {
            Relazione_AggiungiDatiGenerali(textControl, classPrintReport);
        }
        catch (Exception)
        {
        }
        cProgressForm.PerformStep();
        classPrintReport.InsertBookMark(ClassTranslate.Translate().Lr(5263, "Tracce in input"), 0, visible: true);
        try
        {
            Relazione_AggiungiTracceInput(textControl, classPrintReport);
        }
        catch (Exception)
        {
        }
        cProgressForm.PerformStep();
        classPrintReport.InsertBookMark(ClassTranslate.Translate().Lr(5264, "Finestre selezionate"), 0, visible: true);
        try
        {
            Relazione_AggiungiFinestreSelezionate(textControl, classPrintReport);
        }
        catch (Exception)
        {
        }
        cProgressForm.PerformStep();
        classPrintReport.InsertBookMark(ClassTranslate.Translate().Lr(5265, "Rapporto spettrale H/V"), 0, visible: true);
        try
        {
            Relazione_AggiungiSpettroHV(textControl, classPrintReport);
        }
        catch (Exception)
        {
        }
        cProgressForm.PerformStep();
        // The stratigraphic model section is written only when the ellipticity matrix exists and
        // has at least one row and one column. The progress step after it runs either way, keeping
        // the count at eight.
        if (xp.HV.Stratigrafia._Ellitticita != null && xp.HV.Stratigrafia._Ellitticita.GetLength(0) > 0 && xp.HV.Stratigrafia._Ellitticita.GetLength(1) > 0)
        {
            classPrintReport.InsertBookMark(ClassTranslate.Translate().Lr(5266, "Modello stratigrafico"), 0, visible: true);
            try
            {
                Relazione_AggiungiModello(textControl, classPrintReport);
            }
            catch (Exception)
            {
            }
        }
        cProgressForm.PerformStep();
        // Index and tree view are built only after all bookmarks exist, so they list every
        // section.
        classPrintReport.StampaIndiceVeloce();
        classPrintReport.CaricaTV();
        cProgressForm.PerformStep();
        classPrintReport.Enabled = true;
        // Brings the most recently opened form to the front, then refreshes the main tab state and
        // layout.
        Application.OpenForms[Application.OpenForms.Count - 1].Focus();
        DockTabGlobale_SelectedIndexChanged(this, new EventArgs());
        tableLayoutPanel1.Refresh();
    }

    /// <summary>
    /// Appends the technique document for the current language from the Report folder under the
    /// startup path. A missing file is skipped silently.
    /// </summary>
    private void Relazione_AggiungiTecnica(TextControl tx, ClassPrintReport rep)
    {
        string text = Application.StartupPath + "\\Report\\Tecnique_" + ClassTranslate.Translate().CurrentLanguage + ".doc";
        if (File.Exists(text))
        {
            // Moving the caret to the end before loading makes the document append instead of
            // overwrite. Moving it again afterwards makes later text follow it.
            tx.Selection.Start = ((Control)tx).Text.Length;
            tx.Selection.Load(text, StreamType.MSWord);
            tx.Selection.Start = ((Control)tx).Text.Length;
        }
    }

    /// <summary>
    /// Loads the language-specific cover template and replaces its placeholders. Load replaces the
    /// whole editor content, which is why this is the first section. If the template file is
    /// missing, nothing is written and the caret stays where it was.
    /// </summary>
    private void Relazione_AggiungiCopertina(TextControl tx, ClassPrintReport rep)
    {
        string text = Application.StartupPath + "\\Report\\" + ClassTranslate.Translate().CurrentLanguage + ".doc";
        if (!File.Exists(text))
        {
            return;
        }
        tx.Load(text, StreamType.MSWord);
        tx.Selection.Start = 0;
        cDatiStudio cDatiStudio = null;
        // A missing studio record is created and stored in the configuration, so the placeholders
        // below always read from an object. It is not written to the configuration file here.
        if (Configurazione.DatiDelloStudio == null)
        {
            cDatiStudio = new cDatiStudio();
            Configurazione.DatiDelloStudio = cDatiStudio;
        }
        else
        {
            cDatiStudio = Configurazione.DatiDelloStudio;
        }
        double num = 1.0;
        Image logo = cDatiStudio.Logo;
        try
        {
            if (logo != null)
            {
                // The size factor depends on the longer side. For a 500×200 logo (wider than
                // tall), 160/(500*0.264)*100 ≈ 121.2. For a 100×200 logo (taller than wide),
                // 16/(200*0.264)*100 ≈ 30.3.
                num = ((!(logo.Height >= logo.Width)) ? (160.0 / ((double)logo.Width * 0.264) * 100.0) : (16.0 / ((double)logo.Height * 0.264) * 100.0));
                rep.FindAndReplaceImage("<Logo>", logo, (float)num);
            }
            else
            {
                rep.FindAndReplace("<Logo>", " ");
            }
        }
        catch
        {
            // Any failure while placing the logo falls back to replacing the placeholder with a
            // space, so the tag text never stays in the report.
            rep.FindAndReplace("<Logo>", " ");
        }
        rep.FindAndReplace("<DESCRIPTION>", cDatiStudio.Intestazione);
        rep.FindAndReplace("<Fiscal Code>", cDatiStudio.Cod_Fiscale);
        rep.FindAndReplace("<VAT>", cDatiStudio.P_IVA);
        rep.FindAndReplace("<VIA>", cDatiStudio.Via);
        rep.FindAndReplace("<CAP>", cDatiStudio.CAP);
        rep.FindAndReplace("<CITY>", cDatiStudio.Comune);
        rep.FindAndReplace("<PROV>", cDatiStudio.Provincia);
        rep.FindAndReplace("<TELEPHONE1>", cDatiStudio.Fisso);
        rep.FindAndReplace("<TELEPHONE2>", cDatiStudio.Mobile);
        rep.FindAndReplace("<FAX>", cDatiStudio.FAX);
        rep.FindAndReplace("<EMAIL>", cDatiStudio.Mail);
        rep.FindAndReplace("<WEB>", cDatiStudio.Web);
        rep.FindAndReplace("<WORK DESCRIPTION>", xp.NomeProgetto);
        // The month name comes from the current culture, for example "March 2024" in English.
        rep.FindAndReplace("<DATE>", DateTime.Now.ToString("MMMM yyyy"));
        rep.FindAndReplace("<customer>", xp.Committente);
        // The project photo reuses the same variables as the logo.
        logo = xp.Immagine;
        try
        {
            if (logo != null)
            {
                // Same scheme as the logo with different constants. For an 800×600 photo,
                // 65/(800*0.264)*100 ≈ 30.8; for a 600×800 photo, 100/(800*0.264)*100 ≈ 47.3.
                num = ((!(logo.Height >= logo.Width)) ? (65.0 / ((double)logo.Width * 0.264) * 100.0) : (100.0 / ((double)logo.Height * 0.264) * 100.0));
                rep.FindAndReplaceImage("<PHOTO>", logo, (float)num);
            }
            else
            {
                rep.FindAndReplace("<PHOTO>", "");
            }
        }
        catch
        {
            rep.FindAndReplace("<PHOTO>", "");
        }
        // The license placeholder is always cleared.
        rep.FindAndReplace("<License>", "");
        // The caret moves to the end so the next section is appended after the cover.
        tx.Selection.Start = ((Control)tx).Text.Length;
    }

    /// <summary>
    /// Appends the project's general data as a bold heading followed by label–value lines aligned
    /// on one tab stop. If a project image exists, it adds it centered under its own bookmark with
    /// a caption.
    /// </summary>
    private void Relazione_AggiungiDatiGenerali(TextControl tx, ClassPrintReport rep)
    {
        // Only the first of the 14 tab slots is set: one left tab at 2000 lines up every value
        // after its label. The rest stay zero.
        int[] array = new int[14];
        tx.Selection.Start = ((Control)tx).Text.Length;
        int fontSize = tx.Selection.FontSize;
        tx.Selection.Bold = true;
        // The heading size is raised by 80 over the current size and put back right after the
        // heading text.
        tx.Selection.FontSize = fontSize + 80;
        tx.Selection.Text = ClassTranslate.Translate().Lr(501, "Dati generali");
        tx.Selection.Bold = false;
        tx.Selection.FontSize = fontSize;
        array[0] = 2000;
        TabType[] tabTypes = new TabType[14];
        tabTypes[0] = TabType.LeftTab;
        tx.Selection.ParagraphFormat.TabPositions = array;
        tx.Selection.ParagraphFormat.TabTypes = tabTypes;
        // Each line is a translated label, a tab and the value, ending in a newline. The leading
        // and trailing blank lines separate the block from the heading and from what follows.
        tx.Selection.Text = string.Format("\n\n\n" + ClassTranslate.Translate().Lr(5236, "Nome progetto:") + "\t{0}\n", xp.NomeProgetto);
        tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(2716, "Committente") + ":\t{0}\n", xp.Committente);
        tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(2717, "Cantiere") + ":\t{0}\n", xp.Cantiere);
        tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(2718, "Località") + ":\t{0}\n", xp.Localita);
        tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(2719, "Operatore") + ":\t{0}\n", xp.Operatore);
        tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(2720, "Responsabile") + ":\t{0}\n", xp.Responsabile);
        tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(2722, "Data") + ":\t{0}\n", xp.Data);
        tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(2721, "Zona") + ":\t{0}\n", xp.Zona);
        tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(2723, "Latitudine") + ":\t{0}\n", xp.Latitudine);
        tx.Selection.Text = string.Format(ClassTranslate.Translate().Lr(2724, "Longitudine") + ":\t{0}\n\n\n", xp.Longitudine);
        // The tab stops and types are reset so later paragraphs do not keep the 2000 stop.
        tx.Selection.ParagraphFormat.ResetTabPositions();
        tx.Selection.ParagraphFormat.ResetTabTypes();
        if (xp.Immagine != null)
        {
            tx.Selection.Start = ((Control)tx).Text.Length;
            tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Center;
            rep.InsertBookMark(ClassTranslate.Translate().Lr(5267, "Localizzazione geografica"), 0, visible: true);
            // AddImage receives a clone instead of xp.Immagine itself.
            Image image = (Image)xp.Immagine.Clone();
            AddImage(image, -1f, tx);
            tx.Selection.Start = ((Control)tx).Text.Length;
            tx.Selection.Text = "\n" + ClassTranslate.Translate().Lr(5268, "Localizzazione geografica del sito") + "\n\n\n";
            // Alignment is returned to justified after the centered picture and caption, so later
            // sections start justified.
            tx.Selection.ParagraphFormat.Alignment = TXTextControl.HorizontalAlignment.Justify;
        }
    }
}
