/*
 * Holds the single current project: site data, settings, the cHV object, the stratigraphic models
 * and the measured dispersion points, all reached through the static getIstance and getNewIstance
 * pair. Edits to the cHV object are tracked by cloning it onto static undo and redo stacks:
 * SalvaStato is called before a change, and Undo or Redo swap the snapshots. Saving always writes
 * a ZIP archive. In it, ToHvsrx builds a JSON tree while an HvsrxBlockWriter gathers the large
 * numeric arrays into one binary entry, and FromHvsrx reverses this with an HvsrxBlockReader.
 * Opening detects the format first and otherwise falls back to BinaryFormatter with a binder that
 * limits which types may be created.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;
using System.Collections;
using NumeriComplessi;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO.Compression;
using System.Text.Json;
using System.Windows.Forms;
using HVInversion;

namespace Easy_HVSR
{
    /// <summary>
    /// Marked [Serializable] because the non-ZIP open path rebuilds it with BinaryFormatter. The
    /// only constructor is private, so instances come only from getIstance, getNewIstance or
    /// deserialization.
    /// </summary>
    [Serializable]
    public class cProgetto
    {
        /// <summary>
        /// The working cHV object. Undo and Redo replace this reference with clones from the
        /// stacks, so a reference taken through HV before an Undo no longer points at the current
        /// state afterwards.
        /// </summary>
        HVInversion.cHV IstanzaHV = null;

        /// <summary>
        /// The project shared by the whole program. Null means no project is open, which
        /// EsisteProgettoAperto reports.
        /// </summary>
        private static cProgetto Istanza;
        /// <summary>
        /// Snapshots of the cHV object, with the newest at index 0. The lists are static, but every
        /// constructor call replaces both with empty ones, and SalvaHvsrx clears them.
        /// </summary>
        private static List<HVInversion.cHV> StackUndo;
        private static List<HVInversion.cHV> StackRedo;

        /// <summary>
        /// A value type held in a field, so assignments such as
        /// Istanza.ConfigurazioneProgetto.Salvato = true change the stored copy directly rather
        /// than a temporary.
        /// </summary>
        [Serializable]
        public struct sConfigurazioneProgetto
        {
            /// <summary>
            /// Upper bound on the StackUndo length, checked in SalvaStato. It is 10 by default, and
            /// loading also sets 10 when the archive carries zero or less.
            /// </summary>
            public int MAXUNDONUMBER;
            /// <summary>
            /// Set by Undo and Redo to signal that the cHV object was replaced; Aggiornato clears
            /// it.
            /// </summary>
            public bool DaAggiornare;
            /// <summary>
            /// False after any SalvaStato, Undo or Redo. True after a successful save or open.
            /// </summary>
            public bool Salvato;
            public bool RicercaManuale;
            public bool VelocitaCrescenti;
            public int MaxIter;
            public bool PiuModelli;
            public string UnitaMisura;
            public ZoomChart ZChartNS;
            public ZoomChart ZChartEO;
            public ZoomChart ZChartV;

            /// <summary>
            /// Called from the constructor. The three zoom structs are not touched and keep their
            /// all-zero defaults.
            /// </summary>
            public void Inizializza()
            {
                MAXUNDONUMBER = 10;
                DaAggiornare = false;
                Salvato = false;
                RicercaManuale = true;
                VelocitaCrescenti = false;
                MaxIter = 1000;
                PiuModelli = false;
                UnitaMisura = "mm/s";
            }

            /// <summary>
            /// Zoom values for the NS, EO and V charts, copied one to one to and from HvsrxZoom.
            /// </summary>
            [Serializable]
            public struct ZoomChart
            {
                public double Max;
                public double Min;
                public double Level;
                public double Amplificazione;
            }
        }

        /// <summary>
        /// Kept private; the properties below each expose one member of it.
        /// </summary>
        private sConfigurazioneProgetto ConfigurazioneProgetto;

        public string NomeFile;
        public string NomeProgetto;
        public string Localita;
        public string Latitudine;
        public string Longitudine;
        public string Altitudine;
        public string Committente;
        public string Cantiere;
        public string Zona;
        public string Operatore;
        public string Responsabile;
        public DateTime Data;

        /// <summary>
        /// Static, so every instance shares the same time vector. The constructor resets it to
        /// null. It is not part of the archive, and BinaryFormatter does not serialize static
        /// fields either.
        /// </summary>
        private static double[] VetTempi;

        /// <summary>
        /// Selection bounds, 0.0 and 1.0 by default, stored in the Selection section of the
        /// archive.
        /// </summary>
        public double _selezione_iniziale;
        public double _selezione_finale;
        public bool FinestreResiduali;

        /// <summary>
        /// Models, with a per-model active flag and misfit text in the two lists below. Each list
        /// is copied on its own to and from the archive, and loading turns a missing list into an
        /// empty one.
        /// </summary>
        public List<HVInversion.cStratigrafia> Modelli;
        public List<bool> ModelliAttivi;
        public List<string> ModelliMisFit;

        public ArrayList WebBrowserContainer;
        public Image Immagine;

        /// <summary>
        /// Excluded from BinaryFormatter, so these dictionaries are stored only in the ZIP archive:
        /// one entry per non-empty value, named after its key.
        /// </summary>
        [NonSerialized]
        public Dictionary<string, byte[]> ImmaginiDerivate;
        [NonSerialized]
        public Dictionary<string, byte[]> FileSorgenteTracce;

        /// <summary>
        /// DispersioneMasw and the weights below go into the archive only when DispersioneMasw
        /// holds points; otherwise loading resets all of them to defaults.
        /// </summary>
        public cDispersioneMisurata DispersioneMasw;
        public bool UsaDispersioneMasw;
        public double StendimentoDispersione;

        public bool RicercaManuale
        {
            get { return ConfigurazioneProgetto.RicercaManuale; }
            set { ConfigurazioneProgetto.RicercaManuale = value; }
        }

        public bool VelocitaCrescenti
        {
            get { return ConfigurazioneProgetto.VelocitaCrescenti; }
            set { ConfigurazioneProgetto.VelocitaCrescenti = value; }
        }

        public int MassimoNumeroIterazioni
        {
            get { return ConfigurazioneProgetto.MaxIter; }
            set { ConfigurazioneProgetto.MaxIter = value; }
        }

        public bool PiuModelli
        {
            get { return ConfigurazioneProgetto.PiuModelli; }
            set { ConfigurazioneProgetto.PiuModelli = value; }
        }

        /// <summary>
        /// Both null and empty count as unset and read back as "mm/s". This also covers archives
        /// whose MeasurementUnit is missing.
        /// </summary>
        public string UnitaMisura
        {
            get
            {
                if (ConfigurazioneProgetto.UnitaMisura == null || ConfigurazioneProgetto.UnitaMisura == "")
                    return "mm/s";
                return ConfigurazioneProgetto.UnitaMisura;
            }
            set { ConfigurazioneProgetto.UnitaMisura = value; }
        }

        public sConfigurazioneProgetto.ZoomChart ZoomGraficoNS
        {
            get { return ConfigurazioneProgetto.ZChartNS; }
            set { ConfigurazioneProgetto.ZChartNS = value; }
        }

        public sConfigurazioneProgetto.ZoomChart ZoomGraficoEO
        {
            get { return ConfigurazioneProgetto.ZChartEO; }
            set { ConfigurazioneProgetto.ZChartEO = value; }
        }

        public sConfigurazioneProgetto.ZoomChart ZoomGraficoV
        {
            get { return ConfigurazioneProgetto.ZChartV; }
            set { ConfigurazioneProgetto.ZChartV = value; }
        }

        /// <summary>
        /// These initializers run before the constructor body, but not when BinaryFormatter creates
        /// the object; there these fields hold only what the stream supplies.
        /// </summary>
        public bool NormalizzaEllitticita = true;
        public bool Legend = true;
        public ETipoSpettroDirezionalita _tipoSpettroDirezione = ETipoSpettroDirezionalita.Assoluto;
        public string NomeFileDispersione = "";
        /// <summary>
        /// Joint-inversion weights. Loading replaces values of zero or less with 1.0.
        /// </summary>
        public double PesoHVCongiunto = 1.0;
        public double PesoDispersioneCongiunto = 1.0;

        //GESTIONE SINGOLA ISTANZA
        private cProgetto()
        {
            // Each construction also resets the shared undo and redo stacks and the time vector,
            // so getNewIstance discards the history of the previous project.
            IstanzaHV = new HVInversion.cHV();
            StackUndo = new List<HVInversion.cHV>();
            StackRedo = new List<HVInversion.cHV>();

            ConfigurazioneProgetto.Inizializza();

            VetTempi = null;

            _selezione_finale = 1.0;
            _selezione_iniziale = 0.0;

            FinestreResiduali = true;

            Modelli = new List<HVInversion.cStratigrafia>();
            ModelliAttivi = new List<bool>();
            ModelliMisFit = new List<string>();

            WebBrowserContainer = null;
            Immagine = null;
            Latitudine = "";
            Longitudine = "";
            Committente = "";
            Cantiere = "";
            Zona = "";
            Operatore = "";
            Responsabile = "";
            // Data starts as today's date. ImmaginiDerivate, FileSorgenteTracce and
            // DispersioneMasw are left null.
            Data = DateTime.Today;
        }

        /// <summary>
        /// Creates the project on first use and afterwards returns the same object, so it never
        /// returns null. To ask without creating a project, use EsisteProgettoAperto.
        /// </summary>
        public static cProgetto getIstance() //prendere l'istanza "corrente" di progetto
        {
            if (Istanza == null)
            {
                Istanza = new cProgetto();
            }

            return Istanza;
        }

        /// <summary>
        /// Always replaces the current project, even when one is open, and through the constructor
        /// empties both history stacks.
        /// </summary>
        public static cProgetto getNewIstance() //crea una nuova istanza "corrente" di progetto
        {
            Istanza = new cProgetto();
         

            return Istanza;
        }

        /// <summary>
        /// The setter swaps the cHV object without touching the stacks or the Salvato flag; call
        /// SalvaStato first if the change must be undoable.
        /// </summary>
        public HVInversion.cHV HV
        {
            get { return IstanzaHV; }
            set { IstanzaHV = value; }
        }

        /// <summary>
        /// Call before changing the cHV object: the current state is cloned to the top of StackUndo
        /// and the redo history is dropped. With MAXUNDONUMBER at 10, the eleventh call makes the
        /// list 11 long and the oldest snapshot, at the end, is removed, leaving 10.
        /// </summary>
        public void SalvaStato() //salva la configurazione della schermata nella memoria per gestire Undo e Redo
        {
            // Clone, because IstanzaHV keeps being edited, and a shared reference would change the
            // snapshot along with it.
            StackUndo.Insert(0, IstanzaHV.Clona());
            if (StackUndo.Count > ConfigurazioneProgetto.MAXUNDONUMBER)
                StackUndo.RemoveAt(StackUndo.Count - 1);

            StackRedo.Clear();
            ConfigurazioneProgetto.Salvato = false;
        }

        /// <summary>
        /// Requires UndoPossibile: with an empty StackUndo, reading index 0 throws
        /// ArgumentOutOfRangeException. The live object moves to StackRedo as it is, a clone of the
        /// newest snapshot becomes current, and that snapshot is removed.
        /// </summary>
        public void Undo()
        {
            StackRedo.Insert(0, IstanzaHV);
            IstanzaHV = StackUndo[0].Clona();
            StackUndo.RemoveAt(0);
            ConfigurazioneProgetto.DaAggiornare = true;
            ConfigurazioneProgetto.Salvato = false;
        }

        /// <summary>
        /// Mirror of Undo, but guarded, so with an empty StackRedo nothing changes. The current
        /// object goes back onto StackUndo without a clone.
        /// </summary>
        public void Redo()
        {
            if (StackRedo.Count > 0)
            {
                StackUndo.Insert(0, IstanzaHV);
                IstanzaHV = StackRedo[0].Clona();
                StackRedo.RemoveAt(0);
                ConfigurazioneProgetto.DaAggiornare = true;
                ConfigurazioneProgetto.Salvato = false;
           }
        }

        /// <summary>
        /// True while some state undone since the last SalvaStato can be restored.
        /// </summary>
        public bool RedoPossible
        {
            get {return StackRedo.Count > 0;}
        }

        /// <summary>
        /// True while StackUndo holds a snapshot. Check it before calling Undo.
        /// </summary>
        public bool UndoPossibile
        {
            get { return StackUndo.Count > 0; }
        }

        /// <summary>
        /// Clears the DaAggiornare flag that Undo and Redo set, once the caller has reacted to the
        /// change.
        /// </summary>
        public void Aggiornato()
        {
            ConfigurazioneProgetto.DaAggiornare = false;
        }

        /// <summary>
        /// Ignores the extension of FileName: the content is always the ZIP/JSON format, and saving
        /// also clears the undo and redo history.
        /// </summary>
        public static bool Salva(string FileName)
        {
            return SalvaHvsrx(FileName);
        }

        /// <summary>
        /// Returns false for a missing file. A .hvsrx file, or any file starting with the ZIP
        /// signature, goes to ApriHvsrx; anything else is deserialized with BinaryFormatter through
        /// BinderProgettoLegacy.
        /// </summary>
        public static bool Apri(string FileName)
        {
            if (!File.Exists(FileName)) return false;

            // Rileva il formato: il .hvsrx è un archivio ZIP/JSON,
            // altrimenti il file è letto con BinaryFormatter.
            if (IsFormatoHvsrx(FileName))
                return ApriHvsrx(FileName);

            FileStream file = null;
            try
            {
                file = new FileStream(FileName, FileMode.Open, FileAccess.Read);
                if (file == null) return false;

                BinaryFormatter formatterDeserializzazione = new BinaryFormatter();
                formatterDeserializzazione.Binder = new BinderProgettoLegacy();
                // getNewIstance runs first so the static stacks and time vector are reset.
                // Deserialize then replaces the reference without running any constructor, so the
                // stacks are the ones just created and the [NonSerialized] dictionaries stay null.
                Istanza = getNewIstance();
                // A stream whose root object is not a cProgetto throws InvalidCastException here,
                // which the catch below handles.
                Istanza = (cProgetto)formatterDeserializzazione.Deserialize(file);
                // The loaded state matches the file on disk, so it counts as saved.
                Istanza.ConfigurazioneProgetto.Salvato = true;

                file.Close();
            }
            catch(Exception e)
            {
                // On any failure the message is shown, the stream is closed and Istanza is set to
                // null. After a failed open no project is open, even if one was before.
                FinestraMessaggi.cMessageBox.ShowForm(e.Message, "", MessageBoxButtons.OK);
                if (file != null)
                    file.Close();                
                Istanza = null;
                return false;
            }

            return true;
        }

        // Limita i tipi leggibili dal formato binario a quelli del progetto.
        private sealed class BinderProgettoLegacy : SerializationBinder
        {
            /// <summary>
            /// Resolves the type from its name and assembly without throwing. An unknown or refused
            /// type becomes a SerializationException, which Apri catches and shows.
            /// </summary>
            public override Type BindToType(string assemblyName, string typeName)
            {
                Type t = Type.GetType(typeName + ", " + assemblyName, false);
                if (t == null || !Ammesso(t))
                    throw new SerializationException("Tipo non ammesso: " + typeName);
                return t;
            }

            /// <summary>
            /// Checks a type recursively: arrays by their element type, and closed generics by each
            /// argument and then by their generic definition. For Dictionary&lt;string, byte[]&gt;,
            /// string passes, byte[] reduces to the primitive byte, and Dictionary&lt;,&gt; is
            /// listed, so the whole type passes; List&lt;Form&gt; fails on its argument.
            /// </summary>
            static bool Ammesso(Type t)
            {
                if (t.IsArray) return Ammesso(t.GetElementType());
                if (t.IsGenericType && !t.IsGenericTypeDefinition)
                {
                    foreach (Type arg in t.GetGenericArguments())
                        if (!Ammesso(arg)) return false;
                    t = t.GetGenericTypeDefinition();
                }
                // Primitives, enums and the simple base-library value types.
                if (t.IsPrimitive || t.IsEnum || t == typeof(string) || t == typeof(decimal)
                    || t == typeof(DateTime) || t == typeof(TimeSpan)) return true;
                var asm = t.Assembly;
                // Any type from this program's assembly, from the HVInversion assembly or from the
                // assembly that holds Complesso.
                if (asm == typeof(cProgetto).Assembly || asm == typeof(HVInversion.cHV).Assembly
                    || asm == typeof(Complesso).Assembly) return true;
                // Bitmap and the framework containers the project graph uses. Generic ones are
                // compared as open definitions, which is why t was replaced above.
                if (t == typeof(Bitmap) || t == typeof(ArrayList) || t == typeof(List<>)
                    || t == typeof(Dictionary<,>) || t == typeof(KeyValuePair<,>) || t == typeof(Nullable<>)) return true;
                // Dictionary serializes its equality comparer, so these base-library comparer
                // types are allowed by full name; any other comparer is refused.
                string n = t.FullName;
                return n == "System.Collections.Generic.GenericEqualityComparer`1"
                    || n == "System.Collections.Generic.ObjectEqualityComparer`1"
                    || n == "System.Collections.Generic.EnumEqualityComparer`1";
            }
        }

        /// <summary>
        /// Changes the limit of the current project only, and does not trim StackUndo at once.
        /// Without an open project the call does nothing.
        /// </summary>
        public static void setMaxUndoNumber(int n)
        {
            if (Istanza != null)
            {
                Istanza.ConfigurazioneProgetto.MAXUNDONUMBER = n;
            }
        }

        /// <summary>
        /// Unlike getIstance, this never creates a project.
        /// </summary>
        public static bool EsisteProgettoAperto
        {
            get { return Istanza != null; }
        }

        /// <summary>
        /// Clears the shared reference whichever instance it is called on. The static undo and redo
        /// lists are kept until the next construction.
        /// </summary>
        public void ChiudiProgetto()
        {
            Istanza = null;
        }

        public bool Salvato
        {
            get { return ConfigurazioneProgetto.Salvato; }
            set { ConfigurazioneProgetto.Salvato = value; }
        }

        /* Vettori dei tempi */
        public double[] TempiTracce
        {
            // Reads and writes the static VetTempi, so every instance sees the same vector.
            get { return VetTempi;}
            set { VetTempi = value; }
        }

        // ==== Formato .hvsrx ============================================
        // Archivio ZIP: project.json (metadati + albero dati leggibile)
        // + parts/data.bin (record binari: tracce, spettri, matrici, modi,
        // ellitticita') + images/ (immagini) + sources/ (file sorgente).

        internal static bool SalvaHvsrx(string FileName)
        {
            // Without a current project there is nothing to write.
            if (Istanza == null) return false;
            try
            {
                // The history is cleared before writing, so after any save attempt, even a failed
                // one, UndoPossibile and RedoPossible are false.
                if (StackUndo != null) StackUndo.Clear();
                if (StackRedo != null) StackRedo.Clear();

                // The writer gathers binary blocks while ToHvsrx builds the JSON tree. The tree
                // stores the values Write returns, which HvsrxBlockReader resolves on load, so
                // ToArray must run after ToHvsrx to include every block.
                var w = new Hvsrx.HvsrxBlockWriter();
                Hvsrx.HvsrxFile doc = Istanza.ToHvsrx(w, out byte[] imageBytes);
                byte[] blob = w.ToArray();
                // The archive is built in a side file and copied over FileName only once it is
                // complete, so an exception while writing leaves an existing project file
                // untouched.
                string tmp = FileName + ".tmp";

                using (FileStream fs = File.Create(tmp))
                using (ZipArchive zip = new ZipArchive(fs, ZipArchiveMode.Create))
                {
                    // project.json is the only entry ApriHvsrx requires; without it the archive is
                    // refused.
                    using (Stream js = zip.CreateEntry("project.json", CompressionLevel.Optimal).Open())
                    {
                        JsonSerializer.Serialize(js, doc, Hvsrx.HvsrxFormat.JsonOptions);
                    }
                    // An empty blob writes no entry, and ApriHvsrx then hands a null array to
                    // HvsrxBlockReader.
                    if (blob != null && blob.Length > 0)
                    {
                        using (Stream bs = zip.CreateEntry("parts/data.bin", CompressionLevel.Fastest).Open())
                            bs.Write(blob, 0, blob.Length);
                    }
                    // Written only when EncodeImage succeeded, which matches the ImageId that
                    // ToHvsrx set.
                    if (imageBytes != null && imageBytes.Length > 0)
                    {
                        using (Stream ms = zip.CreateEntry("images/image.png", CompressionLevel.Fastest).Open())
                            ms.Write(imageBytes, 0, imageBytes.Length);
                    }
                    // Each non-empty value becomes images/<key>.png, and on load the key comes
                    // back from the entry name without its extension: key "mappa" gives
                    // images/mappa.png and then "mappa" again. images/image.png itself is always
                    // read as the main picture.
                    if (Istanza.ImmaginiDerivate != null)
                    {
                        foreach (var kv in Istanza.ImmaginiDerivate)
                        {
                            if (kv.Value == null || kv.Value.Length == 0) continue;
                            using (Stream ds = zip.CreateEntry("images/" + kv.Key + ".png", CompressionLevel.Fastest).Open())
                                ds.Write(kv.Value, 0, kv.Value.Length);
                        }
                    }
                    // Keys become paths under sources/. The loader keys them by the last segment
                    // of the entry name. Empty values are skipped in both loops.
                    if (Istanza.FileSorgenteTracce != null)
                    {
                        foreach (var kv in Istanza.FileSorgenteTracce)
                        {
                            if (kv.Value == null || kv.Value.Length == 0) continue;
                            using (Stream ss = zip.CreateEntry("sources/" + kv.Key, CompressionLevel.Optimal).Open())
                                ss.Write(kv.Value, 0, kv.Value.Length);
                        }
                    }
                }
                // Copy with overwrite, then delete, because File.Move in this form throws when the
                // target already exists.
                File.Copy(tmp, FileName, true);
                File.Delete(tmp);

                // The project counts as saved, and NomeFile points to the file, only once the file
                // is in place.
                Istanza.ConfigurazioneProgetto.Salvato = true;
                Istanza.NomeFile = FileName;
                return true;
            }
            catch
            {
                // Any failure removes the side file, ignoring errors during that cleanup, and
                // returns false without a message, leaving Salvato and NomeFile unchanged.
                try { string t = FileName + ".tmp"; if (File.Exists(t)) File.Delete(t); } catch { }
                return false;
            }
        }

        internal static bool ApriHvsrx(string FileName)
        {
            if (!File.Exists(FileName)) return false;
            try
            {
                // The whole archive is read into these locals before the current project is
                // touched.
                Hvsrx.HvsrxFile doc; byte[] blob = null; byte[] imageBytes = null;
                var derived = new Dictionary<string, byte[]>();
                var sources = new Dictionary<string, byte[]>();

                using (ZipArchive zip = ZipFile.OpenRead(FileName))
                {
                    ZipArchiveEntry je = zip.GetEntry("project.json");
                    // Without project.json the method returns false and the current project stays
                    // as it was.
                    if (je == null) return false;
                    using (Stream s = je.Open())
                        doc = JsonSerializer.Deserialize<Hvsrx.HvsrxFile>(s, Hvsrx.HvsrxFormat.JsonOptions);

                    // Optional entry. Without it, blob stays null and the reader receives null.
                    ZipArchiveEntry be = zip.GetEntry("parts/data.bin");
                    if (be != null)
                    {
                        using (Stream s = be.Open())
                            blob = ReadAll(s);
                    }
                    // image.png (originale)
                    ZipArchiveEntry ie = zip.GetEntry("images/image.png");
                    if (ie != null)
                    {
                        using (Stream s = ie.Open())
                            imageBytes = ReadAll(s);
                    }
                    // Immagini derivate (image.png escluso) e file sorgente
                    // in dizionari separati.
                    foreach (ZipArchiveEntry entry in zip.Entries)
                    {
                        if (entry.FullName.StartsWith("images/", StringComparison.OrdinalIgnoreCase)
                            && entry.FullName.EndsWith(".png", StringComparison.OrdinalIgnoreCase)
                            && !entry.FullName.Equals("images/image.png", StringComparison.OrdinalIgnoreCase))
                        {
                            using (Stream s = entry.Open())
                                derived[Path.GetFileNameWithoutExtension(entry.Name)] = ReadAll(s);
                            continue;
                        }
                        // Directory entries have an empty Name and are skipped.
                        if (entry.FullName.StartsWith("sources/", StringComparison.OrdinalIgnoreCase)
                            && !string.IsNullOrEmpty(entry.Name))
                        {
                            using (Stream s = entry.Open())
                                sources[entry.Name] = ReadAll(s);
                        }
                    }
                }
                // A project.json holding only the JSON literal null deserializes to null and is
                // refused like a missing entry.
                if (doc == null) return false;

                // getNewIstance resets the undo stacks. FromHvsrx then overwrites the fresh
                // object's constructor defaults with what the archive holds.
                Istanza = getNewIstance();
                Istanza.FromHvsrx(doc, new Hvsrx.HvsrxBlockReader(blob), imageBytes);
                // Empty dictionaries are not assigned, so the properties stay null as after
                // construction.
                if (derived.Count > 0) Istanza.ImmaginiDerivate = derived;
                if (sources.Count > 0) Istanza.FileSorgenteTracce = sources;
                Istanza.NomeFile = FileName;
                // The loaded state matches the file, so it counts as saved.
                Istanza.ConfigurazioneProgetto.Salvato = true;
                return true;
            }
            catch (Exception ex)
            {
                // Any exception from the ZIP, JSON or block reader is shown and leaves no project
                // open.
                FinestraMessaggi.cMessageBox.ShowForm(ex.Message, "", MessageBoxButtons.OK);
                Istanza = null;
                return false;
            }
        }

        // Il .hvsrx e' un archivio ZIP (byte iniziali PK\x03\x04).
        internal static bool IsFormatoHvsrx(string FileName)
        {
            try
            {
                // Decides by extension first, and otherwise by the first four bytes, the ZIP local
                // header signature, so a renamed archive still opens as ZIP. An unreadable file
                // gives false, and Apri then tries BinaryFormatter, whose own error is shown.
                if (string.Equals(Path.GetExtension(FileName), ".hvsrx", StringComparison.OrdinalIgnoreCase))
                    return true;
                // The length test comes first, so a file shorter than four bytes never reaches the
                // ReadByte calls.
                using (FileStream fs = File.OpenRead(FileName))
                    return fs.Length >= 4 && fs.ReadByte() == 0x50 && fs.ReadByte() == 0x4B
                        && fs.ReadByte() == 0x03 && fs.ReadByte() == 0x04; // PK\x03\x04
            }
            catch { }
            return false;
        }

        /// <summary>
        /// Copies the rest of the stream into a new array; an empty entry gives a zero-length
        /// array, not null.
        /// </summary>
        static byte[] ReadAll(Stream s)
        {
            using (var ms = new MemoryStream())
            {
                s.CopyTo(ms);
                return ms.ToArray();
            }
        }

        // ---- serializzazione (Progetto -> Hvsrx) -------------------------

        Hvsrx.HvsrxFile ToHvsrx(Hvsrx.HvsrxBlockWriter w, out byte[] imageBytes)
        {
            // Encoded first so that ImageId is "image" only when PNG bytes exist; SalvaHvsrx
            // writes those bytes as images/image.png.
            imageBytes = EncodeImage(Immagine);
            // Small arrays such as _HVA and Frequenze are stored in the JSON tree directly.
            // Traces, spectra and 2D matrices go through w and appear in the tree only as the
            // values Write and Write2D return. ModelsActive and ModelsMisfit are copied so the
            // tree does not share the project's lists.
            return new Hvsrx.HvsrxFile
            {
                AppVersion = AppVersion(),
                SavedUtc = DateTime.UtcNow,
                Project = new Hvsrx.HvsrxProject
                {
                    General = new Hvsrx.HvsrxGeneral
                    {
                        Name = NomeProgetto, Locality = Localita, Latitude = Latitudine,
                        Longitude = Longitudine, Altitude = Altitudine, Client = Committente,
                        Site = Cantiere, Zone = Zona, Operator = Operatore,
                        Responsible = Responsabile, Date = Data,
                        ImageId = imageBytes != null ? "image" : null
                    },
                    Settings = new Hvsrx.HvsrxSettings
                    {
                        MeasurementUnit = UnitaMisura,
                        ManualSearch = ConfigurazioneProgetto.RicercaManuale,
                        IncreasingVelocities = ConfigurazioneProgetto.VelocitaCrescenti,
                        MaxIterations = ConfigurazioneProgetto.MaxIter,
                        MultipleModels = ConfigurazioneProgetto.PiuModelli,
                        MaxUndo = ConfigurazioneProgetto.MAXUNDONUMBER,
                        ResidualWindows = FinestreResiduali,
                        ShowLegend = Legend,
                        NormalizeEllipticity = NormalizzaEllitticita,
                        ZoomNorthSouth = ToZoomHvsrx(ConfigurazioneProgetto.ZChartNS),
                        ZoomEastWest = ToZoomHvsrx(ConfigurazioneProgetto.ZChartEO),
                        ZoomVertical = ToZoomHvsrx(ConfigurazioneProgetto.ZChartV)
                    },
                    Selection = new Hvsrx.HvsrxSelection { Start = _selezione_iniziale, End = _selezione_finale },
                    Hv = ToHv(IstanzaHV, w),
                    Models = ToStratigraphyList(Modelli, w),
                    ModelsActive = ModelliAttivi != null ? new List<bool>(ModelliAttivi) : null,
                    ModelsMisfit = ModelliMisFit != null ? new List<string>(ModelliMisFit) : null,
                    Dispersion = ToDispersion()
                }
            };
        }

        Hvsrx.HvsrxDispersion ToDispersion()
        {
            // No dispersion section when there are no points, so FromDispersion resets the weights
            // and file name on load.
            if (DispersioneMasw == null || DispersioneMasw.Vuota) return null;
            var d = new Hvsrx.HvsrxDispersion
            {
                Use = UsaDispersioneMasw,
                FileName = NomeFileDispersione,
                WeightHV = PesoHVCongiunto,
                WeightDispersion = PesoDispersioneCongiunto,
                SpreadLength = StendimentoDispersione,
                Points = new List<Hvsrx.HvsrxDispersionPoint>(DispersioneMasw.Punti.Count)
            };
            foreach (PuntoDispersione p in DispersioneMasw.Punti)
                d.Points.Add(new Hvsrx.HvsrxDispersionPoint { Wave = p.Onda, Mode = p.Modo, Frequency = p.Freq, Velocity = p.Vel });
            return d;
        }

        /// <summary>
        /// Field-by-field copy, mirrored by FromZoom.
        /// </summary>
        static Hvsrx.HvsrxZoom ToZoomHvsrx(sConfigurazioneProgetto.ZoomChart z)
        {
            return new Hvsrx.HvsrxZoom { Max = z.Max, Min = z.Min, Level = z.Level, Amplification = z.Amplificazione };
        }

        static Hvsrx.HvsrxHv ToHv(HVInversion.cHV hv, Hvsrx.HvsrxBlockWriter w)
        {
            // A null cHV gives no section, and FromHv then builds an empty cHV.
            if (hv == null) return null;
            return new Hvsrx.HvsrxHv
            {
                Overlap = hv._Overlap,
                LongPeriod = hv._LongPeriod,
                ShortPeriod = hv._ShortPeriod,
                UpperBoundLpaSpa = hv._UB_lpa_spa,
                LowerBoundLpaSpa = hv._LB_lpa_spa,
                State = ToStateHvsrx(hv.StatoOggetto),
                InputTraces = ToRecording(hv._TracceInput, w),
                Windows = ToRecordingList(hv._Windows, w),
                CurrentStratigraphy = ToStratigraphy(hv.Stratigrafia, w),
                Peak = new Hvsrx.HvsrxPeak { Frequency = hv.f0, Amplitude = hv.MaxHV, FrequencyStdDev = hv.Sigmaf, Index = hv.MaxHVIndex },
                Output = ToHvOutput(hv, w)
            };
        }

        /// <summary>
        /// Member-by-member copy, mirrored by FromState, so a member added to sStato needs a line
        /// in both.
        /// </summary>
        static Hvsrx.HvsrxState ToStateHvsrx(sStato s)
        {
            return new Hvsrx.HvsrxState
            {
                Filtered = s.Filtrato,
                FrequencyMax = s.f_max,
                FrequencyMin = s.f_min,
                FrequencyStep = s.f_delta,
                Smoothing = s.Lisciamento,
                Padding = s.Padding,
                SmoothingType = s.TipoLisciamento,
                DirectionalSum = s.SommaDirezionale,
                KonnoCoefficient = s.CoeffKonno,
                Tapering = s.Tapering,
                Tapered = s.TAPERED
            };
        }

        /// <summary>
        /// A null window array stays null, so FromHv then leaves cHV's own _Windows value.
        /// </summary>
        static List<Hvsrx.HvsrxRecording> ToRecordingList(sRedordings[] windows, Hvsrx.HvsrxBlockWriter w)
        {
            if (windows == null) return null;
            var list = new List<Hvsrx.HvsrxRecording>(windows.Length);
            for (int i = 0; i < windows.Length; i++)
                list.Add(ToRecording(windows[i], w));
            return list;
        }

        /// <summary>
        /// Components are written in the order NS, EW, V through the indexer, and FromRecording
        /// fills slots 0, 1 and 2 of _Registrazioni in that same order.
        /// </summary>
        static Hvsrx.HvsrxRecording ToRecording(sRedordings r, Hvsrx.HvsrxBlockWriter w)
        {
            return new Hvsrx.HvsrxRecording
            {
                StartTime = r.TempoIniziale,
                Selected = r.FinestraSelezionata,
                NorthSouth = ToTrace(r[eDirezioniTracce.NordSud], w),
                EastWest = ToTrace(r[eDirezioniTracce.EstOvest], w),
                Vertical = ToTrace(r[eDirezioniTracce.Verticale], w)
            };
        }

        static Hvsrx.HvsrxTrace ToTrace(sTraccia t, Hvsrx.HvsrxBlockWriter w)
        {
            double[] spec = null;
            if (t._Spettro != null && t._Spettro.Length > 0)
                spec = Complesso.ToDoubleArray(ref t._Spettro);
            return new Hvsrx.HvsrxTrace
            {
                SamplingFrequency = t.FrequenzaCampionamento,
                Samples = w.Write(t.Traccia),
                Spectrum = w.Write(spec)
            };
        }

        static Hvsrx.HvsrxHvOutput ToHvOutput(HVInversion.cHV hv, Hvsrx.HvsrxBlockWriter w)
        {
            // The output section is written only when _Spettri or _HVA is set; otherwise none of
            // the arrays below is saved.
            if (hv._Spettri == null && hv._HVA == null) return null;
            return new Hvsrx.HvsrxHvOutput
            {
                NsToVertical = hv._NS_V,
                EoToVertical = hv._EO_V,
                HvAverage = hv._HVA,
                MeanSpectrumNorthSouth = hv._Spettro_NS,
                MeanSpectrumEastWest = hv._Spettro_EO,
                MeanSpectrumVertical = hv._Spettro_V,
                StandardDeviation = hv._StdDev,
                NormalizedHv = hv.NormHV,
                StationarityMap = w.Write2D(hv._Spettri),
                DirectionalMap = w.Write2D(hv._Direzione)
            };
        }

        /// <summary>
        /// A null list stays null; FromStratigraphyList turns it back into an empty list.
        /// </summary>
        static List<Hvsrx.HvsrxStratigraphy> ToStratigraphyList(List<cStratigrafia> models, Hvsrx.HvsrxBlockWriter w)
        {
            if (models == null) return null;
            var list = new List<Hvsrx.HvsrxStratigraphy>(models.Count);
            for (int i = 0; i < models.Count; i++)
                list.Add(ToStratigraphy(models[i], w));
            return list;
        }

        static Hvsrx.HvsrxStratigraphy ToStratigraphy(cStratigrafia s, Hvsrx.HvsrxBlockWriter w)
        {
            // Used both for the current stratigraphy of cHV and for each model in Modelli.
            if (s == null) return null;
            var d = new Hvsrx.HvsrxStratigraphy
            {
                FoundationDepth = s.ProfonditaPianoPosa,
                Misfit = s.MisFit,
                Layers = new List<Hvsrx.HvsrxLayer>(),
                Output = ToStratOutput(s, w)
            };
            if (s.Strati != null)
            {
                for (int i = 0; i < s.Strati.Length; i++)
                    d.Layers.Add(ToLayerHvsrx(s.Strati[i]));
            }
            return d;
        }

        static Hvsrx.HvsrxLayer ToLayerHvsrx(cLayer ly)
        {
            // Each layer stores its constrained parameters in fixed arrays of length 4, indexed by
            // the integer value of eTipoParametroStrato.
            var d = new Hvsrx.HvsrxLayer
            {
                ShearWaveVelocity = ly.Vs,
                PoissonRatio = ly.v,
                Density = ly.Rho,
                Thickness = ly.H,
                Constraints = new bool[4],
                UpperBounds = new double[4],
                LowerBounds = new double[4]
            };
            foreach (eTipoParametroStrato t in Enum.GetValues(typeof(eTipoParametroStrato)))
            {
                int i = (int)t;
                // Enum values outside 0 to 3 have no slot in the arrays and are skipped.
                if (i < 0 || i > 3) continue;
                d.Constraints[i] = ly.getVincolo(t);
                d.UpperBounds[i] = ly.getUB(t);
                d.LowerBounds[i] = ly.getLB(t);
            }
            return d;
        }

        static Hvsrx.HvsrxStratOutput ToStratOutput(cStratigrafia s, Hvsrx.HvsrxBlockWriter w)
        {
            // Written when any one of the three is set; the other members are then stored as they
            // are, null included.
            if (s._Ellitticita == null && s._Modi == null && s.Frequenze == null) return null;
            return new Hvsrx.HvsrxStratOutput
            {
                Frequencies = s.Frequenze,
                ModesCount = s.nModi,
                SamplesCount = s.nCampioni,
                Modes = w.Write2D(s._Modi),
                Ellipticity = w.Write2D(s._Ellitticita)
            };
        }

        // ---- deserializzazione (Hvsrx -> Progetto) -----------------------

        void FromHvsrx(Hvsrx.HvsrxFile f, Hvsrx.HvsrxBlockReader r, byte[] imageBytes)
        {
            // Without a file or a Project section, the freshly constructed defaults remain.
            if (f == null) return;
            Hvsrx.HvsrxProject p = f.Project;
            if (p == null) return;

            if (p.General != null)
            {
                NomeProgetto = p.General.Name;
                Localita = p.General.Locality;
                Latitudine = p.General.Latitude;
                Longitudine = p.General.Longitude;
                Altitudine = p.General.Altitude;
                Committente = p.General.Client;
                Cantiere = p.General.Site;
                Zona = p.General.Zone;
                Operatore = p.General.Operator;
                Responsabile = p.General.Responsible;
                Data = p.General.Date;
                // ImageId only records that an image was saved. The bytes come from
                // images/image.png, and a missing or undecodable entry leaves Immagine null.
                if (p.General.ImageId != null) Immagine = DecodeImage(imageBytes);
            }

            if (p.Settings != null)
            {
                // May be null here; the UnitaMisura getter then reports "mm/s".
                ConfigurazioneProgetto.UnitaMisura = p.Settings.MeasurementUnit;
                ConfigurazioneProgetto.RicercaManuale = p.Settings.ManualSearch;
                ConfigurazioneProgetto.VelocitaCrescenti = p.Settings.IncreasingVelocities;
                ConfigurazioneProgetto.MaxIter = p.Settings.MaxIterations;
                ConfigurazioneProgetto.PiuModelli = p.Settings.MultipleModels;
                // For example, MaxUndo 0 from an archive without the value becomes 10, as in
                // Inizializza.
                ConfigurazioneProgetto.MAXUNDONUMBER = p.Settings.MaxUndo > 0 ? p.Settings.MaxUndo : 10;
                FinestreResiduali = p.Settings.ResidualWindows;
                Legend = p.Settings.ShowLegend;
                NormalizzaEllitticita = p.Settings.NormalizeEllipticity;
                // A missing zoom section resets that chart to all-zero values.
                ConfigurazioneProgetto.ZChartNS = FromZoom(p.Settings.ZoomNorthSouth);
                ConfigurazioneProgetto.ZChartEO = FromZoom(p.Settings.ZoomEastWest);
                ConfigurazioneProgetto.ZChartV = FromZoom(p.Settings.ZoomVertical);
            }

            // Without a Selection section the constructor's 0.0 and 1.0 remain.
            if (p.Selection != null)
            {
                _selezione_iniziale = p.Selection.Start;
                _selezione_finale = p.Selection.End;
            }

            // These run even when the sections are absent: IstanzaHV becomes an empty cHV and the
            // three model lists become empty, never null.
            IstanzaHV = FromHv(p.Hv, r);
            Modelli = FromStratigraphyList(p.Models, r);
            ModelliAttivi = p.ModelsActive != null ? new List<bool>(p.ModelsActive) : new List<bool>();
            ModelliMisFit = p.ModelsMisfit != null ? new List<string>(p.ModelsMisfit) : new List<string>();
            FromDispersion(p.Dispersion);
        }

        /// <summary>
        /// A section without points is treated like no section. Non-positive values are replaced:
        /// WeightHV 0 becomes 1.0 and SpreadLength -5 becomes 0.
        /// </summary>
        void FromDispersion(Hvsrx.HvsrxDispersion d)
        {
            if (d != null && d.Points != null && d.Points.Count > 0)
            {
                var disp = new cDispersioneMisurata();
                foreach (Hvsrx.HvsrxDispersionPoint pt in d.Points)
                    disp.Punti.Add(new PuntoDispersione { Onda = pt.Wave, Modo = pt.Mode, Freq = pt.Frequency, Vel = pt.Velocity });
                DispersioneMasw = disp;
                UsaDispersioneMasw = d.Use;
                NomeFileDispersione = d.FileName ?? "";
                PesoHVCongiunto = d.WeightHV > 0 ? d.WeightHV : 1.0;
                PesoDispersioneCongiunto = d.WeightDispersion > 0 ? d.WeightDispersion : 1.0;
                StendimentoDispersione = d.SpreadLength > 0 ? d.SpreadLength : 0;
            }
            else
            {
                DispersioneMasw = null;
                UsaDispersioneMasw = false;
                NomeFileDispersione = "";
                PesoHVCongiunto = 1.0;
                PesoDispersioneCongiunto = 1.0;
                StendimentoDispersione = 0;
            }
        }

        /// <summary>
        /// A null section gives a zoom with all four values at zero.
        /// </summary>
        static sConfigurazioneProgetto.ZoomChart FromZoom(Hvsrx.HvsrxZoom z)
        {
            var o = new sConfigurazioneProgetto.ZoomChart();
            if (z != null)
            {
                o.Max = z.Max;
                o.Min = z.Min;
                o.Level = z.Level;
                o.Amplificazione = z.Amplification;
            }
            return o;
        }

        /// <summary>
        /// Starts from a new cHV and overwrites only the sections present, so absent ones keep
        /// cHV's own defaults.
        /// </summary>
        static HVInversion.cHV FromHv(Hvsrx.HvsrxHv h, Hvsrx.HvsrxBlockReader r)
        {
            var hv = new HVInversion.cHV();
            if (h == null) return hv;
            hv._Overlap = h.Overlap;
            hv._LongPeriod = h.LongPeriod;
            hv._ShortPeriod = h.ShortPeriod;
            hv._UB_lpa_spa = h.UpperBoundLpaSpa;
            hv._LB_lpa_spa = h.LowerBoundLpaSpa;
            if (h.State != null) hv.StatoOggetto = FromState(h.State);
            if (h.InputTraces != null) hv._TracceInput = FromRecording(h.InputTraces, r);
            if (h.Windows != null)
            {
                var arr = new sRedordings[h.Windows.Count];
                for (int i = 0; i < h.Windows.Count; i++)
                    arr[i] = FromRecording(h.Windows[i], r);
                hv._Windows = arr;
            }
            if (h.CurrentStratigraphy != null) hv.Stratigrafia = FromStratigraphy(h.CurrentStratigraphy, r);
            if (h.Peak != null)
            {
                hv.f0 = h.Peak.Frequency;
                hv.MaxHV = h.Peak.Amplitude;
                hv.Sigmaf = h.Peak.FrequencyStdDev;
                hv.MaxHVIndex = h.Peak.Index;
            }
            if (h.Output != null)
            {
                hv._NS_V = h.Output.NsToVertical;
                hv._EO_V = h.Output.EoToVertical;
                hv._HVA = h.Output.HvAverage;
                hv._Spettro_NS = h.Output.MeanSpectrumNorthSouth;
                hv._Spettro_EO = h.Output.MeanSpectrumEastWest;
                hv._Spettro_V = h.Output.MeanSpectrumVertical;
                hv._StdDev = h.Output.StandardDeviation;
                hv.NormHV = h.Output.NormalizedHv;
                // Read2D resolves the values Write2D returned in ToHvOutput.
                hv._Spettri = r.Read2D(h.Output.StationarityMap);
                hv._Direzione = r.Read2D(h.Output.DirectionalMap);
            }
            return hv;
        }

        /// <summary>
        /// Mirror of ToStateHvsrx. Callers check for a null section first.
        /// </summary>
        static sStato FromState(Hvsrx.HvsrxState d)
        {
            return new sStato
            {
                Filtrato = d.Filtered,
                f_max = d.FrequencyMax,
                f_min = d.FrequencyMin,
                f_delta = d.FrequencyStep,
                Lisciamento = d.Smoothing,
                Padding = d.Padding,
                TipoLisciamento = d.SmoothingType,
                SommaDirezionale = d.DirectionalSum,
                CoeffKonno = d.KonnoCoefficient,
                Tapering = d.Tapering,
                TAPERED = d.Tapered
            };
        }

        /// <summary>
        /// Starts from the empty recording and makes sure there are three component slots before
        /// filling them.
        /// </summary>
        static sRedordings FromRecording(Hvsrx.HvsrxRecording d, Hvsrx.HvsrxBlockReader r)
        {
            sRedordings b = sRedordings.RegistrazioneVuota();
            if (d == null) return b;
            if (b._Registrazioni == null || b._Registrazioni.Length != 3)
                b._Registrazioni = new sTraccia[3];
            b._Registrazioni[0] = FromTrace(d.NorthSouth, r);
            b._Registrazioni[1] = FromTrace(d.EastWest, r);
            b._Registrazioni[2] = FromTrace(d.Vertical, r);
            b.TempoIniziale = d.StartTime;
            b.FinestraSelezionata = d.Selected;
            return b;
        }

        /// <summary>
        /// Without samples the trace becomes TracciaNulla and any stored spectrum is ignored.
        /// Otherwise NuovaTraccia builds the trace from frequency and samples, and the spectrum is
        /// attached afterwards.
        /// </summary>
        static sTraccia FromTrace(Hvsrx.HvsrxTrace d, Hvsrx.HvsrxBlockReader r)
        {
            if (d == null) return sTraccia.TracciaNulla();
            double[] vals = r.Read(d.Samples);
            if (vals == null) return sTraccia.TracciaNulla();
            sTraccia out_ = sTraccia.NuovaTraccia(d.SamplingFrequency, vals);
            double[] spec = r.Read(d.Spectrum);
            if (spec != null && spec.Length > 0)
                out_._Spettro = Complesso.FromDoubleArray(spec);
            return out_;
        }

        /// <summary>
        /// A null list gives an empty list. Null entries become empty cStratigrafia objects through
        /// FromStratigraphy.
        /// </summary>
        static List<cStratigrafia> FromStratigraphyList(List<Hvsrx.HvsrxStratigraphy> models, Hvsrx.HvsrxBlockReader r)
        {
            var list = new List<cStratigrafia>();
            if (models == null) return list;
            for (int i = 0; i < models.Count; i++)
                list.Add(FromStratigraphy(models[i], r));
            return list;
        }

        /// <summary>
        /// Layers and output arrays are assigned only when their sections exist; otherwise
        /// cStratigrafia's own defaults remain.
        /// </summary>
        static cStratigrafia FromStratigraphy(Hvsrx.HvsrxStratigraphy d, Hvsrx.HvsrxBlockReader r)
        {
            var s = new cStratigrafia();
            if (d == null) return s;
            s.ProfonditaPianoPosa = d.FoundationDepth;
            s.MisFit = d.Misfit;
            if (d.Layers != null)
            {
                s.Strati = new cLayer[d.Layers.Count];
                for (int i = 0; i < d.Layers.Count; i++)
                    s.Strati[i] = FromLayer(d.Layers[i]);
            }
            if (d.Output != null)
            {
                s.Frequenze = d.Output.Frequencies;
                s.nModi = d.Output.ModesCount;
                s.nCampioni = d.Output.SamplesCount;
                s._Modi = r.Read2D(d.Output.Modes);
                s._Ellitticita = r.Read2D(d.Output.Ellipticity);
            }
            return s;
        }

        /// <summary>
        /// Reads as many parameters as each array holds, so a shorter Constraints, UpperBounds or
        /// LowerBounds array leaves the later parameters at cLayer's defaults.
        /// </summary>
        static cLayer FromLayer(Hvsrx.HvsrxLayer d)
        {
            var ly = new cLayer();
            if (d == null) return ly;
            ly.Vs = d.ShearWaveVelocity;
            ly.v = d.PoissonRatio;
            ly.Rho = d.Density;
            ly.H = d.Thickness;
            foreach (eTipoParametroStrato t in Enum.GetValues(typeof(eTipoParametroStrato)))
            {
                int i = (int)t;
                if (i < 0) continue;
                if (d.Constraints != null && i < d.Constraints.Length) ly.setVincolo(t, d.Constraints[i]);
                if (d.UpperBounds != null && i < d.UpperBounds.Length) ly.setUB(t, d.UpperBounds[i]);
                if (d.LowerBounds != null && i < d.LowerBounds.Length) ly.setLB(t, d.LowerBounds[i]);
            }
            return ly;
        }

        /// <summary>
        /// Empty string if the assembly carries no version or reading it fails.
        /// </summary>
        static string AppVersion()
        {
            try
            {
                Version v = typeof(cProgetto).Assembly.GetName().Version;
                return v != null ? v.ToString() : "";
            }
            catch { return ""; }
        }

        /// <summary>
        /// Encodes as PNG. Any failure gives null, which leaves the image out of the archive.
        /// </summary>
        static byte[] EncodeImage(Image img)
        {
            if (img == null) return null;
            try
            {
                using (var ms = new MemoryStream())
                {
                    img.Save(ms, ImageFormat.Png);
                    return ms.ToArray();
                }
            }
            catch { return null; }
        }

        /// <summary>
        /// Image.FromStream needs its stream for the image's whole lifetime, so the result is
        /// copied into a new Bitmap before ms is disposed. Any decoding error gives null.
        /// </summary>
        static Image DecodeImage(byte[] bytes)
        {
            if (bytes == null || bytes.Length == 0) return null;
            try
            {
                using (var ms = new MemoryStream(bytes))
                using (Image tmp = Image.FromStream(ms))
                    return new Bitmap(tmp); // copia staccata dallo stream
            }
            catch { return null; }
        }
    }
}
