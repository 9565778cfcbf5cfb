/*
 * Checks how the main window composes its report: the general-data section written into a report
 * window's text control, the cover template's placeholders, the full report of an example project,
 * and H/V tab edits that are accepted just before the report. Each test points XDG_DATA_HOME at
 * its own temporary folder in the constructor, then restores the variable and deletes the folder
 * in Dispose. Private fields and methods of FMain are reached by reflection through the Strumenti
 * helpers. Tests that call ComponiRelazione find the report as the one form that was not open
 * before the call.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Dormeto.Report;
using Dormeto.Translation;
using Dormeto.WebBrowser;
using Easy_HVSR;
using HVInversion;
using TXTextControl;
using Xunit;
using static EasyHVSR.Tests.Strumenti;

namespace EasyHVSR.Tests
{
    /// <summary>
    /// The "FMain" collection makes xUnit run these tests one after another, since they share the
    /// thread culture, an environment variable and Application.OpenForms with the other tests in
    /// the collection.
    /// </summary>
    [Collection("FMain")]
    public class ReportTests : IDisposable
    {
        /// <summary>
        /// xUnit builds a new instance for each test, so each test gets its own folder under the
        /// temp path.
        /// </summary>
        private readonly string cartella = Path.Combine(Path.GetTempPath(), "rep_" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// Field initializers run before the constructor body, so this holds the value from before
        /// the override (null if it was unset), and Dispose puts it back.
        /// </summary>
        private readonly string xdg = Environment.GetEnvironmentVariable("XDG_DATA_HOME");

        public ReportTests()
        {
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", cartella);
        }

        public void Dispose()
        {
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", xdg);
            // The folder is deleted recursively with whatever the program wrote there, and only if
            // something created it.
            if (Directory.Exists(cartella)) Directory.Delete(cartella, true);
        }

        [Fact]
        public void GeneralDataSectionHoldsTheSiteValuesAndMapAndTheIndexListsTheSections()
        {
            // Plain Italian culture with a decimal comma, not the program's format set by
            // CulturaDelProgramma.
            Thread.CurrentThread.CurrentCulture = new CultureInfo("it-IT");
            using (FMain f = new FMain(new string[0]))
            {
                cProgetto xp = cProgetto.getNewIstance();
                // xp is private, so it is replaced by reflection and the section reads the values
                // set below.
                typeof(FMain).GetField("xp", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(f, xp);
                xp.NomeProgetto = "Sito di prova";
                xp.Localita = "Torino";
                xp.Latitudine = "45.07";
                xp.Longitudine = "7.69";
                GSControlWebBrowser wb = Campo<GSControlWebBrowser>(f, "WB");
                wb.Navigate(xp.Latitudine, xp.Longitudine, true);
                // The map drawn at the site's coordinates becomes the project picture, which the
                // section places after the location bookmark.
                xp.Immagine = wb.Draw();

                // As ComponiRelazione drives the report window for this section.
                ClassPrintReport rep = new ClassPrintReport();
                rep.SelectedLanguage = "IT";
                rep.showForm(false);
                TextControl tx = rep.getTxTextControl();
                string titolo = ClassTranslate.Translate().Lr(501, "Dati generali");
                // The title bookmark goes at position 0 before the section is written. The index
                // built by StampaIndiceVeloce then goes in front of it, so the bookmark's start
                // moves past the index.
                rep.InsertBookMark(titolo, 0, true);
                typeof(FMain).GetMethod("Relazione_AggiungiDatiGenerali", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(f, new object[] { tx, rep });
                rep.StampaIndiceVeloce();
                rep.CaricaTV();

                string testo = tx.Text;
                // Each site value sits between a tab and a newline, as a "label, tab, value" row
                // of the section.
                Assert.Contains("\tSito di prova\n", testo);
                Assert.Contains("\tTorino\n", testo);
                Assert.Contains("\t45.07\n", testo);
                Assert.Contains("\t7.69\n", testo);
                DocumentTarget[] segnalibri = tx.DocumentTargets.ToArray();
                // Two bookmarks: the title inserted above and the location bookmark the section
                // adds itself.
                Assert.Equal(2, segnalibri.Length);
                // The section starts where its bookmark points, after the index that lists both sections.
                Assert.StartsWith(titolo, testo.Substring(segnalibri[0].Start));
                // Everything before the first bookmark is the index. Each section name must appear
                // there on a line of its own.
                string indice = testo.Substring(0, segnalibri[0].Start);
                Assert.Contains("\n" + segnalibri[0].TargetName + "\n", indice);
                Assert.Contains("\n" + segnalibri[1].TargetName + "\n", indice);
                // The map picture and its caption follow the location bookmark.
                Assert.Contains(ClassTranslate.Translate().Lr(5268, "Localizzazione geografica del sito"), testo.Substring(segnalibri[1].Start));
            }
        }

        [Fact]
        public void CoverPlaceholdersAreReplacedWithTheStudyDataAndLogo()
        {
            ClassPrintReport rep = new ClassPrintReport();
            rep.showForm(false);
            TextControl tx = rep.getTxTextControl();
            // The Italian cover template is loaded from the test output folder as a Word document.
            tx.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Report", "IT.doc"), StreamType.MSWord);

            // FindAndReplace returns true when it found the placeholder, and false when the text
            // does not contain it.
            Assert.True(rep.FindAndReplace("<DESCRIPTION>", "Studio Geologico Rossi"));
            Assert.True(rep.FindAndReplaceImage("<Logo>", new Bitmap(200, 100), 30f));
            Assert.False(rep.FindAndReplace("<assente>", "x"));

            Assert.Contains("Studio Geologico Rossi", tx.Text);
            Assert.DoesNotContain("<DESCRIPTION>", tx.Text);
            Assert.DoesNotContain("<Logo>", tx.Text);
            // Placeholders that were not replaced stay in the text.
            Assert.Contains("<WORK DESCRIPTION>", tx.Text);
        }

        /// <summary>The picture the report shows just before a caption.</summary>
        private static Bitmap ImmagineSopra(TextControl tx, string didascalia)
        {
            // U+FFFC marks an embedded object in the text, so the last one before the caption is
            // the picture above it. A caption that is not in the text makes IndexOf return -1, and
            // LastIndexOf then throws.
            int i = tx.Text.LastIndexOf('\uFFFC', tx.Text.IndexOf(didascalia, StringComparison.Ordinal));
            // The private Elements list is indexed by the same text position as the object mark.
            object elemento = ((IList)typeof(TextControl).GetField("Elements", Tutti).GetValue(tx))[i];
            return Campo<Bitmap>(Campo<object>(elemento, "Picture"), "Picture");
        }

        /// <summary>
        /// Counts the pixels that exactly match the colour, sampling every other column and row. A
        /// 200×100 bitmap gives 100×50 = 5000 samples.
        /// </summary>
        private static int Pixel(Bitmap b, Color c)
        {
            int n = 0;
            for (int x = 0; x < b.Width; x += 2)
                for (int y = 0; y < b.Height; y += 2)
                    if (b.GetPixel(x, y).ToArgb() == c.ToArgb()) n++;
            return n;
        }

        [Fact]
        public void ComposedReportHoldsTheSectionsTheProjectValuesAndTheChartsAsDrawn()
        {
            CulturaDelProgramma();
            List<Form> prima = Application.OpenForms.Cast<Form>().ToList();
            // Opens the example project from the export tests, with its traces, windows, H/V and
            // layers already computed.
            using (FMain f = ExportTests.ApriEsempio())
            {
                cConfigurazioneApplicazione conf = Campo<cConfigurazioneApplicazione>(f, "Configurazione");
                Chiama(f, "ComponiRelazione");

                // Single throws unless the report added exactly one new form.
                Form finestra = Application.OpenForms.Cast<Form>().Single(x => !prima.Contains(x));
                try
                {
                    Assert.True(finestra.Visible);
                    // The report window holds a SplitContainer as its first control, with the text
                    // control in its second panel.
                    TextControl tx = (TextControl)((SplitContainer)finestra.Controls[0]).Panel2.Controls[0];
                    string testo = tx.Text;
                    ClassTranslate t = ClassTranslate.Translate();
                    cHV hv = Campo<cProgetto>(f, "xp").HV;

                    Assert.StartsWith(t.Lr(501, "Dati generali"), testo.Substring(tx.DocumentTargets.First(b => b.TargetName == t.Lr(501, "Dati generali")).Start));
                    string[] sezioni = tx.DocumentTargets.Select(b => b.TargetName).ToArray();
                    Assert.Contains(t.Lr(5263, "Tracce in input"), sezioni);
                    Assert.Contains(t.Lr(5264, "Finestre selezionate"), sezioni);
                    Assert.Contains(t.Lr(5265, "Rapporto spettrale H/V"), sezioni);
                    Assert.Contains(t.Lr(5284, "Verifiche SESAME"), sezioni);
                    Assert.Contains(t.Lr(5266, "Modello stratigrafico"), sezioni);
                    Assert.Contains(t.Lr(5556, "Quadro riassuntivo dell'analisi"), sezioni);
                    Assert.Contains("\t" + Campo<cProgetto>(f, "xp").NomeProgetto + "\n", testo);
                    // f0 is written with two decimals in the program's format, with a decimal
                    // point.
                    Assert.Contains(t.Lr(5280, "Frequenza del picco del rapporto H/V") + ":\t" + hv.f0.ToString("f2") + "\tHz", testo);
                    // Tables are fetched by the numbers 10 and 20. In table 10, cell (2, 2) shows
                    // OK or "Non superato" according to VerF0.
                    Table sesame = tx.Tables.GetItem(10);
                    Assert.Equal(hv.VerF0() ? t.Lr(1400, "OK") : t.Lr(5287, "Non superato"), sesame.Cells.GetItem(2, 2).Text);
                    Table strati = tx.Tables.GetItem(20);
                    for (int i = 0; i < hv.Stratigrafia.Strati.Length; i++)
                    {
                        // Layer i is in row i+2. H, rounded to 2 decimals, is in column 3 and Vs,
                        // rounded to a whole number, is in column 6, both as current-culture
                        // strings.
                        Assert.Equal(Math.Round(hv.Stratigrafia.Strati[i].H, 2).ToString(), strati.Cells.GetItem(i + 2, 3).Text);
                        Assert.Equal(Math.Round(hv.Stratigrafia.Strati[i].Vs, 0).ToString(), strati.Cells.GetItem(i + 2, 6).Text);
                    }

                    // The charts of the project, even those of tabs not shown since it was opened.
                    Assert.True(Pixel(ImmagineSopra(tx, t.Lr(5315, "Traccia in direzione Nord-Sud")), conf.ColoreTracciaNS) > 1000);
                    Assert.True(Pixel(ImmagineSopra(tx, t.Lr(5303, "Traccia e finestre selezionate in direzione Nord-Sud")), conf.ColoreTracciaNS) > 1000);
                    Assert.True(Pixel(ImmagineSopra(tx, t.Lr(5277, "Profilo delle velocità delle onde di taglio")), conf.ColoreProfiloVelocita) > 100);
                    // No progress form may still be open once the report is shown.
                    Assert.DoesNotContain(Application.OpenForms.Cast<Form>(), x => x is ProgressForm.cProgressForm);
                }
                finally
                {
                    // Closing in finally keeps a failed assertion from leaving the report open for
                    // the next test in the collection.
                    finestra.Close();
                }
            }
        }

        [Fact]
        public void AcceptingHVTabEditsBeforeTheReportValidatesTheLayers()
        {
            CulturaDelProgramma();
            List<Form> prima = Application.OpenForms.Cast<Form>().ToList();
            using (FMain f = ExportTests.ApriEsempio())
            using (ExportTests.Dialoghi d = new ExportTests.Dialoghi())
            {
                object schede = Campo<object>(f, "DockTabGlobale");
                // DockTabGlobale's type is reached by reflection, and index 4 selects the H/V tab.
                schede.GetType().GetProperty("SelectedIndex").SetValue(schede, 4);
                // On the H/V tab the last layer is removed; then the report is asked for and the
                // edits accepted.
                Campo<cHV>(f, "Buffer").Stratigrafia.Strati = new cLayer[0];
                // Modifica set to true marks the buffer's edits as pending, so ComponiRelazione
                // asks to accept them first.
                Imposta(f, "Modifica", true);
                // Messages shown while opening the example are dropped, so only the report's
                // messages are compared.
                d.Messaggi.Clear();
                Chiama(f, "ComponiRelazione");

                // The messages come in order: the question to accept the edits, then the rejection
                // of an empty layer list.
                Assert.Equal(new[] { ClassTranslate.Translate().Lr(5171, "Accettare le modifiche applicate fino ad ora?"), ClassTranslate.Translate().Lr(5185, "Deve essere presente almeno uno strato.") }, d.Messaggi);
                // The project keeps its two layers, because the buffer's empty list was not
                // accepted.
                Assert.Equal(2, Campo<cProgetto>(f, "xp").HV.Stratigrafia.Strati.Length);
                // No form remains that was not open before, so the report was not opened.
                Assert.All(Application.OpenForms.Cast<Form>(), x => Assert.Contains(x, prima));
            }
        }
    }
}
