using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using C1.Win.InputPanel;
using Easy_HVSR;
using HVInversion;
using Xunit;
using static EasyHVSR.Tests.Strumenti;

namespace EasyHVSR.Tests
{

    /// <summary>
    /// Loading traces (job 9): each format through the code CaricaTracce runs for it, on a file
    /// made here. The windows it opens (file, channel order, frequency, text import, messages)
    /// are answered as the user answers them, by a timer on the test's thread (tests run one at a
    /// time, so each open window is one of these).
    /// </summary>
    public class TracesTests : IDisposable
    {
        private readonly string cartella = Path.Combine(Path.GetTempPath(), "tracce_" + Guid.NewGuid().ToString("N"));
        private readonly List<string> finestre = new List<string>();

        public TracesTests()
        {
            CultureInfo.CurrentCulture = CultureInfo.InvariantCulture;
            Directory.CreateDirectory(cartella);
        }

        public void Dispose()
        {
            Directory.Delete(cartella, true);
        }

        private static IEnumerable<Control> Controlli(Control c)
        {
            foreach (Control x in c.Controls)
            {
                yield return x;
                foreach (Control y in Controlli(x)) yield return y;
            }
        }

        /// <summary>
        /// Runs azione while each modal window it opens is answered: the file window gets
        /// fileName, the channel order window the 1-based traces ordine (NS, EO, V), the
        /// frequency window freq, the import window is handed to importa, a question is answered
        /// risposta (No unless given). The windows seen are listed in finestre.
        /// </summary>
        private void Rispondendo(Action azione, string fileName, int[] ordine = null, decimal freq = 0, Action<ImportaDialog> importa = null, DialogResult risposta = DialogResult.No)
        {
            HashSet<Form> visti = new HashSet<Form>();
            Timer timer = new Timer { Interval = 50 };
            timer.Tick += (s, e) =>
            {
                Form f = Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Modal && x.Visible && !visti.Contains(x));
                if (f == null) return;
                visti.Add(f);
                finestre.Add(f.GetType().Name);
                if (f.GetType().DeclaringType == typeof(CommonDialog))
                {
                    Controlli(f).OfType<ComboBox>().First(c => c.DropDownStyle == ComboBoxStyle.DropDown).Text = fileName;
                    ((Button)f.AcceptButton).PerformClick();
                }
                else if (f is FormOrdinaTracceSEG2)
                {
                    NumericUpDown[] n = Controlli(f).OfType<NumericUpDown>().ToArray();
                    for (int i = 0; i < 3; i++) n[i].Value = ordine[i];
                    ((Button)f.AcceptButton).PerformClick();
                }
                else if (f is FormFreq)
                {
                    Controlli(f).OfType<NumericUpDown>().Single().Value = freq;
                    ((Button)f.AcceptButton).PerformClick();
                }
                else if (f is ImportaDialog)
                {
                    importa((ImportaDialog)f);
                }
                else
                {
                    Button bottone = Controlli(f).OfType<Button>().FirstOrDefault(b => b.DialogResult == risposta || b.Text == risposta.ToString());
                    if (bottone != null) bottone.PerformClick();
                    else f.Close();
                }
            };
            timer.Start();
            try
            {
                azione();
            }
            finally
            {
                timer.Dispose();
            }
        }

        /// <summary>The main window with a new project, as the program starts, on the traces tab.</summary>
        private FMain Principale()
        {
            FMain f = new FMain(new string[0]);
            typeof(FMain).GetField("xp", Tutti).SetValue(f, cProgetto.getIstance());
            Rispondendo(() =>
            {
                Chiama(f, "NuovoProgetto");
                Campo<C1.Win.Command.C1DockingTab>(f, "DockTabGlobale").SelectedIndex = 1;
            }, null);
            finestre.Clear();
            return f;
        }

        /// <summary>Presses a button of the import window.</summary>
        private static void Premi(ImportaDialog d, string bottone)
        {
            Campo<Button>(d, bottone).PerformClick();
        }

