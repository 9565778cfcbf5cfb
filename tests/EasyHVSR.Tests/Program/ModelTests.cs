using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using System.Xml;
using Easy_HVSR;
using HVInversion;
using Xunit;
using static EasyHVSR.Tests.Strumenti;

namespace EasyHVSR.Tests
{
    /// <summary>
    /// The H/V model tab of the main window: synthetic curve, automatic search, layer files,
    /// measured dispersion. The H/V curve to fit is the ellipticity of a known two-layer model
    /// on a small frequency grid (0.5-10 Hz, step 0.5), so each search stays short.
    /// </summary>
    public class ModelTests : IDisposable
    {
        private readonly string cartella = Path.Combine(Path.GetTempPath(), "mod_" + Guid.NewGuid().ToString("N"));
        private readonly FMain f;
        private readonly System.Collections.Generic.List<string> messaggi = new System.Collections.Generic.List<string>();

        public ModelTests()
        {
            CulturaDelProgramma();
            Directory.CreateDirectory(cartella);

            f = new FMain(new string[0]);
            // The project of an earlier window is the open one: saved, so no question is asked.
            cProgetto.getIstance().Salvato = true;
            typeof(FMain).GetField("xp", Tutti).SetValue(f, cProgetto.getIstance());
            Chiama("NuovoProgetto");
            cHV b = Buffer;
            b.StatoOggetto.f_min = 0.5;
            b.StatoOggetto.f_max = 10;
            b.StatoOggetto.f_delta = 0.5;
            // One 20 s window, as the spectral tab leaves it.
            sTraccia t = sTraccia.NuovaTraccia(100, new double[2000]);
            b._Windows = new[] { sRedordings.NuovaRegistrazione(ref t, ref t, ref t, 0) };

            // Measured curve: the fundamental ellipticity of 20 m at 200 m/s over 800 m/s.
            ImpostaStrati(Strato(20, 200, 0.35, 1.8), Strato(0, 800, 0.3, 2.1));
            Assert.True(b.Ellitticita());
            int n = b.Stratigrafia._Ellitticita.GetLength(1);
            b._HVA = Enumerable.Range(0, n).Select(i => b.Stratigrafia._Ellitticita[0, i]).ToArray();
            b._StdDev = new double[n];
            b.MaxHV = b._HVA.Max();
            b.MaxHVIndex = Array.IndexOf(b._HVA, b.MaxHV);
            b.f0 = b.StatoOggetto.f_min + b.MaxHVIndex * b.StatoOggetto.f_delta;
            b._Spettro_NS = b._Spettro_EO = b._Spettro_V = Enumerable.Repeat(1.0, n).ToArray();
            b.Stratigrafia._Ellitticita = null;
            Progetto.HV = b.Clona();

            // The H/V tab with automatic search, as the user picks them.
            Esegui(() => Campo<C1.Win.Command.C1DockingTab>("DockTabGlobale").SelectedIndex = 4);
            Assert.Equal(4, Campo<C1.Win.Command.C1DockingTab>("DockTabGlobale").SelectedIndex);
            Campo<C1.Win.InputPanel.InputRadioButton>("inputRadioButtonAutomatico").Checked = true;
        }

        public void Dispose()
        {
            // In DEMO a chart of several models shows the licence notice, which stays 5 s on a
            // thread of its own: the next test waits for the notices to end.
            DateTime fine = DateTime.Now.AddSeconds(20);
            while (Aperte().Any(x => x.GetType().Name == "CustomNotification") && DateTime.Now < fine)
            {
                Application.DoEvents();
                Thread.Sleep(50);
            }
            f.Dispose();
            Directory.Delete(cartella, true);
        }

        private T Campo<T>(string nome)
        {
            FieldInfo c = typeof(FMain).GetField(nome, Tutti);
            return c != null ? (T)c.GetValue(f) : (T)typeof(FMain).GetProperty(nome, Tutti).GetValue(f);
        }

