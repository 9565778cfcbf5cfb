/*
 * Tests the loader for measured dispersion curves and two helpers of the velocity model. Carica
 * reads one point per line as frequency, velocity and mode, with a space, tab or semicolon between
 * fields. It skips comments and blank lines, takes the spread length from a stendimento line and
 * drops points it cannot use. F0Calcolata and Salva are checked on small hand-built data.
 */
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using Easy_HVSR;
using HVInversion;
using Xunit;

namespace EasyHVSR.Tests
{
    public class DispersioneTests : IDisposable
    {
        private readonly string cartella = Path.Combine(Path.GetTempPath(), "dsp_" + Guid.NewGuid().ToString("N"));

        public DispersioneTests()
        {
            Directory.CreateDirectory(cartella);
        }

        public void Dispose()
        {
            Directory.Delete(cartella, true);
        }

        /// <summary>
        /// Writes the text to a file in the test folder and returns that file's path.
        /// </summary>
        private string File_(string nome, string testo)
        {
            string p = Path.Combine(cartella, nome);
            File.WriteAllText(p, testo);
            return p;
        }

        [Fact]
        public void Carica_LeggePuntiModiEStendimento()
        {
            // The file uses the decimal point whatever the user's culture.
            CultureInfo.CurrentCulture = new CultureInfo("it-IT");
            // The lines cover every separator: spaces, a tab, semicolons, and a fourth trailing
            // field on the last line.
            string p = File_("curva.dsp",
                "# picking MASW\n" +
                "stendimento 46\n" +
                "\n" +
                "10 350.5 0\n" +
                "15\t300 0\n" +
                "20;280.25;0\n" +
                "20 520 2 R\n");
            cDispersioneMisurata d = cDispersioneMisurata.Carica(p);
            Assert.False(d.Vuota);
            Assert.Equal(46, d.StendimentoM);
            // The comment, stendimento and blank lines are not points, which leaves the four data
            // lines.
            Assert.Equal(4, d.Punti.Count);
            // Modes count from 0, so a point of mode 2 needs three computed modes.
            Assert.Equal(3, d.NumeroModi);
            // Index 2 is the semicolon line, so its decimal part proves the dot is read correctly
            // under Italian culture.
            PuntoDispersione q = d.Punti[2];
            Assert.Equal(20, q.Freq);
            Assert.Equal(280.25, q.Vel);
            Assert.Equal(0, q.Modo);
            Assert.Equal(new[] { 0, 2 }, d.Punti.Select(x => x.Modo).Distinct().ToArray());
        }

        [Fact]
        public void Carica_RigaIllegibileDaErrore_PuntiInutilizzabiliDannoCurvaVuota()
        {
            // FMain shows the exception's message for an unreadable file, and a warning for a
            // file that reads but has no usable point.
            string rotto = File_("rotto.dsp", "10 350 0\n15 trecento 0\n");
            FormatException e = Assert.Throws<FormatException>(() => cDispersioneMisurata.Carica(rotto));
            Assert.Contains("2", e.Message);

            // A zero frequency, a negative velocity and a negative mode each disqualify a point,
            // so nothing is left.
            string inutile = File_("vuoto.dsp", "# nessun punto valido\n0 300 0\n10 -5 0\n12 300 -1\n");
            cDispersioneMisurata d = cDispersioneMisurata.Carica(inutile);
            Assert.True(d.Vuota);
            // With no stendimento line, the spread length stays 0.
            Assert.Equal(0, d.StendimentoM);
        }
    }

    public class ModelloVelocitaTests
    {
        [Fact]
        public void F0Calcolata_FrequenzaDelPiccoDelModoFondamentale()
        {
            double[,] ell = new double[2, 10];
            for (int i = 0; i < 10; i++)
            {
                // This builds a Gaussian bump of height 5, centred on index 6, over a floor of 1.
                ell[0, i] = 1 + 5 * Math.Exp(-(i - 6) * (i - 6));
                // The higher mode is larger elsewhere, but f0 is the fundamental's peak.
                ell[1, i] = i == 2 ? 50 : 0;
            }
            // Frequencies are f_min + i·f_delta, so the peak at index 6 gives 0.5 + 6·0.25 = 2.0
            // Hz.
            Assert.Equal(0.5 + 6 * 0.25, cModelloVelocita.F0Calcolata(ell, 0.5, 0.25), 12);
            // Passing no ellipticity gives 0 rather than an error.
            Assert.Equal(0, cModelloVelocita.F0Calcolata(null, 0.5, 0.25));
        }

        [Fact]
        public void Salva_ScriveUnoStratoPerRiga()
        {
            string p = Path.Combine(Path.GetTempPath(), "mod_" + Guid.NewGuid().ToString("N") + ".vsm");
            try
            {
                cLayer[] strati =
                {
                    new cLayer { H = 4.5, Vs = 180, Rho = 1.8, v = 0.35 },
                    new cLayer { H = 0, Vs = 800, Rho = 2.2, v = 0.3 }
                };
                // Salva returns the number of layers written; the last layer's zero thickness is
                // written as it is.
                Assert.Equal(2, cModelloVelocita.Salva(p, strati, 0.0123, 2.35, 2.41));
                string[] righe = File.ReadAllLines(p).Where(r => !r.StartsWith("#")).ToArray();
                // After the # lines come the misfit, the observed f0 and the computed f0, then one
                // line per layer as H, Vs, Rho and v, with a decimal point.
                Assert.Equal(new[] { "misfit 0.0123", "f0 2.35", "f0calc 2.41", "4.5 180 1.8 0.35", "0 800 2.2 0.3" }, righe);
            }
            finally
            {
                File.Delete(p);
            }
        }
    }
}