        /// <summary>Enters a numeric box of the import window, types text in it and leaves it.</summary>
        private static void Digita(ImportaDialog d, string box, string testo)
        {
            TextBox t = (TextBox)typeof(InputComponent).GetField("View", Tutti).GetValue(Campo<object>(d, box));
            typeof(Control).GetMethod("OnEnter", Tutti).Invoke(t, new object[] { EventArgs.Empty });
            t.Text = testo;
            typeof(Control).GetMethod("OnValidating", Tutti).Invoke(t, new object[] { new System.ComponentModel.CancelEventArgs() });
            typeof(Control).GetMethod("OnValidated", Tutti).Invoke(t, new object[] { EventArgs.Empty });
        }

        private static sTraccia[] Registrazioni(FMain f)
        {
            return f.Buffer._TracceInput._Registrazioni;
        }

        /// <summary>The samples drawn on a trace chart.</summary>
        private static double[] Disegnata(FMain f, string grafico)
        {
            DataArray2D y = Campo<Chart2D>(f, grafico).ChartGroups.Group0.ChartData.SeriesList[0].Y;
            return Enumerable.Range(0, y.Count).Select(i => y[i]).ToArray();
        }

        private static double Campione(int k, int i)
        {
            return (k + 1) * 1000 + i * 3 - 250;
        }

        private static double[] Traccia(int k, int n)
        {
            return Enumerable.Range(0, n).Select(i => Campione(k, i)).ToArray();
        }

        private string Scrivi(string nome, byte[] dati)
        {
            string p = Path.Combine(cartella, nome);
            File.WriteAllBytes(p, dati);
            return p;
        }

        /// <summary>SEG-2 string block: [Int16 offset to next][text][00] per entry, then 00 00, to a multiple of 4.</summary>
        private static byte[] Stringhe(params string[] testi)
        {
            MemoryStream ms = new MemoryStream();
            BinaryWriter w = new BinaryWriter(ms);
            foreach (string t in testi)
            {
                w.Write((short)(t.Length + 3));
                w.Write(Encoding.ASCII.GetBytes(t));
                w.Write((byte)0);
            }
            w.Write((short)0);
            while (ms.Length % 4 != 0) w.Write((byte)0);
            return ms.ToArray();
        }

        /// <summary>Standard SEG-2 (55 3A), n Int32 samples (format code 2) per trace.</summary>
        private static byte[] Seg2(int tracce, int n)
        {
            byte[] info = Stringhe("ACQUISITION_DATE 01/02/2020", "INSTRUMENT TEST");
            List<byte[]> blocchi = new List<byte[]>();
            for (int k = 0; k < tracce; k++)
            {
                byte[] tinfo = Stringhe("CHANNEL_NUMBER " + (k + 1), "SAMPLE_INTERVAL 0.005", "DESCALING_FACTOR 1", "DELAY 0");
                MemoryStream ms = new MemoryStream();
                BinaryWriter w = new BinaryWriter(ms);
                w.Write(new byte[] { 0x22, 0x44 });
                w.Write((short)(32 + tinfo.Length));
                w.Write(4 * n);
                w.Write(n);
                w.Write((byte)2);
                w.Write(new byte[19]);
                w.Write(tinfo);
                foreach (double v in Traccia(k, n)) w.Write((int)v);
                blocchi.Add(ms.ToArray());
            }
            MemoryStream f = new MemoryStream();
            BinaryWriter b = new BinaryWriter(f);
            b.Write(new byte[] { 0x55, 0x3A });
            b.Write((short)1);
            b.Write((short)(4 * tracce));
            b.Write((short)tracce);
            b.Write(new byte[] { 1, 0, 0, 1, 0x0A, 0 });
            b.Write(new byte[18]);
            int p = 32 + 4 * tracce + info.Length;
            foreach (byte[] x in blocchi)
            {
                b.Write(p);
                p += x.Length;
            }
            b.Write(info);
            foreach (byte[] x in blocchi) b.Write(x);
            return f.ToArray();
        }