        private object Chiama(string nome, params object[] argomenti)
        {
            return Strumenti.Chiama(f, nome, argomenti);
        }

        private void Clic(string gestore)
        {
            Chiama(gestore, null, EventArgs.Empty);
        }

        private cHV Buffer
        {
            get { return f.Buffer; }
        }

        private cProgetto Progetto
        {
            get { return Campo<cProgetto>("xp"); }
        }

        private static cLayer Strato(double h, double vs, double v, double rho)
        {
            return new cLayer { H = h, Vs = vs, v = v, Rho = rho };
        }

        private void ImpostaStrati(params cLayer[] strati)
        {
            Buffer.Stratigrafia.Strati = strati;
        }

        /// <summary>
        /// Start model of the search: the thicknesses are locked, the two velocities are free
        /// within their bounds.
        /// </summary>
        private void ModelloDiPartenza(double vs1, double vs2)
        {
            ImpostaStrati(Strato(20, vs1, 0.35, 1.8), Strato(0, vs2, 0.3, 2.1));
            Buffer.Stratigrafia.Strati[0].setVincolo(eTipoParametroStrato.Spessore, true);
            Buffer.Stratigrafia.Strati[1].setVincolo(eTipoParametroStrato.Spessore, true);
            Buffer.Stratigrafia.Strati[0].setLB(eTipoParametroStrato.Vs, 100);
            Buffer.Stratigrafia.Strati[0].setUB(eTipoParametroStrato.Vs, 600);
            Buffer.Stratigrafia.Strati[1].setLB(eTipoParametroStrato.Vs, 300);
            Buffer.Stratigrafia.Strati[1].setUB(eTipoParametroStrato.Vs, 1500);
        }

        /// <summary>
        /// Runs a command of the window, answering its dialogs as a user does: the file dialog
        /// gets the name file, message boxes "No" (to "lock the first layer?") or OK.
        /// </summary>
        private void Esegui(Action comando, string file = null)
        {
            System.Windows.Forms.Timer t = new System.Windows.Forms.Timer { Interval = 10 };
            t.Tick += (s, e) =>
            {
                foreach (Form m in Aperte().Where(x => x != f && x.Modal))
                {
                    // Mono's message box keeps its text in a field of its own.
                    FieldInfo testo = m.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic);
                    if (testo != null) messaggi.Add((string)testo.GetValue(m));
                    Button[] b = Tutte<Button>(m).ToArray();
                    Button r = b.FirstOrDefault(x => x.Text == "Save" || x.Text == "Open");
                    if (r != null)
                    {
                        Tutte<ComboBox>(m).First(x => x.DropDownStyle == ComboBoxStyle.DropDown).Text = file;
                    }
                    r = r ?? b.FirstOrDefault(x => x.Text == "No") ?? b.FirstOrDefault(x => x.Text == "OK");
                    if (r != null) r.PerformClick(); else m.Close();
                }
            };
            t.Start();
            try
            {
                comando();
            }
            finally
            {
                t.Dispose();
            }
        }

        /// <summary>
        /// The open windows; the licence notices open theirs from threads of their own, so the
        /// list may change while it is read.
        /// </summary>
        private static Form[] Aperte()
        {
            while (true)
            {
                try
                {
                    return Application.OpenForms.Cast<Form>().ToArray();
                }
                catch (InvalidOperationException)
                {
                }
            }
        }

        private static System.Collections.Generic.IEnumerable<T> Tutte<T>(Control c) where T : Control
        {
            foreach (Control x in c.Controls)
            {
                if (x is T) yield return (T)x;
                foreach (T y in Tutte<T>(x)) yield return y;
            }
        }

        private void RicercaAutomatica(int iterazioni)
        {
            C1.Win.InputPanel.InputNumericBox max = Campo<C1.Win.InputPanel.InputNumericBox>("inputNumericBoxMaxIter");
            max.Value = iterazioni;
            Clic("inputNumericBoxMaxIter_Validated");
            Esegui(() => Clic("inputButtonAnalisi_Click"));
        }

