/*
 * Tests project files and the settings that persist across starts of the main window. The first
 * test saves a project with traces, windows, spectra, layers, stored models and dispersion, opens
 * it again and compares it field by field. The other tests check the recent files list with pins
 * and a maximum, option changes confirmed in the options dialog, and the save prompt on closing.
 * Each test reopens a fresh FMain to read what the previous one wrote. The constructor points
 * XDG_DATA_HOME at a subfolder of a temporary folder, so settings are written there. Dispose
 * restores the variable and deletes the folder.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Easy_HVSR;
using HVInversion;
using Xunit;
using static EasyHVSR.Tests.Strumenti;

namespace EasyHVSR.Tests
{
    /// <summary>
    /// Project files and settings: save and open, recent files, options across starts, closing.
    /// The configuration folder (LocalApplicationData) is pointed at a temporary folder. Main windows
    /// are not built on two threads at once (collection "FMain").
    /// </summary>
    [Collection("FMain")]
    public class ProjectTests : IDisposable
    {
        /// <summary>
        /// xUnit builds one instance per test, so every test gets a folder, and a settings
        /// location, of its own.
        /// </summary>
        private readonly string cartella = Path.Combine(Path.GetTempPath(), "prj_" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// May be null; setting null back in Dispose removes the variable again.
        /// </summary>
        private readonly string xdg = Environment.GetEnvironmentVariable("XDG_DATA_HOME");

        public ProjectTests()
        {
            CulturaDelProgramma();
            Directory.CreateDirectory(cartella);
            // Set before any FMain is built, so each window of the test reads and writes its
            // settings under this folder.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(cartella, "dati"));
        }

        public void Dispose()
        {
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", xdg);
            Directory.Delete(cartella, true);
        }

        [Fact]
        public void ProgettoScrittoDaSalva_SiRiapreConApriUguale()
        {
            // A fixed seed, so the noise and the saved project are the same on every run.
            Random r = new Random(3);
            double[][] c = new double[3][];
            for (int k = 0; k < 3; k++)
            {
                // 12000 samples at 100 Hz make 120 s per component. Each holds a 2 Hz sine, with
                // amplitude 4 on the two horizontal traces and 1 on the vertical, plus uniform
                // noise between -0.5 and 0.5.
                c[k] = new double[12000];
                for (int i = 0; i < c[k].Length; i++) c[k][i] = Math.Sin(2 * Math.PI * 2 * i / 100.0) * (k < 2 ? 4 : 1) + r.NextDouble() - 0.5;
            }
            cHV hv = new cHV(new cAvanzamento.cAvanzamentoCustom());
            sTraccia ns = sTraccia.NuovaTraccia(100, c[0]), eo = sTraccia.NuovaTraccia(100, c[1]), v = sTraccia.NuovaTraccia(100, c[2]);
            hv._TracceInput = sRedordings.NuovaRegistrazione(ref ns, ref eo, ref v, 0);
            // Windows, spectra, H/V curve and ellipticity are computed in this order, each step
            // using the previous one, and each must report success.
            Assert.True(hv.GeneraFinestre(20, 0, true, 0, 120));
            Assert.True(hv.AnalisiSpettrale(15, 0.5, 0.15, 0.1, true, true, false));
            Assert.True(hv.HV());
            hv.Stratigrafia.AggiungiStrato();
            hv.Stratigrafia.AggiungiStrato();
            hv.Stratigrafia.Strati[0].H = 25; hv.Stratigrafia.Strati[0].Vs = 200; hv.Stratigrafia.Strati[0].v = 0.35; hv.Stratigrafia.Strati[0].Rho = 1.8;
            hv.Stratigrafia.Strati[1].Vs = 800; hv.Stratigrafia.Strati[1].v = 0.3; hv.Stratigrafia.Strati[1].Rho = 2.2;
            Assert.True(hv.Ellitticita());

            // getNewIstance makes a new instance the current one, and Salva writes that current
            // project.
            cProgetto xp = cProgetto.getNewIstance();
            xp.HV = hv.Clona();
            xp.Localita = "Milano";
            xp.Latitudine = "45.4642";
            xp.Modelli.Add(hv.Stratigrafia.Clona());
            xp.ModelliAttivi.Add(true);
            xp.ModelliMisFit.Add("0.25");
            xp.DispersioneMasw = new cDispersioneMisurata();
            xp.DispersioneMasw.Punti.Add(new PuntoDispersione { Modo = 0, Freq = 12.5, Vel = 240 });
            xp.UsaDispersioneMasw = true;
            string file = Path.Combine(cartella, "prova.hvsrx");
            Assert.True(cProgetto.Salva(file));

            // A fresh current instance before Apri, so the checks below read only what was loaded
            // from the file and nothing left in memory.
            cProgetto.getNewIstance();
            Assert.True(cProgetto.Apri(file));
            cProgetto letto = cProgetto.getIstance();
            // Apri loads into the current instance, not into xp.
            Assert.NotSame(xp, letto);
            Assert.Equal("Milano", letto.Localita);
            Assert.Equal("45.4642", letto.Latitudine);
            Assert.Equal(file, letto.NomeFile);
            // A project just opened carries its file name and counts as saved.
            Assert.True(letto.Salvato);
            cHV h = letto.HV;
            // Compared exactly, so the file must keep the samples without loss.
            Assert.Equal(c[0], h._TracceInput[eDirezioniTracce.NS].Traccia);
            Assert.Equal(c[2], h._TracceInput[eDirezioniTracce.V].Traccia);
            Assert.Equal(100, h._TracceInput._Registrazioni[1].FrequenzaCampionamento);
            Assert.Equal(hv._Windows.Length, h._Windows.Length);
            Assert.Equal(hv._Windows[3].TempoIniziale, h._Windows[3].TempoIniziale);
            Assert.Equal(hv._Windows[3][eDirezioniTracce.EO].Traccia, h._Windows[3][eDirezioniTracce.EO].Traccia);
            Assert.Equal(hv._Windows[3]._Registrazioni[2]._Spettro.Length, h._Windows[3]._Registrazioni[2]._Spettro.Length);
            Assert.Equal(hv._HVA, h._HVA);
            Assert.Equal(hv._StdDev, h._StdDev);
            Assert.Equal(hv._Spettri, h._Spettri);
            Assert.Equal(hv.f0, h.f0);
            Assert.Equal(hv.MaxHV, h.MaxHV);
            Assert.Equal(2, h.Stratigrafia.Strati.Length);
            Assert.Equal(25, h.Stratigrafia.Strati[0].H);
            Assert.Equal(800, h.Stratigrafia.Strati[1].Vs);
            Assert.Equal(hv.Stratigrafia._Ellitticita, h.Stratigrafia._Ellitticita);
            Assert.Single(letto.Modelli);
            Assert.Equal(200, letto.Modelli[0].Strati[0].Vs);
            Assert.Equal(new List<bool> { true }, letto.ModelliAttivi);
            Assert.Equal(new List<string> { "0.25" }, letto.ModelliMisFit);
            Assert.True(letto.UsaDispersioneMasw);
            Assert.Equal(240, letto.DispersioneMasw.Punti.Single().Vel);
        }

        [Fact]
        public void FileRecenti_TengonoPinEMassimoAlRiavvio()
        {
            string[] file = new string[4];
            for (int i = 0; i < file.Length; i++)
            {
                file[i] = Path.Combine(cartella, "p" + i + ".hvsrx");
                File.WriteAllText(file[i], "");
            }
            using (FMain f = new FMain(new string[0]))
            {
                cConfigurazioneApplicazione conf = Campo<cConfigurazioneApplicazione>(f, "Configurazione");
                // At most 3 recent files. Files 0, 1 and 2 are added, file 0 is pinned, then file
                // 3 is added. The oldest unpinned file, file 1, drops out, leaving file 3, file 2
                // and the pinned file 0 in that order.
                conf.MaxNumeroFilesRecenti = 3;
                f.ModificaCofigurazione(conf);
                for (int i = 0; i < 3; i++) Chiama(f, "AggiungiFileRecente", file[i]);

                // The list of the application menu: pin the oldest file.
                Chiama(f, "RibbonBottone_DropDown", null, EventArgs.Empty);
                C1.Win.Ribbon.RibbonApplicationMenu menu = Campo<C1.Win.Ribbon.RibbonApplicationMenu>(f, "RibbonBottone");
                C1.Win.Ribbon.RibbonToggleButton pin = menu.RightPaneItems.OfType<C1.Win.Ribbon.RibbonListItem>()
                    .Where(x => x.ToolTip == file[0]).SelectMany(x => x.Items.OfType<C1.Win.Ribbon.RibbonToggleButton>()).Single();
                pin.Pressed = true;
                // Setting Pressed does not run the click handler, so it is called explicitly.
                Chiama(f, "pinButton_Click", pin, EventArgs.Empty);

                Chiama(f, "AggiungiFileRecente", file[3]);
            }
            // A second window reads the list and the pins back from the settings folder.
            using (FMain f = new FMain(new string[0]))
            {
                Assert.Equal(new List<string> { file[3], file[2], file[0] }, Campo<List<string>>(f, "Recenti"));
                Assert.Equal(new List<bool> { false, false, true }, Campo<List<bool>>(f, "RecentiPinned"));
            }
        }

        [Fact]
        public void OpzioniConfermate_SiRileggonoAlRiavvio()
        {
            using (FMain f = new FMain(new string[0]))
            using (fOpzioni o = new fOpzioni(f))
            {
                // Index 4 of the combo box is stored as ColorSetEnum value 5, as checked after the
                // restart.
                Campo<C1.Win.InputPanel.InputComboBox>(o, "inputComboBoxStaz").SelectedIndex = 4;
                Campo<C1.Win.InputPanel.InputNumericBox>(o, "inputNumericBoxUndo").Value = 25;
                // Setting Value outside a focused form does not raise Validated, so the handler is
                // called by hand.
                Chiama(o, "inputNumericBoxUndo_Validated", null, EventArgs.Empty);
                // The swatch of the H/V curve, as the colour dialog leaves it.
                Chiama(o, "setColore", Campo<object>(o, "panelControlHost10"), Color.Lime);
                // Only confirming with OK keeps the changes, which the next window reads back.
                Chiama(o, "c1ButtonOK_Click", null, EventArgs.Empty);
            }
            using (FMain f = new FMain(new string[0]))
            {
                cConfigurazioneApplicazione conf = Campo<cConfigurazioneApplicazione>(f, "Configurazione");
                Assert.Equal((ColorSetEnum)5, conf.ColoriMappaStazionarieta);
                Assert.Equal(25, conf.MaxUndoNumber);
                Assert.Equal(Color.Lime.ToArgb(), conf.ColoreHV.ToArgb());
                // A colour that was not touched keeps its value, green for the EO trace.
                Assert.Equal(Color.Green.ToArgb(), conf.ColoreTracciaEO.ToArgb());
            }
        }

        [Fact]
        public void ChiusuraConModifiche_RispostaSi_SalvaIlProgetto()
        {
            using (FMain f = new FMain(new string[0]))
            {
                cProgetto xp = cProgetto.getNewIstance();
                Imposta(f, "xp", xp);
                // With a new project and Modifica set, closing asks whether to save first.
                Imposta(f, "Modifica", true);
                // The windows open before closing, so a notice shown earlier is not taken for the
                // one expected.
                List<Form> prima = Application.OpenForms.Cast<Form>().ToList();

                // Answers "Salvare i dati prima di chiudere l'applicazione?" with Yes.
                using (System.Windows.Forms.Timer risposta = new System.Windows.Forms.Timer { Interval = 200 })
                {
                    // The question is a modal dialog shown inside FormClosing. The timer keeps
                    // running in its message loop and answers Yes to every modal form it finds.
                    risposta.Tick += (s, e) =>
                    {
                        foreach (Form m in Application.OpenForms.Cast<Form>().Where(x => x.Modal).ToList())
                            m.DialogResult = DialogResult.Yes;
                    };
                    risposta.Start();
                    FormClosingEventArgs chiusura = new FormClosingEventArgs(CloseReason.UserClosing, false);
                    Chiama(f, "FMain_FormClosing", f, chiusura);
                    // The answer was Yes, so closing goes ahead.
                    Assert.False(chiusura.Cancel);
                }

                // The save is gated in DEMO: reaching it shows the licence notice.
                bool avviso = false;
                // The notice can appear after the call has returned, so the check polls up to 30
                // times at 100 ms, for at most 3 s.
                for (int i = 0; i < 30 && !avviso; i++)
                {
                    Thread.Sleep(100);
                    avviso = Application.OpenForms.OfType<DormetoNotification.CustomNotification>().Any(n => !prima.Contains(n));
                }
                Assert.True(avviso);
            }
        }
    }
}