        /// <summary>
        /// SEG-Y as its reader takes it (little-endian; 3600-byte file header, Int32 samples, code
        /// 2), or SU (no file header, big-endian float samples); dt in µs.
        /// </summary>
        private static byte[] Segy(bool su, int tracce, short n, short dt)
        {
            MemoryStream ms = new MemoryStream();
            BinaryWriter w = new BinaryWriter(ms);
            Action<byte[]> put = x =>
            {
                if (su) Array.Reverse(x);
                w.Write(x);
            };
            if (!su)
            {
                w.Write(Encoding.ASCII.GetBytes(new string(' ', 3200)));
                byte[] bh = new byte[400];
                BitConverter.GetBytes(dt).CopyTo(bh, 16);
                BitConverter.GetBytes(n).CopyTo(bh, 20);
                BitConverter.GetBytes((short)2).CopyTo(bh, 24);
                w.Write(bh);
            }
            for (int k = 0; k < tracce; k++)
            {
                put(BitConverter.GetBytes(k + 1));
                w.Write(new byte[110]);
                put(BitConverter.GetBytes(n));
                put(BitConverter.GetBytes(dt));
                w.Write(new byte[122]);
                foreach (double v in Traccia(k, n)) put(su ? BitConverter.GetBytes((float)v) : BitConverter.GetBytes((int)v));
            }
            return ms.ToArray();
        }

        /// <summary>
        /// Loads a SEG-2 file through the "read traces" button's code: channel order asked once,
        /// the frequency asked because the reader gives none, the traces on the charts and in the
        /// grid.
        /// </summary>
        [Fact]
        public void Seg2_OrdineChiestoUnaVolta_FrequenzaChiesta_TracceSuGraficiETabella()
        {
            string fn = Scrivi("prova.sg2", Seg2(3, 200));
            using (FMain f = Principale())
            {
                Rispondendo(f.CaricaTracce, fn, new[] { 3, 1, 2 }, 200);

                Assert.Equal(new[] { "DialogForm", "FormOrdinaTracceSEG2", "FormFreq" }, finestre);
                sTraccia[] r = Registrazioni(f);
                Assert.Equal(Traccia(2, 200), r[0].Traccia);
                Assert.Equal(Traccia(0, 200), r[1].Traccia);
                Assert.Equal(Traccia(1, 200), r[2].Traccia);
                Assert.All(r, t => Assert.Equal(200, t.FrequenzaCampionamento));
                Assert.Equal(200m, Campo<InputNumericBox>(f, "inputNumericBoxFrequenzaCampionamento").Value);
                Assert.Equal(r[0].Traccia, Disegnata(f, "ChartNS"));
                Assert.Equal(r[2].Traccia, Disegnata(f, "ChartUD"));
                // The three charts share the chart area.
                TableLayoutPanel t = Campo<TableLayoutPanel>(f, "tableLayoutPanel1");
                t.PerformLayout();
                Assert.All(new[] { "ChartNS", "ChartEO", "ChartUD" }, c => Assert.InRange(Campo<Control>(f, c).Parent.Height, t.Height / 4, t.Height / 3 + 1));
                C1.Win.FlexGrid.C1FlexGrid grid = (C1.Win.FlexGrid.C1FlexGrid)Campo<InputControlHost>(f, "flexGridControlHostDatiGenerali1").Control;
                Assert.Equal(201, grid.Rows.Count);
                Assert.Equal(Campione(2, 199), Convert.ToDouble(grid[200, 1]));
            }
        }

        /// <summary>
        /// With no Buffer the traces go to the project's H/V object: the check must come before
        /// Buffer is first used.
        /// </summary>
        [Fact]
        public void Seg2_SenzaBuffer_CaricaNelProgetto()
        {
            string fn = Scrivi("prova.sg2", Seg2(3, 50));
            using (FMain f = Principale())
            {
                f.Buffer = null;

                Rispondendo(f.CaricaTracce, fn, new[] { 1, 2, 3 }, 100);

                Assert.Same(Campo<cProgetto>(f, "xp").HV, f.Buffer);
                Assert.Equal(Traccia(0, 50), Registrazioni(f)[0].Traccia);
            }
        }