        private double[] Velocita()
        {
            return Buffer.Stratigrafia.Strati.Select(s => s.Vs).ToArray();
        }

        [Fact]
        public void RicercaAutomatica_AvvicinaLaCurvaMisurataERiproducibileDaLoStessoModello()
        {
            // The synthetic curve of the start model and its misfit; the start lies in the basin
            // of the measured model (from 300/500 the search settles on a model peaking at 8 Hz).
            ModelloDiPartenza(250, 700);
            Clic("inputButton6_Click");
            double misfitIniziale = Buffer.Stratigrafia.MisFit;
            Assert.True(misfitIniziale > 0);

            Campo<C1.Win.InputPanel.InputCheckBox>("inputCheckBoxRiproducibile").Checked = true;
            RicercaAutomatica(30);
            double[] prima = Velocita();
            double misfit = Buffer.Stratigrafia.MisFit;
            Assert.True(misfit < misfitIniziale, misfit + " >= " + misfitIniziale);
            // The peak frequency is Vs/4H: the first layer's velocity comes back near 200 m/s.
            Assert.InRange(prima[0], 170, 230);
            // The layers hold the model found, and its curve is the one drawn.
            Assert.Equal(20, Buffer.Stratigrafia.Strati[0].H);
            Assert.NotNull(Buffer.Stratigrafia._Ellitticita);
            Assert.Equal(Math.Round(misfit, 4).ToString(), Campo<C1.Win.InputPanel.InputLabel>("inputLabelMisfit").Text);

            // Reproducible: the same start gives the same model.
            ModelloDiPartenza(250, 700);
            RicercaAutomatica(30);
            Assert.Equal(prima, Velocita());
            Assert.Equal(misfit, Buffer.Stratigrafia.MisFit);
        }
    
        [Fact]
        public void RicercaAutomatica_UnModelloCheGiaRiproduceLaCurvaRestaComE()
        {
            // The start model is the one that made the curve: the search ends at once, and the
            // best point of its simplex (the start) is what goes back into the layers.
            ModelloDiPartenza(200, 800);
            RicercaAutomatica(30);
            Assert.Equal(new double[] { 200, 800 }, Velocita());
            Assert.Equal(0, Buffer.Stratigrafia.MisFit);
        }

        [Fact]
        public void RicercaAutomatica_FermataDuranteLAvvioLasciaIlModelloDiPartenza()
        {
            // Stop is pressed while the start points are evaluated (the progress bar counts one
            // step per vertex: 3 for two free velocities).
            ModelloDiPartenza(300, 500);
            Campo<C1.Win.InputPanel.InputNumericBox>("inputNumericBoxMaxIter").Value = 30;
            Clic("inputNumericBoxMaxIter_Validated");
            C1.Win.Ribbon.RibbonProgressBar barra = Campo<C1.Win.Ribbon.RibbonProgressBar>("ribbonProgressBar1");
            // Stop is pressed as soon as the bar shows the first start point done, whatever the
            // machine's speed.
            EventHandler ferma = null;
            ferma = (s, e) =>
            {
                if (barra.Maximum != 3 || barra.Value < 1) return;
                barra.ValueChanged -= ferma;
                Clic("rbHomeInterrompi_Click");
            };
            barra.ValueChanged += ferma;
            Esegui(() => Clic("inputButtonAnalisi_Click"));
            Assert.Equal(new double[] { 300, 500 }, Velocita());
            Assert.Equal(20, Buffer.Stratigrafia.Strati[0].H);
        }
    
        /// <summary>
        /// Layers given in the grid and accepted (ConvalidaTabHV), as the exports read them.
        /// </summary>
        private cLayer[] StratiConvalidati()
        {
            ImpostaStrati(Strato(4.5, 180, 0.35, 1.8), Strato(12.25, 350, 0.32, 1.95), Strato(0, 900, 0.28, 2.2));
            Assert.True((bool)Chiama("ConvalidaTabHV", false));
            return Buffer.Stratigrafia.Strati.Select(x => x.Clona()).ToArray();
        }

