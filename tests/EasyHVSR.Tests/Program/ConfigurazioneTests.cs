/*
 * Checks the application settings file. A configuration written to JSON must read back with its
 * sizes, colours, printer settings, studio data and logo. A missing or broken file must leave both
 * the caller's object and its defaults untouched, and Clona must give a copy whose edits do not
 * reach the original. Each test instance gets its own uniquely named temporary folder, created in
 * the constructor and deleted in Dispose together with every file in it.
 */
using System;
using System.Drawing;
using System.IO;
using Easy_HVSR;
using Xunit;

namespace EasyHVSR.Tests
{
    public class ConfigurazioneTests : IDisposable
    {
        private readonly string cartella = Path.Combine(Path.GetTempPath(), "cfg_" + Guid.NewGuid().ToString("N"));

        public ConfigurazioneTests()
        {
            Directory.CreateDirectory(cartella);
        }

        public void Dispose()
        {
            Directory.Delete(cartella, true);
        }

        [Fact]
        public void ScrittaERiletta_DaLaStessaConfigurazione()
        {
            string file = Path.Combine(cartella, "Config19.json");
            cConfigurazioneApplicazione c = new cConfigurazioneApplicazione
            {
                LarghezzaPannelloDati = 321,
                MaxNumeroFilesRecenti = 7,
                MaxUndoNumber = 25,
                ColoreTracciaNS = Color.FromArgb(12, 34, 56),
                ColoreStratigrafia = Color.Purple,
                ColoriMappaStazionarieta = ColorSetEnum.Terrain,
                ColoriMappaDirezionalita = ColorSetEnum.RevHeat
            };
            c.SettingsStampante.Copies = 3;
            c.DatiDelloStudio.Intestazione = "Studio Rossi";
            c.DatiDelloStudio.P_IVA = "01234567890";
            // A 4×3 image with one opaque pixel set checks that the logo survives pixel by pixel,
            // not just its size.
            Bitmap logo = new Bitmap(4, 3);
            logo.SetPixel(2, 1, Color.FromArgb(255, 200, 10, 20));
            c.DatiDelloStudio.Logo = logo;

            Assert.True(cConfigurazioneApplicazione.ScriviConfigurazione(file, ref c));
            cConfigurazioneApplicazione letta = new cConfigurazioneApplicazione();
            // The file is read into a fresh object, so every value checked below must come from
            // the file.
            Assert.True(cConfigurazioneApplicazione.LeggiConfigurazione(file, ref letta));

            Assert.Equal(321, letta.LarghezzaPannelloDati);
            Assert.Equal(7, letta.MaxNumeroFilesRecenti);
            Assert.Equal(25, letta.MaxUndoNumber);
            // Colours built from ARGB carry no name, so they are compared by their ARGB value;
            // Color.Purple is a named colour and compares equal directly.
            Assert.Equal(c.ColoreTracciaNS.ToArgb(), letta.ColoreTracciaNS.ToArgb());
            Assert.Equal(Color.Purple, letta.ColoreStratigrafia);
            // ColoreHV was never set, so its default value must survive the round trip too.
            Assert.Equal(c.ColoreHV, letta.ColoreHV);
            Assert.Equal(ColorSetEnum.Terrain, letta.ColoriMappaStazionarieta);
            Assert.Equal(ColorSetEnum.RevHeat, letta.ColoriMappaDirezionalita);
            Assert.Equal(c.SettingsStampante.PrinterName, letta.SettingsStampante.PrinterName);
            Assert.Equal(3, letta.SettingsStampante.Copies);
            Assert.Equal("Studio Rossi", letta.DatiDelloStudio.Intestazione);
            Assert.Equal("01234567890", letta.DatiDelloStudio.P_IVA);
            // A field that was never set reads back as an empty string, not as null.
            Assert.Equal("", letta.DatiDelloStudio.Via);
            Bitmap l = (Bitmap)letta.DatiDelloStudio.Logo;
            Assert.Equal(new Size(4, 3), l.Size);
            Assert.Equal(Color.FromArgb(255, 200, 10, 20).ToArgb(), l.GetPixel(2, 1).ToArgb());
        }

        [Fact]
        public void FileMancanteOIllegibile_LasciaLaConfigurazionePredefinita()
        {
            // FMain starts from a new configuration and keeps it when the file cannot be read.
            cConfigurazioneApplicazione c = new cConfigurazioneApplicazione();
            cConfigurazioneApplicazione prima = c;
            Assert.False(cConfigurazioneApplicazione.LeggiConfigurazione(Path.Combine(cartella, "manca.json"), ref c));
            // The check is for the same object, not merely an equal one: the ref argument is left
            // pointing at the object that was passed in.
            Assert.Same(prima, c);
            // These are the defaults of a new configuration: 10 undo steps, 10 recent files,
            // RevRainbow for the stationarity map, no page settings, and non-null studio data.
            Assert.Equal(10, c.MaxUndoNumber);
            Assert.Equal(10, c.MaxNumeroFilesRecenti);
            Assert.Equal(ColorSetEnum.RevRainbow, c.ColoriMappaStazionarieta);
            Assert.Null(c.SettingsPagina);
            Assert.NotNull(c.DatiDelloStudio);

            string rotto = Path.Combine(cartella, "rotto.json");
            // A truncated JSON document must also return false rather than throw.
            File.WriteAllText(rotto, "{ \"MaxUndoNumber\": ");
            Assert.False(cConfigurazioneApplicazione.LeggiConfigurazione(rotto, ref c));
            Assert.Same(prima, c);
        }

        [Fact]
        public void Clona_NonToccaLaConfigurazioneOriginale()
        {
            // fOpzioni edits a clone; Annulla must leave the live configuration as it was.
            cConfigurazioneApplicazione c = new cConfigurazioneApplicazione();
            cConfigurazioneApplicazione copia = c.Clona();
            copia.ColoreHV = Color.Lime;
            copia.MaxUndoNumber = 3;
            // Changing the copy's printer settings must not reach the original, so Clona copies
            // that object too instead of sharing it.
            copia.SettingsStampante.Copies = 5;
            Assert.Equal(Color.Black, c.ColoreHV);
            Assert.Equal(10, c.MaxUndoNumber);
            Assert.Equal(1, c.SettingsStampante.Copies);
        }
    }
}