        /// <summary>A SAF file of 300 samples at 50 Hz, channels V, N, E; valore(k, i) as Traccia (NS, EO, V).</summary>
        private string Saf(Func<int, int, double> valore, string nome = "prova.saf", string campionamento = "SAMP_FREQ = 50")
        {
            StringBuilder saf = new StringBuilder();
            saf.Append("SESAME ASCII data format (saf) v. 1   (this line must not be modified)\n");
            saf.Append("STA_CODE = PROVA\nSTART_TIME = 2020 01 02 10 00 00.000\n" + campionamento + "\nNDAT = 300\n");
            saf.Append("CH0_ID = V\nCH1_ID = N\nCH2_ID = E\nUNITS = counts\n####--------------------------------------------\n");
            for (int i = 0; i < 300; i++)
                saf.Append(string.Format(CultureInfo.InvariantCulture, "{0} {1} {2}\n", valore(2, i), valore(0, i), valore(1, i)));
            string fn = Path.Combine(cartella, nome);
            File.WriteAllText(fn, saf.ToString());
            return fn;
        }

        /// <summary>Reads a file through the button, "Estrai" and OK in the import window; a question gets risposta.</summary>
        private void ImportaSaf(FMain f, string fn, DialogResult risposta = DialogResult.No)
        {
            Rispondendo(f.CaricaTracce, fn, importa: d =>
            {
                Premi(d, "c1Button3");
                Premi(d, "c1Button1");
            }, risposta: risposta);
        }

        /// <summary>
        /// A SAF file through the button: ImportaDialog finds the first data row, the SAMP_FREQ
        /// line and the channel order V, N, E; "Estrai" and OK give the three traces.
        /// </summary>
        [Fact]
        public void Saf_ImportaDialog_TracceOrdineEFrequenza()
        {
            string fn = Saf((k, i) => Campione(k, i) + (k == 0 ? 0.25 : k == 2 ? 0.5 : 0));
            using (FMain f = Principale())
            {
                ImportaSaf(f, fn);

                Assert.Equal(new[] { "DialogForm", "ImportaDialog" }, finestre);
                sTraccia[] r = Registrazioni(f);
                Assert.Equal(Traccia(0, 300).Select(v => v + 0.25), r[0].Traccia);
                Assert.Equal(Traccia(1, 300), r[1].Traccia);
                Assert.Equal(Traccia(2, 300).Select(v => v + 0.5), r[2].Traccia);
                Assert.All(r, t => Assert.Equal(50, t.FrequenzaCampionamento));
                Assert.Equal(r[2].Traccia, Disegnata(f, "ChartUD"));

                // The same frequency written with no spaces around '='.
                ImportaSaf(f, Saf(Campione, "prova2.saf", "SAMP_FREQ=50"));
                Assert.All(Registrazioni(f), t => Assert.Equal(50, t.FrequenzaCampionamento));
            }
        }

        /// <summary>
        /// After a recording of thousands of counts, a text recording of a few units in a .dat
        /// file, which the SEG-2 reader rejects and the user imports as text: the trace charts'
        /// vertical axis fits the new traces, as after every other way traces come in.
        /// </summary>
        [Fact]
        public void TestoComeSeg2_DopoUnaRegistrazioneAmpia_AsseVerticaleSulleNuoveTracce()
        {
            string seg2 = Scrivi("prova.sg2", Seg2(3, 200));
            string testo = Saf((k, i) => Campione(k, i) / 1000, "prova.dat");
            using (FMain f = Principale())
            {
                Rispondendo(f.CaricaTracce, seg2, new[] { 1, 2, 3 }, 200);
                finestre.Clear();
                ImportaSaf(f, testo, DialogResult.Yes);

                Assert.Equal(new[] { "DialogForm", "MessageBoxForm", "ImportaDialog" }, finestre);
                double massimo = Registrazioni(f).Max(t => t.Traccia.Max(Math.Abs));
                Assert.Equal(massimo, Campo<Chart2D>(f, "ChartNS").ChartArea.AxisY.Max, 6);
            }
        }

