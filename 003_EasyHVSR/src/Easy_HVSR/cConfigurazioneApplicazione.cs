/*
 * Holds the application's settings (panel width, limits on recent files and undo, chart colors,
 * map color scales, printer and page, studio data) and saves and loads them as indented JSON.
 * Neither direction serializes the class itself: saving copies it into the private mirror
 * FileConfigurazione, which turns colors into strings, printer and page into small plain objects
 * and the logo into PNG base64. Loading deserializes that mirror and rebuilds a new configuration
 * with Configurazione(). The mirror's parameterless constructor first fills itself from a default
 * configuration, so any key the file lacks keeps its default value. Both static methods catch
 * every exception and report failure as false.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.IO;
using System.Text.Json;
using System.Text.Json.Serialization;

namespace Easy_HVSR
{
    /// <summary>
    /// Configurazione dell'applicazione: colori dei grafici, scale dei colori delle mappe, numero
    /// di files recenti e di undo, larghezza del pannello dati, stampante e pagina, dati dello
    /// studio. È salvata in un file JSON.
    /// </summary>
    public class cConfigurazioneApplicazione
    {
        /// <summary>Larghezza del pannello dati della finestra principale</summary>
        public int LarghezzaPannelloDati;
        /// <summary>Numero massimo di files nella lista dei recenti</summary>
        public int MaxNumeroFilesRecenti;
        /// <summary>Numero massimo di operazioni annullabili</summary>
        public int MaxUndoNumber;

        /// <summary>
        /// Each Color field is written with ColorTranslator.ToHtml and read back with FromHtml: a
        /// known color keeps its name (Color.Blue is stored as "Blue") and any other becomes
        /// #RRGGBB, so the alpha of a color built from ARGB values is not kept.
        /// </summary>
        public Color ColoreTracciaNS;
        public Color ColoreTracciaEO;
        public Color ColoreTracciaUD;
        /// <summary>Colore delle finestre temporali sui grafici delle tracce</summary>
        public Color ColoreSelezione;
        /// <summary>Colore della finestra selezionata nella tabella delle finestre</summary>
        public Color ColoreFinestraSelezionata;
        /// <summary>Colore della finestra di selezione mentre la si traccia sul grafico</summary>
        public Color ColoreInSelezione;
        public Color ColoreHV;
        public Color ColoreIntervalloFiducia;
        public Color ColoreEllitticita;
        public Color ColoreUlterioriModelli;
        public Color ColoreProfiloVelocita;
        public Color ColoreStratigrafia;

        /// <summary>
        /// Stored by member name because of the JsonStringEnumConverter in the options, so an
        /// unknown name in the file makes the whole load fail.
        /// </summary>
        public ColorSetEnum ColoriMappaStazionarieta;
        public ColorSetEnum ColoriMappaDirezionalita;

        /// <summary>
        /// Only the printer name and the number of copies reach the file.
        /// </summary>
        public PrinterSettings SettingsStampante;
        /// <summary>Impostazioni della pagina; null finché l'utente non le sceglie</summary>
        public PageSettings SettingsPagina;

        /// <summary>
        /// Clona does not copy this object, so the original and the clone share one instance.
        /// </summary>
        public cDatiStudio DatiDelloStudio;

        /// <summary>
        /// Configurazione predefinita
        /// </summary>
        public cConfigurazioneApplicazione()
        {
            // These defaults are also what a file fills in for any key it does not contain,
            // through FileConfigurazione's parameterless constructor.
            LarghezzaPannelloDati = 404;
            MaxNumeroFilesRecenti = 10;
            MaxUndoNumber = 10;
            ColoreTracciaNS = Color.Blue;
            ColoreTracciaEO = Color.Green;
            ColoreTracciaUD = Color.Black;
            ColoreSelezione = Color.Orange;
            ColoreFinestraSelezionata = Color.Red;
            ColoreInSelezione = Color.LightSkyBlue;
            ColoreHV = Color.Black;
            ColoreIntervalloFiducia = Color.Gray;
            ColoreEllitticita = Color.Red;
            ColoreUlterioriModelli = Color.Silver;
            ColoreProfiloVelocita = Color.Blue;
            ColoreStratigrafia = Color.SandyBrown;
            ColoriMappaStazionarieta = ColorSetEnum.RevRainbow;
            ColoriMappaDirezionalita = ColorSetEnum.RevRainbow;
            // A new PrinterSettings starts from the system's default printer.
            SettingsStampante = new PrinterSettings();
            // With null, the page is not written to the file, because the options skip null
            // values.
            SettingsPagina = null;
            DatiDelloStudio = new cDatiStudio();
        }

        /// <summary>
        /// Copia della configurazione da modificare senza toccare l'originale (finestra opzioni).
        /// I dati dello studio restano condivisi: si modificano dalla loro finestra.
        /// </summary>
        public cConfigurazioneApplicazione Clona()
        {
            // MemberwiseClone copies the colors, enums and numbers by value but copies only the
            // references for the printer, page and studio data. The next two lines replace the
            // printer and the page so that edits to the clone do not reach the original. The ?.
            // keeps a null as null.
            cConfigurazioneApplicazione c = (cConfigurazioneApplicazione)MemberwiseClone();
            c.SettingsStampante = (PrinterSettings)SettingsStampante?.Clone();
            c.SettingsPagina = (PageSettings)SettingsPagina?.Clone();
            return c;
        }

        /// <summary>
        /// Legge la configurazione dal file.
        /// </summary>
        /// <returns>false se il file manca o non è leggibile; conf allora non cambia</returns>
        public static bool LeggiConfigurazione(string file, ref cConfigurazioneApplicazione conf)
        {
            // conf is assigned only after a successful read, so every path that returns false
            // leaves the caller's object untouched.
            try
            {
                if (!File.Exists(file))
                {
                    return false;
                }
                // The serializer uses the mirror's parameterless constructor and then sets only
                // the properties found in the file. For example, a file holding just
                // "MaxUndoNumber": 20 gives the default configuration with 20 undo steps.
                FileConfigurazione f = JsonSerializer.Deserialize<FileConfigurazione>(File.ReadAllText(file), opzioni);
                // The JSON literal null deserializes to a null object instead of throwing.
                if (f == null)
                {
                    return false;
                }
                // Configurazione can still throw, for example on a color string that FromHtml
                // cannot parse. The catch below turns that into false.
                conf = f.Configurazione();
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Scrive la configurazione nel file.
        /// </summary>
        /// <returns>false se il file non si può scrivere</returns>
        public static bool ScriviConfigurazione(string file, ref cConfigurazioneApplicazione conf)
        {
            try
            {
                // Any existing file is overwritten. conf is only read here, even though it is
                // passed by ref.
                File.WriteAllText(file, JsonSerializer.Serialize(new FileConfigurazione(conf), opzioni));
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// The same options serve both reading and writing. Indented output keeps the file
        /// readable, and null values are left out. Enum values are written as names.
        /// </summary>
        private static readonly JsonSerializerOptions opzioni = new JsonSerializerOptions
        {
            WriteIndented = true,
            DefaultIgnoreCondition = JsonIgnoreCondition.WhenWritingNull,
            Converters = { new JsonStringEnumConverter() }
        };

        // ---- contenuto del file: colori per nome o #RRGGBB, logo in PNG base64 ----

        private sealed class FileConfigurazione
        {
            /// <summary>
            /// The property names match the configuration's fields, so the JSON keys carry the same
            /// names.
            /// </summary>
            public int LarghezzaPannelloDati { get; set; }
            public int MaxNumeroFilesRecenti { get; set; }
            public int MaxUndoNumber { get; set; }
            public string ColoreTracciaNS { get; set; }
            public string ColoreTracciaEO { get; set; }
            public string ColoreTracciaUD { get; set; }
            public string ColoreSelezione { get; set; }
            public string ColoreFinestraSelezionata { get; set; }
            public string ColoreInSelezione { get; set; }
            public string ColoreHV { get; set; }
            public string ColoreIntervalloFiducia { get; set; }
            public string ColoreEllitticita { get; set; }
            public string ColoreUlterioriModelli { get; set; }
            public string ColoreProfiloVelocita { get; set; }
            public string ColoreStratigrafia { get; set; }
            public ColorSetEnum ColoriMappaStazionarieta { get; set; }
            public ColorSetEnum ColoriMappaDirezionalita { get; set; }
            /// <summary>
            /// These three are nested JSON objects. Each can be missing when the matching setting
            /// was null at save time.
            /// </summary>
            public FileStampante Stampante { get; set; }
            public FilePagina Pagina { get; set; }
            public FileDatiStudio DatiDelloStudio { get; set; }

            public FileConfigurazione()
            {
                // Whatever the file leaves out keeps its default.
                Da(new cConfigurazioneApplicazione());
            }

            /// <summary>
            /// Used only when saving.
            /// </summary>
            public FileConfigurazione(cConfigurazioneApplicazione c)
            {
                Da(c);
            }

            /// <summary>
            /// Copies every setting into its file form, converting colors to strings and the
            /// printer, page and studio data to their mirror classes.
            /// </summary>
            private void Da(cConfigurazioneApplicazione c)
            {
                LarghezzaPannelloDati = c.LarghezzaPannelloDati;
                MaxNumeroFilesRecenti = c.MaxNumeroFilesRecenti;
                MaxUndoNumber = c.MaxUndoNumber;
                ColoreTracciaNS = ColorTranslator.ToHtml(c.ColoreTracciaNS);
                ColoreTracciaEO = ColorTranslator.ToHtml(c.ColoreTracciaEO);
                ColoreTracciaUD = ColorTranslator.ToHtml(c.ColoreTracciaUD);
                ColoreSelezione = ColorTranslator.ToHtml(c.ColoreSelezione);
                ColoreFinestraSelezionata = ColorTranslator.ToHtml(c.ColoreFinestraSelezionata);
                ColoreInSelezione = ColorTranslator.ToHtml(c.ColoreInSelezione);
                ColoreHV = ColorTranslator.ToHtml(c.ColoreHV);
                ColoreIntervalloFiducia = ColorTranslator.ToHtml(c.ColoreIntervalloFiducia);
                ColoreEllitticita = ColorTranslator.ToHtml(c.ColoreEllitticita);
                ColoreUlterioriModelli = ColorTranslator.ToHtml(c.ColoreUlterioriModelli);
                ColoreProfiloVelocita = ColorTranslator.ToHtml(c.ColoreProfiloVelocita);
                ColoreStratigrafia = ColorTranslator.ToHtml(c.ColoreStratigrafia);
                ColoriMappaStazionarieta = c.ColoriMappaStazionarieta;
                ColoriMappaDirezionalita = c.ColoriMappaDirezionalita;
                // Only the name and the copies are saved. A missing printer setting gives a
                // missing "Stampante" key.
                Stampante = c.SettingsStampante == null ? null : new FileStampante { Nome = c.SettingsStampante.PrinterName, Copie = c.SettingsStampante.Copies };
                // Reading the paper size of page settings that belong to a printer which is no
                // longer installed throws InvalidPrinterException.
                try
                {
                    Pagina = c.SettingsPagina == null ? null : new FilePagina(c.SettingsPagina);
                }
                catch (InvalidPrinterException)
                {
                    // Page settings of a printer that is no longer installed are not kept.
                    Pagina = null;
                }
                DatiDelloStudio = c.DatiDelloStudio == null ? null : new FileDatiStudio(c.DatiDelloStudio);
            }

            /// <summary>
            /// Builds a new configuration from the mirror's values. The object initializer runs the
            /// default constructor first, so SettingsStampante is already a default PrinterSettings
            /// when the lines below change it.
            /// </summary>
            public cConfigurazioneApplicazione Configurazione()
            {
                cConfigurazioneApplicazione c = new cConfigurazioneApplicazione
                {
                    LarghezzaPannelloDati = LarghezzaPannelloDati,
                    MaxNumeroFilesRecenti = MaxNumeroFilesRecenti,
                    MaxUndoNumber = MaxUndoNumber,
                    ColoreTracciaNS = ColorTranslator.FromHtml(ColoreTracciaNS),
                    ColoreTracciaEO = ColorTranslator.FromHtml(ColoreTracciaEO),
                    ColoreTracciaUD = ColorTranslator.FromHtml(ColoreTracciaUD),
                    ColoreSelezione = ColorTranslator.FromHtml(ColoreSelezione),
                    ColoreFinestraSelezionata = ColorTranslator.FromHtml(ColoreFinestraSelezionata),
                    ColoreInSelezione = ColorTranslator.FromHtml(ColoreInSelezione),
                    ColoreHV = ColorTranslator.FromHtml(ColoreHV),
                    ColoreIntervalloFiducia = ColorTranslator.FromHtml(ColoreIntervalloFiducia),
                    ColoreEllitticita = ColorTranslator.FromHtml(ColoreEllitticita),
                    ColoreUlterioriModelli = ColorTranslator.FromHtml(ColoreUlterioriModelli),
                    ColoreProfiloVelocita = ColorTranslator.FromHtml(ColoreProfiloVelocita),
                    ColoreStratigrafia = ColorTranslator.FromHtml(ColoreStratigrafia),
                    ColoriMappaStazionarieta = ColoriMappaStazionarieta,
                    ColoriMappaDirezionalita = ColoriMappaDirezionalita,
                    DatiDelloStudio = DatiDelloStudio?.Dati()
                };
                // Without a "Stampante" object the default printer and its copies stay as they
                // are.
                if (Stampante != null)
                {
                    try
                    {
                        c.SettingsStampante.PrinterName = Stampante.Nome;
                    }
                    catch (Exception)
                    {
                        // The printer is no longer installed (Mono throws here): the default one stays.
                    }
                    // Copies is set even when the printer name was rejected, so it applies to the
                    // default printer.
                    c.SettingsStampante.Copies = Stampante.Copie;
                }
                // The page is rebuilt for the printer chosen above. It is null when the file has
                // no "Pagina".
                c.SettingsPagina = Pagina?.Impostazioni(c.SettingsStampante);
                return c;
            }
        }

        private sealed class FileStampante
        {
            public string Nome { get; set; }
            /// <summary>
            /// A "Stampante" object without "Copie" gives one copy.
            /// </summary>
            public short Copie { get; set; } = 1;
        }

        /// <summary>
        /// Margins and paper sizes are in hundredths of an inch, the unit that PageSettings uses.
        /// </summary>
        private sealed class FilePagina
        {
            public bool Orizzontale { get; set; }
            public int MargineSinistro { get; set; }
            public int MargineDestro { get; set; }
            public int MargineSuperiore { get; set; }
            public int MargineInferiore { get; set; }
            public string Carta { get; set; }
            public int LarghezzaCarta { get; set; }
            public int AltezzaCarta { get; set; }

            /// <summary>
            /// Used by the deserializer.
            /// </summary>
            public FilePagina()
            {
            }

            /// <summary>
            /// Reading PaperSize here is what can throw InvalidPrinterException back in Da.
            /// </summary>
            public FilePagina(PageSettings p)
            {
                Orizzontale = p.Landscape;
                MargineSinistro = p.Margins.Left;
                MargineDestro = p.Margins.Right;
                MargineSuperiore = p.Margins.Top;
                MargineInferiore = p.Margins.Bottom;
                Carta = p.PaperSize.PaperName;
                LarghezzaCarta = p.PaperSize.Width;
                AltezzaCarta = p.PaperSize.Height;
            }

            /// <summary>
            /// The paper is built as a new PaperSize from the saved name and dimensions, not looked
            /// up among the printer's sizes. A null name becomes an empty string.
            /// </summary>
            public PageSettings Impostazioni(PrinterSettings stampante)
            {
                return new PageSettings(stampante)
                {
                    Landscape = Orizzontale,
                    Margins = new Margins(MargineSinistro, MargineDestro, MargineSuperiore, MargineInferiore),
                    PaperSize = new PaperSize(Carta ?? "", LarghezzaCarta, AltezzaCarta)
                };
            }
        }

        /// <summary>
        /// Holds the studio data as plain strings, with the logo as PNG base64.
        /// </summary>
        private sealed class FileDatiStudio
        {
            public string Intestazione { get; set; }
            public string Via { get; set; }
            public string Comune { get; set; }
            public string Provincia { get; set; }
            public string Fisso { get; set; }
            public string Mobile { get; set; }
            public string Cod_Fiscale { get; set; }
            public string CAP { get; set; }
            public string FAX { get; set; }
            public string Mail { get; set; }
            public string P_IVA { get; set; }
            public string Web { get; set; }
            /// <summary>
            /// The logo image encoded as PNG and then as base64 text. It is null when there is no
            /// logo, so the key is left out of the file.
            /// </summary>
            public string Logo { get; set; }

            public FileDatiStudio()
            {
            }

            public FileDatiStudio(cDatiStudio d)
            {
                Intestazione = d.Intestazione;
                Via = d.Via;
                Comune = d.Comune;
                Provincia = d.Provincia;
                Fisso = d.Fisso;
                Mobile = d.Mobile;
                Cod_Fiscale = d.Cod_Fiscale;
                CAP = d.CAP;
                FAX = d.FAX;
                Mail = d.Mail;
                P_IVA = d.P_IVA;
                Web = d.Web;
                // Without a logo, Logo stays null.
                if (d.Logo != null)
                {
                    using (MemoryStream ms = new MemoryStream())
                    {
                        d.Logo.Save(ms, ImageFormat.Png);
                        Logo = Convert.ToBase64String(ms.ToArray());
                    }
                }
            }

            /// <summary>
            /// Every missing string becomes "", so studio data loaded from a file never holds null
            /// strings.
            /// </summary>
            public cDatiStudio Dati()
            {
                cDatiStudio d = new cDatiStudio
                {
                    Intestazione = Intestazione ?? "",
                    Via = Via ?? "",
                    Comune = Comune ?? "",
                    Provincia = Provincia ?? "",
                    Fisso = Fisso ?? "",
                    Mobile = Mobile ?? "",
                    Cod_Fiscale = Cod_Fiscale ?? "",
                    CAP = CAP ?? "",
                    FAX = FAX ?? "",
                    Mail = Mail ?? "",
                    P_IVA = P_IVA ?? "",
                    Web = Web ?? ""
                };
                // A missing or empty logo leaves d.Logo as the cDatiStudio constructor set it.
                // Text that is not valid base64 throws FormatException, which makes
                // LeggiConfigurazione return false.
                if (!string.IsNullOrEmpty(Logo))
                {
                    // The bitmap is copied so that it does not depend on the stream staying open.
                    using (MemoryStream ms = new MemoryStream(Convert.FromBase64String(Logo)))
                    using (Image img = Image.FromStream(ms))
                    {
                        // new Bitmap(img) draws the image into a bitmap of its own before the
                        // stream and the source image are disposed.
                        d.Logo = new Bitmap(img);
                    }
                }
                return d;
            }
        }
    }
}
