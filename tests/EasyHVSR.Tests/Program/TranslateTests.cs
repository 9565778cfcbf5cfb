/*
 * Checks the shared translator against two language files written to a temporary folder. Init
 * loads them under a product id of its own, and Lr returns a line's text or the given default.
 * translateForm rewrites control texts from ids. The language chosen in its window is stored in
 * the registry and read back by the next Init. Each test starts and ends with that stored choice
 * removed, so Init starts in Italian; every test uses the single instance from
 * ClassTranslate.Translate(), so each calls Init first.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using Dormeto.Translation;
using Microsoft.Win32;
using Xunit;

namespace EasyHVSR.Tests
{
    public class TranslateTests : IDisposable
    {
        // A product id of its own, so the choice stored by the test is not the program's (36).
        private const int ID_TEST = 9036;
        private readonly string cartella = Path.Combine(Path.GetTempPath(), "lang_" + Guid.NewGuid().ToString("N"));

        public TranslateTests()
        {
            Directory.CreateDirectory(cartella);
            File.WriteAllText(Path.Combine(cartella, "IT.txt"), "# prova\n100;Ciao\n5145;Numero massimo di files recenti:\n200;Prima riga\\nseconda riga\n", Encoding.UTF8);
            File.WriteAllText(Path.Combine(cartella, "EN.txt"), "100;Hello\n5145;Maximum number of recent files:\n", Encoding.UTF8);
            // Clearing a choice left by an earlier run makes Init start from IT, as
            // Lr_TestoDellaLinguaAltrimentiIlPredefinito expects.
            CancellaScelta();
        }

        public void Dispose()
        {
            CancellaScelta();
            Directory.Delete(cartella, true);
            // Leaves the shared translator in Italian with no texts, as before init.
            Init();
        }

        private static void CancellaScelta()
        {
            // VB's SaveSetting keeps its values under this key, and the value here is named by the
            // product id. k is null when the key was never made, and DeleteValue with false
            // ignores a missing value.
            using (RegistryKey k = Registry.CurrentUser.OpenSubKey(@"Software\VB and VBA Program Settings\Dormeto\Lingua", true))
            {
                k?.DeleteValue(ID_TEST.ToString(), false);
            }
        }

        private void Init()
        {
            // The program passes a Windows path.
            ClassTranslate.Translate().init(ID_TEST, cartella.Replace('/', '\\'), ";", false);
        }

        [Fact]
        public void Lr_TestoDellaLinguaAltrimentiIlPredefinito()
        {
            Init();
            ClassTranslate t = ClassTranslate.Translate();
            Assert.Equal("IT", t.CurrentLanguage);
            Assert.Equal("Ciao", t.Lr(100, "Saluto"));
            Assert.Equal("Prima riga\nseconda riga", t.Lr(200, "x"));
            // An id missing from the file gives the default text, or the empty string when no
            // default is given.
            Assert.Equal("Testo del codice", t.Lr(4242, "Testo del codice"));
            Assert.Equal("", t.Lr(4242));
        }

        [Fact]
        public void TranslateForm_TogliL_IdDaiTestiDelDesignerEUsaIlTag()
        {
            Init();
            using (Form f = new Form())
            {
                // A designer text opens with its id. 5145 is found and its text used; 5999 is not,
                // so only the digits are dropped. Digits alone, as 2016, stay as they are, and a
                // Tag id replaces the whole text.
                Label conId = new Label { Text = "5145Numero massimo:" };
                Label idSconosciuto = new Label { Text = "5999Testo senza traduzione" };
                Label numero = new Label { Text = "2016" };
                Button conTag = new Button { Text = "Saluto", Tag = "100" };
                Panel p = new Panel();
                p.Controls.Add(idSconosciuto);
                f.Controls.AddRange(new Control[] { conId, numero, conTag, p });
                ClassTranslate.Translate().translateForm(f);
                Assert.Equal("Numero massimo di files recenti:", conId.Text);
                Assert.Equal("Testo senza traduzione", idSconosciuto.Text);
                Assert.Equal("2016", numero.Text);
                Assert.Equal("Ciao", conTag.Text);
            }
        }

        [Fact]
        public void LinguaScelta_CambiaITestiDiLrAncheAlProssimoAvvio()
        {
            Init();
            ClassTranslate t = ClassTranslate.Translate();
            Assert.Equal("Ciao", t.Lr(100, "Saluto"));

            // Picks EN in the language window as the user would.
            Timer timer = new Timer { Interval = 100 };
            // showFormSelectLanguage blocks in its modal window. This timer ticks inside that
            // window's message loop, stops on the first tick that finds the window, and picks the
            // EN entry.
            timer.Tick += (s, e) =>
            {
                Form dialogo = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Controls.Find("listBoxLingue", false).Length > 0);
                if (dialogo == null) return;
                timer.Stop();
                ListBox lista = (ListBox)dialogo.Controls.Find("listBoxLingue", false)[0];
                lista.SelectedIndex = lista.Items.Cast<string>().ToList().FindIndex(x => x.StartsWith("EN"));
                ((Button)dialogo.Controls.Find("buttonOK", false)[0]).PerformClick();
            };
            timer.Start();
            t.showFormSelectLanguage();
            timer.Dispose();

            Assert.Equal("EN", t.CurrentLanguage);
            Assert.Equal("Hello", t.Lr(100, "Saluto"));
            // EN.txt has no id 200, so the default text comes back.
            Assert.Equal("Testo del codice", t.Lr(200, "Testo del codice"));

            // A second Init reads the stored choice, as at the next start.
            Init();
            Assert.Equal("EN", t.CurrentLanguage);
            Assert.Equal("Maximum number of recent files:", t.Lr(5145, "Numero massimo"));
        }
    }
}