        /// <summary>
        /// Imports a TXT file through ImportaDialog as the .TXT branch does: the user picks the
        /// first row and column, the separator, presses "Estrai", types the frequency and OK.
        /// </summary>
        private double[][] ImportaTesto(string testo, string separatore, out double frequenza)
        {
            string fn = Path.Combine(cartella, "prova.txt");
            File.WriteAllText(fn, testo);
            double[][] tracce = null;
            string unita = "";
            double freq = 1;
            using (ImportaDialog dialogo = new ImportaDialog(null))
            {
                Rispondendo(() => dialogo.FinstraDialogo(fn, ref tracce, ref unita, ref freq), null, importa: d =>
                {
                    Campo<InputNumericBox>(d, "inputNumericBoxPrimaRiga").Value = 2;
                    Campo<InputNumericBox>(d, "inputNumericBox2").Value = 2;
                    InputComboBox sep = Campo<InputComboBox>(d, "inputComboBox1");
                    sep.SelectedIndex = sep.Items.ToList().FindIndex(o => o.Text == separatore);
                    Premi(d, "c1Button3");
                    Digita(d, "inputNumericBox7", "50");
                    Premi(d, "c1Button1");
                });
            }
            frequenza = freq;
            return tracce;
        }

        [Fact]
        public void Txt_SeparatoreVirgola_ValoriConIlPuntoDecimale()
        {
            double freq;
            double[][] t = ImportaTesto("t,ns,eo,v\n0,1.5,-2.25,3\n0.02,4.5,5,-6.75\n", ",", out freq);

            Assert.Equal(new[] { 1.5, 4.5 }, t[0]);
            Assert.Equal(new[] { -2.25, 5 }, t[1]);
            Assert.Equal(new[] { 3, -6.75 }, t[2]);
            Assert.Equal(50, freq);
        }

        [Fact]
        public void Txt_SenzaAcapoFinale_LUltimaRigaEUnCampione()
        {
            double freq;
            double[][] t = ImportaTesto("t;ns;eo;v\n0;1;2;3\n0.02;4;5;6\n0.04;7;8;9", ";", out freq);

            Assert.Equal(new double[] { 1, 4, 7 }, t[0]);
            Assert.Equal(new double[] { 3, 6, 9 }, t[2]);
        }

        /// <summary>
        /// The branch behind the licence check for a file the user picked: channel order asked
        /// once (not once per sample) into traces that a new project does not hold yet.
        /// </summary>
        private FMain Gated(string metodo, string fn, int[] ordine)
        {
            FMain f = Principale();
            Campo<OpenFileDialog>(f, "ofdTracce").FileName = fn;
            Rispondendo(() => Assert.True((bool)Chiama(f, metodo, Cursors.Default)), fn, ordine);
            return f;
        }

        /// <summary>
        /// A three-trace SEG-Y (enough for N-S, E-W, V) whose interval is in µs: 4000 µs is 250 Hz.
        /// </summary>
        [Fact]
        public void Segy_TreTracce_OrdineChiestoUnaVolta_IntervalloInMicrosecondi()
        {
            string fn = Scrivi("prova.sgy", Segy(false, 3, 40, 4000));
            using (FMain f = Gated("LeggiTracceSEGY", fn, new[] { 2, 3, 1 }))
            {
                Assert.Equal(new[] { "FormOrdinaTracceSEG2" }, finestre);
                sTraccia[] r = Registrazioni(f);
                Assert.Equal(Traccia(1, 40), r[0].Traccia);
                Assert.Equal(Traccia(2, 40), r[1].Traccia);
                Assert.Equal(Traccia(0, 40), r[2].Traccia);
                Assert.All(r, t => Assert.Equal(250, t.FrequenzaCampionamento));
            }
        }