        [Fact]
        public void StratiXml_ScrittiERilettiDaImporta_DannoGliStessiStrati()
        {
            cLayer[] scritti = StratiConvalidati();
            string xml = Path.Combine(cartella, "strati.xml");
            Assert.True((bool)Chiama("ScriviXML", xml));

            ImpostaStrati(Strato(1, 100, 0.3, 1.7));
            Esegui(() => Clic("inputButtonImporta_Click"), xml);

            cLayer[] letti = Buffer.Stratigrafia.Strati;
            Assert.Equal(scritti.Length, letti.Length);
            for (int i = 0; i < letti.Length; i++)
            {
                Assert.Equal(scritti[i].H, letti[i].H, 6);
                Assert.Equal(scritti[i].Vs, letti[i].Vs, 6);
                Assert.Equal(scritti[i].v, letti[i].v, 6);
                Assert.Equal(scritti[i].Rho, letti[i].Rho, 6);
            }

            // The same file opening with an XML declaration, as other programs write it.
            File.WriteAllText(xml, "<?xml version=\"1.0\" encoding=\"utf-8\"?>\r\n" + File.ReadAllText(xml));
            ImpostaStrati(Strato(1, 100, 0.3, 1.7));
            Esegui(() => Clic("inputButtonImporta_Click"), xml);
            Assert.Equal(scritti.Length, Buffer.Stratigrafia.Strati.Length);
            Assert.Equal(scritti[0].Vs, Buffer.Stratigrafia.Strati[0].Vs, 6);
        }

        [Fact]
        public void EsportaStrati_InXml_ScriveAncheLEdpAccanto()
        {
            StratiConvalidati();
            string xml = Path.Combine(cartella, "strati.xml");
            Esegui(() => Clic("rbMenuEsporta_Click"), xml);

            // The XML is still the layer file, and the EDP (penetrometric test format) is beside it.
            XmlDocument d = new XmlDocument();
            d.Load(xml);
            Assert.Equal("SoilSampling", d.DocumentElement.Name);
            Assert.Equal(3, d.SelectNodes("/SoilSampling/Layers/Layer").Count);
            string[] edp = File.ReadAllLines(Path.ChangeExtension(xml, ".edp"));
            Assert.Contains("\"NUMERO DEGLI STRATI    \",\"3\"", edp);
            Assert.Contains("\"SPESSORE DELLO STRATO \",\"12.25\"", edp);
        }
    
        [Fact]
        public void DispersioneImportata_EntraNelMisfitCongiuntoFinoAllaRimozione()
        {
            // The measured curve is fitted exactly by 200/800 m/s: the H/V misfit alone is 0.
            ModelloDiPartenza(200, 800);
            Clic("inputButton6_Click");
            Assert.Equal(0, Buffer.Stratigrafia.MisFit);
            double[] modello = { 200, 800 };
            Assert.Equal(0, (double)Chiama("SimplexValue", modello), 9);

            // MASW picking 10% faster than the model's fundamental mode at 5, 10, 15, 20 Hz.
            double[] fr = { 5, 10, 15, 20 };
            double[] s = Dormeto.Geophysics.MaswEngine.RayleighSlowness(2, new double[] { 20, 0 },
                new[] { 200 / Math.Sqrt(0.3 / 1.3), 800 / Math.Sqrt(0.4 / 1.4) }, modello, new double[] { 1800, 2100 },
                fr.Select(x => 2 * Math.PI * x).ToArray(), 1);
            string dsp = Path.Combine(cartella, "masw.dsp");
            File.WriteAllLines(dsp, new[] { "stendimento 46" }.Concat(fr.Select((x, i) =>
                string.Format(CultureInfo.InvariantCulture, "{0} {1} 0", x, 1.1 / s[i]))));
            Esegui(() => Clic("rbHomeImportaDispersione_Click"), dsp);
            Assert.True(Campo<C1.Win.Ribbon.RibbonToggleButton>("rbHomeUsaDispersione").Pressed);
            Assert.Equal(46, Campo<double>("StendimentoDispersione"));

            // Joint misfit: the mean of the H/V misfit (0) and the dispersion's RMS relative
            // error (0.1/1.1), with equal weights.
            Assert.Equal(0.1 / 1.1 / 2, (double)Chiama("SimplexValue", modello), 6);
            Assert.Equal(4, Campo<int>("PuntiDispersioneUsati"));
            RicercaAutomatica(4);
            Assert.EndsWith("(disp: 4 importati, 4 usati)", Campo<C1.Win.InputPanel.InputLabel>("inputLabelMisfit").Text);

            // Removed, the dispersion no longer counts.
            Clic("rbHomeRimuoviDispersione_Click");
            Assert.False(Campo<C1.Win.Ribbon.RibbonToggleButton>("rbHomeUsaDispersione").Enabled);
            Assert.Equal(0, (double)Chiama("SimplexValue", modello), 9);
        }
    
