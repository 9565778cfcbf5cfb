/*
 * Drives the main window's export and print commands on the example project and checks what they
 * write against the values held in memory. Private members of FMain are reached by name through
 * the Strumenti helpers. Every modal dialog a command raises is answered by Dialoghi, a timer that
 * fills save dialogs from a queue of file names, records and answers message boxes, and records
 * and closes print previews. Each test opens a fresh window with ApriEsempio and queues file names
 * in the order the commands will ask for them. At the end, each test expects that no message
 * appeared.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Dormeto.Translation;
using Easy_HVSR;
using HVInversion;
using Xunit;
using static EasyHVSR.Tests.Strumenti;

namespace EasyHVSR.Tests
{
    /// <summary>
    /// Numeric exports, chart images and prints, the report: the code behind the licence gate, run
    /// on the shipped example project. The save dialogs and messages are answered as a user does.
    /// </summary>
    [Collection("FMain")]
    public class ExportTests : IDisposable
    {
        private readonly string cartella = Path.Combine(Path.GetTempPath(), "exp_" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// The value is saved so Dispose can put back the previous setting, including no setting at
        /// all.
        /// </summary>
        private readonly string xdg = Environment.GetEnvironmentVariable("XDG_DATA_HOME");

        public ExportTests()
        {
            CulturaDelProgramma();
            Directory.CreateDirectory(cartella);
            // XDG_DATA_HOME is pointed into the test folder, so per-user data written under that
            // variable lands there and is deleted along with the folder.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(cartella, "dati"));
        }

        public void Dispose()
        {
            // Setting null removes the variable again when it was not defined before the test.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", xdg);
            Directory.Delete(cartella, true);
        }

        /// <summary>The main window with the example project opened by name, as DEMO does at start.</summary>
        internal static FMain ApriEsempio()
        {
            // An empty argument array means no file is opened from the command line.
            FMain f = new FMain(new string[0]);
            Imposta(f, "xp", cProgetto.getNewIstance());
            // The fresh project is marked as saved before ApriProgetto loads
            // Examples/DefaultExample.hvsrx from the test output folder; that call must return
            // true.
            Campo<cProgetto>(f, "xp").Salvato = true;
            Assert.True((bool)Chiama(f, "ApriProgetto", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Examples", "DefaultExample.hvsrx"), ""));
            return f;
        }

        /// <summary>
        /// Answers the modal windows while the code runs: a save dialog gets the next file name and
        /// Save (Mono's file dialog), a message is noted and answered, a print preview is noted and closed.
        /// </summary>
        internal sealed class Dialoghi : IDisposable
        {
            /// <summary>
            /// A WinForms timer ticks on the UI thread, including inside the message loop that a
            /// modal dialog runs, so it can act on the dialog the command under test is waiting
            /// for.
            /// </summary>
            private readonly System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 150 };
            public readonly Queue<string> File = new Queue<string>();
            public readonly List<string> Messaggi = new List<string>();
            public readonly List<PrintPreviewDialog> Anteprime = new List<PrintPreviewDialog>();
            /// <summary>
            /// This is the answer given to every message box: Yes, unless a test changes it.
            /// </summary>
            public DialogResult Risposta = DialogResult.Yes;

            public Dialoghi(params string[] file)
            {
                foreach (string s in file) File.Enqueue(s);
                timer.Tick += (s, e) =>
                {
                    // The list of forms is copied first, because answering a form can close it and
                    // change OpenForms during the loop.
                    foreach (Form m in Application.OpenForms.Cast<Form>().Where(x => x.Modal && x.Visible).ToList())
                    {
                        // On Mono a file dialog is shown by a form whose owner field holds the
                        // FileDialog, so that field is looked up by name with reflection.
                        FieldInfo owner = m.GetType().GetField("owner", Tutti);
                        if (owner != null && owner.GetValue(m) is FileDialog d)
                        {
                            // Takes the next queued name, so the names must be queued in the order
                            // the dialogs appear; a dialog that arrives with the queue empty makes
                            // Dequeue throw.
                            Campo<ComboBox>(d, "fileNameComboBox").Text = File.Dequeue();
                            Campo<Button>(d, "openSaveButton").PerformClick();
                        }
                        else if (m is PrintPreviewDialog p)
                        {
                            if (!Anteprime.Contains(p)) Anteprime.Add(p);
                            // The preview is closed only when no other modal form is open, so a
                            // message shown over it is answered first.
                            if (!Application.OpenForms.Cast<Form>().Any(x => x != p && x.Modal)) p.Close();
                        }
                        else
                        {
                            FieldInfo testo = m.GetType().GetField("msgbox_text", Tutti);
                            // Mono's message box keeps its text in msgbox_text; any other modal
                            // form is recorded by its title instead.
                            Messaggi.Add(testo == null ? m.Text : (string)testo.GetValue(m));
                            // Setting DialogResult on a modal form closes it with that result.
                            m.DialogResult = Risposta;
                        }
                    }
                };
                timer.Start();
            }

            public void Dispose()
            {
                // Stops the timer, so this instance answers no dialogs raised by a later test.
                timer.Dispose();
            }
        }

        /// <summary>The rows of a numeric export below its column header: the fields of each line.</summary>
        private static List<string[]> Righe(string file, char sep, string inizio, string fine = null)
        {
            List<string> righe = System.IO.File.ReadAllLines(file).ToList();
            // The first line starting with inizio is the column header and data begins after it;
            // if no header is found, FindIndex gives -1, i becomes 0 and the assertion fails.
            int i = righe.FindIndex(r => r.StartsWith(inizio)) + 1;
            Assert.True(i > 0);
            // Without fine, the rows run to the end of the file; with it, they stop at the first
            // matching line after the header.
            int j = fine == null ? righe.Count : righe.FindIndex(i, r => r.StartsWith(fine));
            // Empty lines and lines made only of separators are dropped. For a header at index 5
            // and fine at index 105, the rows come from indices 6 to 104.
            return righe.GetRange(i, j - i).Where(r => r.Trim(sep) != "").Select(r => r.Split(sep)).ToList();
        }

        [Fact]
        public void NumericTracesExportWritesEachSampleAtTheTimeTheTracesTabShows()
        {
            using (FMain f = ApriEsempio())
            using (Dialoghi d = new Dialoghi(Path.Combine(cartella, "tracce.txt")))
            {
                Assert.True((bool)Chiama(f, "EsportaNumericoTraccie"));
                sRedordings r = Campo<cProgetto>(f, "xp").HV._TracceInput;
                double fs = r._Registrazioni[0].FrequenzaCampionamento;
                // The header is read through the translation table, so the test matches whichever
                // language the program runs in.
                List<string[]> righe = Righe(Path.Combine(cartella, "tracce.txt"), '\t', ClassTranslate.Translate().Lr(1731, "Tempo") + " [s]");
                // The export must hold one row for each sample of the first trace.
                Assert.Equal(r._Registrazioni[0].Traccia.Length, righe.Count);
                foreach (int i in new[] { 0, 1, 4321, righe.Count - 1 })
                {
                    // The traces grid and the charts put sample i at i / fs.
                    Assert.Equal((i / fs).ToString("f6"), righe[i][0]);
                    // The columns after the time follow the order of _Registrazioni, each printed
                    // with six decimals.
                    for (int k = 0; k < 3; k++)
                        Assert.Equal(r._Registrazioni[k].Traccia[i].ToString("f6"), righe[i][k + 1]);
                }
                // No message box appeared, so the export reported no error.
                Assert.Empty(d.Messaggi);
            }
        }

        [Fact]
        public void NumericSpectraAndHVExportsWriteTheCurvesOfTheProject()
        {
            using (FMain f = ApriEsempio())
            using (Dialoghi d = new Dialoghi(Path.Combine(cartella, "spettri.csv"), Path.Combine(cartella, "hv.txt")))
            {
                Assert.True((bool)Chiama(f, "EsportaNumericoSpettri"));
                Assert.True((bool)Chiama(f, "EsportaNumericoHV"));
                cHV hv = Campo<cProgetto>(f, "xp").HV;
                string frequenza = ClassTranslate.Translate().Lr(2561, "Frequenza") + " [Hz]";

                List<string[]> spettri = Righe(Path.Combine(cartella, "spettri.csv"), ';', frequenza);
                Assert.Equal(hv._Spettro_NS.Length, spettri.Count);
                int n = hv.MaxHVIndex;
                // At the H/V peak index, the row holds the frequency f_min + n·f_delta and the NS,
                // EO and V spectra; the trailing empty field comes from the separator at the end
                // of each line.
                Assert.Equal(new[] { (hv.StatoOggetto.f_delta * n + hv.StatoOggetto.f_min).ToString("f6"), hv._Spettro_NS[n].ToString("f6"), hv._Spettro_EO[n].ToString("f6"), hv._Spettro_V[n].ToString("f6"), "" }, spettri[n]);

                string file = Path.Combine(cartella, "hv.txt");
                // The f0 line is made of the label, the value, the unit and a trailing tab, and
                // must match a whole line of the file.
                Assert.Contains(ClassTranslate.Translate().Lr(5250, "Frequenza della massima ampiezza del rapporto spettrale H/V:") + "\t" + hv.f0 + "\tHz\t", System.IO.File.ReadAllLines(file));
                // The H/V table ends where the confidence curve section begins; its third column
                // is the computed ellipticity of mode 0.
                List<string[]> curva = Righe(file, '\t', frequenza + "\tH/V []", "Confidence curve");
                List<string[]> banda = Righe(file, '\t', frequenza + "\tH/V+Dev");
                Assert.Equal(hv._HVA.Length, curva.Count);
                Assert.Equal(hv._StdDev.Length, banda.Count);
                Assert.Equal(new[] { (hv.StatoOggetto.f_delta * n + hv.StatoOggetto.f_min).ToString("f6"), hv._HVA[n].ToString("f6"), hv.Stratigrafia._Ellitticita[0, n].ToString("f6"), "" }, curva[n]);
                // The band table's second column is the upper bound, H/V plus one standard
                // deviation.
                Assert.Equal((hv._HVA[n] + hv._StdDev[n]).ToString("f6"), banda[n][1]);
                Assert.Empty(d.Messaggi);
            }
        }

        [Fact]
        public void HVCsvExportWritesTheSameCurveAsTheNumericHVExport()
        {
            using (FMain f = ApriEsempio())
            using (Dialoghi d = new Dialoghi(Path.Combine(cartella, "hv.txt"), Path.Combine(cartella, "hv.csv")))
            {
                // The spectral tab recomputes H/V with another smoothing; the change is not applied yet.
                cHV buffer = Campo<cHV>(f, "Buffer");
                sStato s = buffer.StatoOggetto;
                // Recomputes the Buffer's spectra on the same frequency grid with a different
                // smoothing value, without copying the result into the project.
                Assert.True(buffer.AnalisiSpettrale(s.f_max, s.f_min, s.f_delta, 0.4, true, true, false));
                Assert.True(buffer.HV());

                Assert.True((bool)Chiama(f, "EsportaNumericoHV"));
                Chiama(f, "EsportaHVInCsv");
                List<string[]> hv = Righe(Path.Combine(cartella, "hv.txt"), '\t', ClassTranslate.Translate().Lr(2561, "Frequenza") + " [Hz]\tH/V []", "Confidence curve");
                string[][] csv = System.IO.File.ReadAllLines(Path.Combine(cartella, "hv.csv")).Select(r => r.Split(';')).ToArray();
                // The CSV has no header and one row for each row of the text table.
                Assert.Equal(hv.Count, csv.Length);
                for (int i = 0; i < csv.Length; i++)
                {
                    // Each CSV row must be the same point rounded to 2 decimals for frequency and
                    // 3 for H/V, which shows both exports read the same curve.
                    Assert.Equal(double.Parse(hv[i][0]).ToString("0.00"), csv[i][0]);
                    Assert.Equal(double.Parse(hv[i][1]).ToString("0.000"), csv[i][1]);
                }
                Assert.Empty(d.Messaggi);
            }
        }

        [Fact]
        public void CopyGridPutsTheLayersTableOnTheClipboard()
        {
            using (FMain f = ApriEsempio())
            {
                // Fills the layers grid from the project before it is copied.
                f.AggiornaTabHV();
                object host = Campo<object>(f, "flexGridControlHostModello1");
                // The FlexGrid sits inside a host control and is taken from that control's Control
                // property.
                C1.Win.FlexGrid.C1FlexGrid griglia = (C1.Win.FlexGrid.C1FlexGrid)host.GetType().GetProperty("Control").GetValue(host);
                Chiama(f, "CopiaGriglia", griglia);
                string[] righe = Clipboard.GetText().Split(new[] { "\r\n" }, StringSplitOptions.None);
                cLayer[] strati = Campo<cProgetto>(f, "xp").HV.Stratigrafia.Strati;
                // The clipboard holds a header row plus one row per layer, with no trailing line
                // break.
                Assert.Equal(strati.Length + 1, righe.Length);
                for (int i = 0; i < strati.Length; i++)
                {
                    string[] celle = righe[i + 1].Split('\t');
                    // Layer rows are numbered from 1 in the first cell; H and Vs are looked for
                    // anywhere in the row, formatted with the current culture.
                    Assert.Equal((i + 1).ToString(), celle[0]);
                    Assert.Contains(strati[i].H.ToString(), celle);
                    Assert.Contains(strati[i].Vs.ToString(), celle);
                }
            }
        }

        [Fact]
        public void ChartImageExportsWriteEachChartAsDrawn()
        {
            using (FMain f = ApriEsempio())
            {
                // Every chart is redrawn first, so each export works on current content.
                f.AggiornaGraficiTracce(true);
                Chiama(f, "AggiornaConfigurazioneSpettrale");
                Chiama(f, "AggiornaGraficoHV");
                Chiama(f, "AggiornaGraficoProfilo");
                // Each entry holds the export method, its arguments, and the chart field name,
                // which also names the PNG file.
                var esportazioni = new List<Tuple<string, object[], string>>
                {
                    Tuple.Create("EsportaGraficoTraccia", new object[] { eDirezioniTracce.NS }, "ChartNS"),
                    Tuple.Create("EsportaGraficoTraccia", new object[] { eDirezioniTracce.EO }, "ChartEO"),
                    Tuple.Create("EsportaGraficoTraccia", new object[] { eDirezioniTracce.V }, "ChartUD"),
                    Tuple.Create("EsportaGraficoSpettriMedi", new object[0], "ChartSpettri"),
                    Tuple.Create("EsportaGraficoSpettroHV", new object[0], "ChartHV"),
                    Tuple.Create("EsportaGraficoMappaStazionarieta", new object[0], "ChartMappaStazionarieta"),
                    Tuple.Create("EsportaGraficoMappaDirezionalita", new object[0], "ChartMappaDirezione"),
                    Tuple.Create("EsportaGraficoProfiloVelocita", new object[0], "ChartProfilo"),
                };
                // The file names are queued in the same order the exports run.
                using (Dialoghi d = new Dialoghi(esportazioni.Select(e => Path.Combine(cartella, e.Item3 + ".png")).ToArray()))
                {
                    foreach (var e in esportazioni)
                    {
                        Assert.True((bool)Chiama(f, e.Item1, e.Item2));
                        // The chart drawn again, as the report does after an export, is the image written.
                        Control grafico = Campo<Control>(f, e.Item3);
                        using (Image atteso = (Image)grafico.GetType().GetMethod("GetImage", Type.EmptyTypes).Invoke(grafico, null))
                        using (Bitmap scritto = new Bitmap(Path.Combine(cartella, e.Item3 + ".png")))
                        using (MemoryStream a = new MemoryStream())
                        using (MemoryStream b = new MemoryStream())
                        {
                            // Both images are encoded to PNG in memory with the same encoder, so
                            // equal bytes mean equal pixels, whatever encoding the written file
                            // used.
                            Assert.Equal(atteso.Size, scritto.Size);
                            atteso.Save(a, ImageFormat.Png);
                            scritto.Save(b, ImageFormat.Png);
                            Assert.True(a.ToArray().SequenceEqual(b.ToArray()), e.Item3);
                        }
                    }
                    Assert.Empty(d.Messaggi);
                }
            }
        }

        [Fact]
        public void PrintingAChartWithNoSavedPageSetupPreviewsItOnTheDefaultPage()
        {
            using (FMain f = ApriEsempio())
            using (Dialoghi d = new Dialoghi())
            {
                Chiama(f, "AggiornaGraficoHV");
                Control grafico = Campo<Control>(f, "ChartHV");
                // No page setup was saved in the configuration, so printing must fall back to the
                // document's default page.
                Assert.True((bool)Chiama(f, "StampaGrafico", grafico));
                // Exactly one preview must have appeared, which Dialoghi recorded and closed.
                Assert.Single(d.Anteprime);
                Assert.NotNull(d.Anteprime[0].Document.DefaultPageSettings);
                // The image prepared for printing, held in ImmagineDiStampa, must have the same
                // size as the chart's own image.
                using (Image atteso = (Image)grafico.GetType().GetMethod("GetImage", Type.EmptyTypes).Invoke(grafico, null))
                    Assert.Equal(atteso.Size, Campo<Image>(f, "ImmagineDiStampa").Size);
            }
        }
    }
}