        [Fact]
        public void Su_TreTracce_OrdineChiestoUnaVolta_IntervalloInMicrosecondi()
        {
            string fn = Scrivi("prova.su", Segy(true, 3, 40, 2000));
            using (FMain f = Gated("LeggiTracceSU", fn, new[] { 3, 1, 2 }))
            {
                Assert.Equal(new[] { "FormOrdinaTracceSEG2" }, finestre);
                sTraccia[] r = Registrazioni(f);
                Assert.Equal(Traccia(2, 40), r[0].Traccia);
                Assert.Equal(Traccia(0, 40), r[1].Traccia);
                Assert.Equal(Traccia(1, 40), r[2].Traccia);
                Assert.All(r, t => Assert.Equal(500, t.FrequenzaCampionamento));
            }
        }

        /// <summary>A Fenritix .DTA: channel 2 is N-S, 3 is E-W, 1 is V; 4 samples in 40 ms is 100 Hz.</summary>
        [Fact]
        public void Dta_TracceNelProgettoNuovo()
        {
            List<string> righe = new List<string> { "ACME", "STR 1", "OPERATORE", "JOB 7", "01/02/2020", "10:00", "", "", "4", "nota", "40", "100", "0" };
            righe.AddRange(Enumerable.Repeat("=12", 24));
            for (int j = 0; j < 4; j++)
                for (int k = 0; k < 24; k++)
                    righe.Add(Campione(k, j).ToString(CultureInfo.InvariantCulture));
            string fn = Path.Combine(cartella, "prova.dta");
            File.WriteAllLines(fn, righe);
            using (FMain f = Gated("LeggiTracceDTA", fn, null))
            {
                sTraccia[] r = Registrazioni(f);
                Assert.Equal(Traccia(1, 4), r[0].Traccia);
                Assert.Equal(Traccia(2, 4), r[1].Traccia);
                Assert.Equal(Traccia(0, 4), r[2].Traccia);
                Assert.All(r, t => Assert.Equal(100, t.FrequenzaCampionamento, 9));
            }
        }

        /// <summary>A Sara .DRM (50000-byte header, Int32 samples trace after trace) at 200 Hz.</summary>
        [Fact]
        public void Drm_OrdineChiestoUnaVolta_FrequenzaDallIntestazione()
        {
            StringBuilder h = new StringBuilder("sample_interval_field = 200\r\nrecord_length_field = 30\r\nsource_location_field1 = 3\r\n");
            for (int k = 1; k <= 3; k++)
                h.Append("number_of_traces_field = " + k + "\r\nreceiver_location_field1 = " + k + "\r\nreceiver_location_field2 = 0\r\nreceiver_location_field3 = 0\r\n");
            MemoryStream ms = new MemoryStream();
            BinaryWriter w = new BinaryWriter(ms);
            w.Write(Encoding.ASCII.GetBytes(h.ToString().PadRight(50000)));
            for (int k = 0; k < 3; k++)
                foreach (double v in Traccia(k, 30)) w.Write((int)v);
            string fn = Scrivi("prova.drm", ms.ToArray());
            using (FMain f = Gated("LeggiTracceDRM", fn, new[] { 2, 1, 3 }))
            {
                Assert.Equal(new[] { "FormOrdinaTracceSEG2" }, finestre);
                sTraccia[] r = Registrazioni(f);
                Assert.Equal(Traccia(1, 30), r[0].Traccia);
                Assert.Equal(Traccia(0, 30), r[1].Traccia);
                Assert.Equal(Traccia(2, 30), r[2].Traccia);
                Assert.All(r, t => Assert.Equal(200, t.FrequenzaCampionamento));
            }
        }

        /// <summary>
        /// The collapse button is in reach (not in the panel Inizializza hides) and a click
        /// collapses the side panel to its tab strip.
        /// </summary>
        [Fact]
        public void PannelloLaterale_IlBottoneLoRiduce()
        {
            using (FMain f = Principale())
            {
                Button b = Campo<Button>(f, "CollapseButton");
                SplitContainer s = Campo<SplitContainer>(f, "ContenitoreSplitGlobale");
                for (Control c = b; c != null; c = c.Parent) Assert.NotSame(Campo<object>(f, "panel1"), c);

                typeof(Button).GetMethod("OnClick", Tutti).Invoke(b, new object[] { EventArgs.Empty });
                Assert.Equal(25, s.SplitterDistance);
            }
        }
    }
}