        [Fact]
        public void ModelliMemorizzati_MostratiConVisibilitaEMisfitERimossi()
        {
            FlexGridModelliControlHost ospite = Campo<FlexGridModelliControlHost>("flexGridModelliControlHost1");
            C1.Win.FlexGrid.C1FlexGrid griglia = (C1.Win.FlexGrid.C1FlexGrid)ospite.Control;
            SeriesList2D serie = Campo<Chart2D>("ChartHV").ChartGroups.Group0.ChartData.SeriesList;
            Func<string[]> modelliNelGrafico = () => Enumerable.Range(0, serie.Count).Select(i => serie[i].Label).Where(x => x != null && x.StartsWith("Modello")).ToArray();
            Esegui(() =>
            {
                ModelloDiPartenza(300, 500);
                Clic("inputButton6_Click");
                Campo<C1.Win.InputPanel.InputCheckBox>("inputCheckBoxPiuModelli").Checked = true;
                Clic("inputButtonMemorizzaModello_Click");
                ModelloDiPartenza(200, 800);
                Clic("inputButton6_Click");
                Clic("inputButtonMemorizzaModello_Click");
                // The stored curves are drawn with the next synthetic curve.
                ModelloDiPartenza(250, 700);
                Clic("inputButton6_Click");
            });
            string misfit1 = Math.Round(Progetto.Modelli[0].MisFit, 4).ToString();
            Assert.NotEqual("0", misfit1);
            // The grid of the stored models is on the panel, usable once "several models" is ticked.
            Assert.Equal(C1.Win.InputPanel.Visibility.Visible, ospite.Visibility);
            Assert.True(ospite.Enabled);
            Assert.Equal(3, griglia.Rows.Count);
            Assert.Equal(new object[] { true, "Modello 1", misfit1 }, new[] { griglia[1, 0], griglia[1, 1], griglia[1, 2] });
            Assert.Equal(new object[] { true, "Modello 2", "0" }, new[] { griglia[2, 0], griglia[2, 1], griglia[2, 2] });
            Assert.Equal(new[] { "Modello 1", "Modello 2" }, modelliNelGrafico());

            // Unticked, model 1 leaves the chart; picked, it is shown in the layers, and removed
            // it goes from the three lists together.
            Esegui(() => griglia[1, 0] = false);
            Assert.Equal(new[] { "Modello 2" }, modelliNelGrafico());
            Esegui(() => griglia.Select(1, 0, 1, 2));
            Assert.Equal(new double[] { 300, 500 }, Velocita());
            Esegui(() => Clic("inputButtonRimuoviModello_Click"));
            Assert.Single(Progetto.Modelli);
            Assert.Equal(new[] { true }, Progetto.ModelliAttivi);
            Assert.Equal(new[] { "0" }, Progetto.ModelliMisFit);
            Assert.Equal(new[] { "Modello 1" }, modelliNelGrafico());
        }
    
