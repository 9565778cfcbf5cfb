using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace Dormeto.Translation
{
    /// <summary>
    /// Traduzione dei testi del programma.
    /// I file delle lingue stanno nella cartella passata a init, uno per lingua, con il codice
    /// della lingua come nome (IT.txt, EN.txt, ...), in UTF-8. Ogni riga è
    /// <c>id&lt;separatore&gt;testo</c>; "\n" nel testo è un a capo; le righe che non iniziano
    /// con un id (per esempio quelle con '#') sono ignorate.
    /// </summary>
    public class ClassTranslate
    {
        private static readonly ClassTranslate istanza = new ClassTranslate();

        // The chosen language is kept per product id, in the same per-user store as the other
        // settings of the program.
        private const string KEY_APP = "Dormeto";
        private const string KEY_SECTION = "Lingua";

        private int idProdotto;
        private string cartella = "";
        private string separatore = ";";
        private Dictionary<int, string> testi = new Dictionary<int, string>();

        // A designer text carries its id before the text: "5145Numero massimo...". The id is
        // followed by a letter or a quote, so numbers such as "2016" or "0.5" are left alone.
        private static readonly Regex idIniziale = new Regex(@"^(\d{3,5})(?=[^\d\s.,:;/\\-])(.*)$", RegexOptions.Singleline);

        private ClassTranslate()
        {
            CurrentLanguage = "IT";
        }

        /// <summary>
        /// L'unica istanza della classe
        /// </summary>
        public static ClassTranslate Translate()
        {
            return istanza;
        }

        /// <summary>
        /// Codice della lingua in uso (IT, EN, ...)
        /// </summary>
        public string CurrentLanguage { get; private set; }

        /// <summary>
        /// Legge le lingue presenti nella cartella e carica quella scelta l'ultima volta.
        /// </summary>
        /// <param name="id">identificativo del prodotto, sotto il quale è memorizzata la scelta</param>
        /// <param name="cartellaLingue">cartella dei file delle lingue</param>
        /// <param name="sep">separatore fra id e testo</param>
        /// <param name="linguaDiSistema">senza una scelta memorizzata, usa la lingua del sistema se presente</param>
        public void init(int id, string cartellaLingue, string sep, bool linguaDiSistema)
        {
            idProdotto = id;
            // The program passes a Windows path (StartupPath + "\Language").
            cartella = (cartellaLingue ?? "").Replace('\\', Path.DirectorySeparatorChar).Replace('/', Path.DirectorySeparatorChar);
            separatore = string.IsNullOrEmpty(sep) ? ";" : sep;

            List<string> lingue = LingueDisponibili();
            string lingua = VbNetSettings.GetSetting(KEY_APP, KEY_SECTION, idProdotto.ToString(), "");
            if (!lingue.Contains(lingua))
            {
                lingua = "IT";
                string sistema = CultureInfo.CurrentUICulture.TwoLetterISOLanguageName.ToUpperInvariant();
                if (linguaDiSistema && lingue.Contains(sistema))
                {
                    lingua = sistema;
                }
            }
            CaricaLingua(lingua);
        }

        /// <summary>
        /// Testo della lingua in uso per id; se manca, il testo dato.
        /// </summary>
        public string Lr(int id, string testo)
        {
            string t;
            return testi.TryGetValue(id, out t) ? t : testo;
        }

        /// <summary>
        /// Testo della lingua in uso per id; se manca, una stringa vuota.
        /// </summary>
        public string Lr(int id)
        {
            return Lr(id, "");
        }

        /// <summary>
        /// Traduce i testi del form e dei suoi componenti (controlli, voci di menu, della ribbon e
        /// degli input panel). L'id è nel Tag o davanti al testo; l'id davanti al testo non resta mai.
        /// </summary>
        public void translateForm(Form form)
        {
            if (form == null)
            {
                return;
            }
            TraduciOggetto(form);
            // Ribbon and input-panel items are not controls: the designer keeps every component
            // in a field of the form, so the fields are walked as well as the controls.
            for (Type t = form.GetType(); t != null && t != typeof(Form); t = t.BaseType)
            {
                foreach (FieldInfo f in t.GetFields(BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.DeclaredOnly))
                {
                    if (f.FieldType.IsValueType || f.FieldType == typeof(string))
                    {
                        continue;
                    }
                    object o = f.GetValue(form);
                    if (o != null && !(o is Form))
                    {
                        TraduciOggetto(o);
                    }
                }
            }
            TraduciControlli(form.Controls);
        }

        /// <summary>
        /// Mostra le lingue presenti e rende attiva quella scelta, memorizzandola per i prossimi avvii.
        /// </summary>
        public void showFormSelectLanguage()
        {
            List<string> lingue = LingueDisponibili();
            using (Form f = new Form())
            {
                f.Text = Lr(1300, "Lingua");
                f.FormBorderStyle = FormBorderStyle.FixedDialog;
                f.StartPosition = FormStartPosition.CenterScreen;
                f.MinimizeBox = false;
                f.MaximizeBox = false;
                f.ShowInTaskbar = false;
                f.ClientSize = new Size(300, 230);

                ListBox lista = new ListBox { Name = "listBoxLingue", Location = new Point(12, 12), Size = new Size(276, 120) };
                foreach (string l in lingue)
                {
                    lista.Items.Add(l + " - " + NomeLingua(l));
                }
                lista.SelectedIndex = lingue.IndexOf(CurrentLanguage);
                Label nota = new Label
                {
                    Location = new Point(12, 138),
                    Size = new Size(276, 46),
                    Text = Lr(5590, "La lingua scelta sarà applicata a tutto il programma dal prossimo avvio.")
                };
                Button ok = new Button { Name = "buttonOK", Text = Lr(1400, "OK"), DialogResult = DialogResult.OK, Location = new Point(132, 192), Size = new Size(75, 26) };
                Button annulla = new Button { Name = "buttonAnnulla", Text = Lr(1401, "Annulla"), DialogResult = DialogResult.Cancel, Location = new Point(213, 192), Size = new Size(75, 26) };
                lista.DoubleClick += (s, e) => { if (lista.SelectedIndex >= 0) ok.PerformClick(); };
                f.Controls.AddRange(new Control[] { lista, nota, ok, annulla });
                f.AcceptButton = ok;
                f.CancelButton = annulla;

                if (f.ShowDialog() == DialogResult.OK && lista.SelectedIndex >= 0)
                {
                    string scelta = lingue[lista.SelectedIndex];
                    VbNetSettings.SaveSettings(KEY_APP, KEY_SECTION, idProdotto.ToString(), scelta);
                    CaricaLingua(scelta);
                }
            }
        }

        private List<string> LingueDisponibili()
        {
            List<string> lingue = new List<string>();
            if (Directory.Exists(cartella))
            {
                foreach (string file in Directory.GetFiles(cartella, "*.txt"))
                {
                    lingue.Add(Path.GetFileNameWithoutExtension(file).ToUpperInvariant());
                }
            }
            lingue.Sort(StringComparer.Ordinal);
            return lingue;
        }

        private void CaricaLingua(string lingua)
        {
            Dictionary<int, string> nuovi = new Dictionary<int, string>();
            string file = Path.Combine(cartella, lingua + ".txt");
            if (!File.Exists(file))
            {
                // Language files may be named in lower case on a case-sensitive file system.
                file = Path.Combine(cartella, lingua.ToLowerInvariant() + ".txt");
            }
            if (File.Exists(file))
            {
                foreach (string riga in File.ReadAllLines(file, Encoding.UTF8))
                {
                    int p = riga.IndexOf(separatore, StringComparison.Ordinal);
                    int id;
                    if (p > 0 && int.TryParse(riga.Substring(0, p).Trim(), NumberStyles.None, CultureInfo.InvariantCulture, out id))
                    {
                        nuovi[id] = riga.Substring(p + separatore.Length).Replace("\\n", "\n");
                    }
                }
            }
            testi = nuovi;
            CurrentLanguage = lingua;
        }

        private static string NomeLingua(string codice)
        {
            try
            {
                return new CultureInfo(codice.ToLowerInvariant()).NativeName;
            }
            catch (ArgumentException)
            {
                return codice;
            }
        }

        private void TraduciControlli(Control.ControlCollection controlli)
        {
            foreach (Control c in controlli)
            {
                TraduciOggetto(c);
                TraduciControlli(c.Controls);
            }
        }

        private void TraduciOggetto(object o)
        {
            Type t = o.GetType();
            PropertyInfo pTesto = ProprietaTesto(t, "Text");
            if (pTesto != null)
            {
                string testo = LeggiTesto(pTesto, o);
                int id = IdDelTag(o, t);
                if (id >= 0)
                {
                    ScriviTesto(pTesto, o, Lr(id, SenzaId(testo)));
                }
                else
                {
                    TraduciTesto(pTesto, o, testo);
                }
            }
            foreach (string nome in new[] { "ToolTipText", "OutOfRangeErrorText" })
            {
                PropertyInfo p = ProprietaTesto(t, nome);
                if (p != null)
                {
                    TraduciTesto(p, o, LeggiTesto(p, o));
                }
            }
        }

        private void TraduciTesto(PropertyInfo p, object o, string testo)
        {
            Match m = testo == null ? Match.Empty : idIniziale.Match(testo);
            if (m.Success)
            {
                ScriviTesto(p, o, Lr(int.Parse(m.Groups[1].Value, CultureInfo.InvariantCulture), m.Groups[2].Value));
            }
        }

        private static string SenzaId(string testo)
        {
            Match m = testo == null ? Match.Empty : idIniziale.Match(testo);
            return m.Success ? m.Groups[2].Value : testo;
        }

        private static int IdDelTag(object o, Type t)
        {
            PropertyInfo p = Proprieta(t, "Tag");
            string tag = p != null && p.CanRead && p.GetIndexParameters().Length == 0 ? p.GetValue(o, null) as string : null;
            int id;
            if (!string.IsNullOrEmpty(tag) && int.TryParse(tag, NumberStyles.None, CultureInfo.InvariantCulture, out id))
            {
                return id;
            }
            return -1;
        }

        private static PropertyInfo ProprietaTesto(Type t, string nome)
        {
            PropertyInfo p = Proprieta(t, nome);
            return p != null && p.PropertyType == typeof(string) && p.CanRead && p.CanWrite && p.GetIndexParameters().Length == 0 ? p : null;
        }

        private static PropertyInfo Proprieta(Type t, string nome)
        {
            // The most derived declaration wins when a class hides a base property with "new".
            for (Type b = t; b != null; b = b.BaseType)
            {
                PropertyInfo p = b.GetProperty(nome, BindingFlags.Public | BindingFlags.Instance | BindingFlags.DeclaredOnly);
                if (p != null)
                {
                    return p;
                }
            }
            return null;
        }

        private static string LeggiTesto(PropertyInfo p, object o)
        {
            try
            {
                return (string)p.GetValue(o, null);
            }
            catch (TargetInvocationException)
            {
                return null;
            }
        }

        private static void ScriviTesto(PropertyInfo p, object o, string testo)
        {
            if (testo != LeggiTesto(p, o))
            {
                p.SetValue(o, testo, null);
            }
        }
    }
}