        /// <summary>
        /// The user leaves the layer grid: its values go to the layers.
        /// </summary>
        private void LasciaGriglia()
        {
            C1.Win.FlexGrid.C1FlexGrid g = (C1.Win.FlexGrid.C1FlexGrid)Campo<FlexGridControlHostModello>("flexGridControlHostModello1").Control;
            Esegui(() => typeof(Control).GetMethod("OnValidated", Tutti).Invoke(g, new object[] { EventArgs.Empty }));
        }

        [Fact]
        public void GrigliaStrati_ValoriTroppoAltiSegnalatiComeTali()
        {
            ModelloDiPartenza(300, 500);
            Chiama("AggiornaTabHV");
            C1.Win.FlexGrid.C1FlexGrid g = (C1.Win.FlexGrid.C1FlexGrid)Campo<FlexGridControlHostModello>("flexGridControlHostModello1").Control;
            g[1, 5] = 35.0;
            g[2, 6] = 0.6;
            LasciaGriglia();
            Assert.Equal(new[]
            {
                "Valore del peso per unità di volume dello strato 1 troppo alto.",
                "Valore del coefficiente di Poisson dello strato 2 troppo alto."
            }, messaggi);
            Assert.Equal(1.8, Buffer.Stratigrafia.Strati[0].Rho);
            Assert.Equal(0.3, Buffer.Stratigrafia.Strati[1].v);
        }
    
        [Fact]
        public void GrigliaStrati_AggiungeInserisceRimuoveEModificaGliStrati()
        {
            ModelloDiPartenza(300, 500);
            Chiama("AggiornaTabHV");
            C1.Win.FlexGrid.C1FlexGrid g = (C1.Win.FlexGrid.C1FlexGrid)Campo<FlexGridControlHostModello>("flexGridControlHostModello1").Control;

            // A layer added at the bottom, one inserted above the second, then that one removed.
            Esegui(() => Clic("inputButton7_Click"));
            Assert.Equal(new double[] { 300, 500, 0 }, Velocita());
            g.Select(2, 8, 2, 8);
            Esegui(() => Clic("inputButtonInserisci_Click"));
            Assert.Equal(new double[] { 300, 0, 500, 0 }, Velocita());
            Assert.Equal(5, g.Rows.Count);
            g.Select(2, 8, 2, 8);
            Esegui(() => Clic("inputButton8_Click"));
            Assert.Equal(new double[] { 300, 500, 0 }, Velocita());
            Assert.Equal(4, g.Rows.Count);

            // The first layer: thickness with its bounds, unlocked; unit weight, Poisson, Vs and
            // its bounds. The new layer gets its values too.
            g[1, 1] = 5.0; g[1, 2] = 15.0; g[1, 3] = 30.0; g[1, 4] = false;
            g[1, 5] = 19.62; g[1, 6] = 0.4; g[1, 7] = 150.0; g[1, 8] = 250.0; g[1, 9] = 400.0;
            g[3, 5] = 22.0; g[3, 6] = 0.25; g[3, 8] = 900.0;
            LasciaGriglia();
            // Then its velocity is locked: its bounds stay as they are.
            g[1, 10] = true;
            g[1, 7] = 10.0;
            LasciaGriglia();

            cLayer s = Buffer.Stratigrafia.Strati[0];
            Assert.Empty(messaggi);
            Assert.Equal(new double[] { 5, 15, 30 }, new[] { s.getLB(eTipoParametroStrato.Spessore), s.H, s.getUB(eTipoParametroStrato.Spessore) });
            Assert.False(s.getVincolo(eTipoParametroStrato.Spessore));
            Assert.Equal(2.0, s.Rho, 9);
            Assert.Equal(0.4, s.v);
            Assert.Equal(new double[] { 150, 250, 400 }, new[] { s.getLB(eTipoParametroStrato.Vs), s.Vs, s.getUB(eTipoParametroStrato.Vs) });
            Assert.True(s.getVincolo(eTipoParametroStrato.Vs));
            Assert.Equal(150.0, g[1, 7]);
            Assert.Equal(new double[] { 250, 500, 900 }, Velocita());
        }
    }
}
