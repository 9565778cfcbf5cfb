using System;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using Dormeto.Report;
using Dormeto.Translation;
using Dormeto.WebBrowser;
using Easy_HVSR;
using TXTextControl;
using Xunit;

namespace EasyHVSR.Tests
{
    public class ReportTests
    {
        private static T Campo<T>(FMain f, string nome)
        {
            return (T)typeof(FMain).GetField(nome, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(f);
        }

        [Fact]
        public void GeneralDataSectionHoldsTheSiteValuesAndMapAndTheIndexListsTheSections()
        {
            Thread.CurrentThread.CurrentCulture = new CultureInfo("it-IT");
            using (FMain f = new FMain(new string[0]))
            {
                cProgetto xp = cProgetto.getNewIstance();
                typeof(FMain).GetField("xp", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(f, xp);
                xp.NomeProgetto = "Sito di prova";
                xp.Localita = "Torino";
                xp.Latitudine = "45.07";
                xp.Longitudine = "7.69";
                GSControlWebBrowser wb = Campo<GSControlWebBrowser>(f, "WB");
                wb.Navigate(xp.Latitudine, xp.Longitudine, true);
                xp.Immagine = wb.Draw();

                // As ComponiRelazione drives the report window for this section.
                ClassPrintReport rep = new ClassPrintReport();
                rep.SelectedLanguage = "IT";
                rep.showForm(false);
                TextControl tx = rep.getTxTextControl();
                string titolo = ClassTranslate.Translate().Lr(501, "Dati generali");
                rep.InsertBookMark(titolo, 0, true);
                typeof(FMain).GetMethod("Relazione_AggiungiDatiGenerali", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(f, new object[] { tx, rep });
                rep.StampaIndiceVeloce();
                rep.CaricaTV();

                string testo = tx.Text;
                Assert.Contains("\tSito di prova\n", testo);
                Assert.Contains("\tTorino\n", testo);
                Assert.Contains("\t45.07\n", testo);
                Assert.Contains("\t7.69\n", testo);
                DocumentTarget[] segnalibri = tx.DocumentTargets.ToArray();
                Assert.Equal(2, segnalibri.Length);
                // The section starts where its bookmark points, after the index that lists both sections.
                Assert.StartsWith(titolo, testo.Substring(segnalibri[0].Start));
                string indice = testo.Substring(0, segnalibri[0].Start);
                Assert.Contains("\n" + segnalibri[0].TargetName + "\n", indice);
                Assert.Contains("\n" + segnalibri[1].TargetName + "\n", indice);
                // The map picture and its caption follow the location bookmark.
                Assert.Contains(ClassTranslate.Translate().Lr(5268, "Localizzazione geografica del sito"), testo.Substring(segnalibri[1].Start));
            }
        }

        [Fact]
        public void CoverPlaceholdersAreReplacedWithTheStudyDataAndLogo()
        {
            ClassPrintReport rep = new ClassPrintReport();
            rep.showForm(false);
            TextControl tx = rep.getTxTextControl();
            tx.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Report", "IT.doc"), StreamType.MSWord);

            Assert.True(rep.FindAndReplace("<DESCRIPTION>", "Studio Geologico Rossi"));
            Assert.True(rep.FindAndReplaceImage("<Logo>", new Bitmap(200, 100), 30f));
            Assert.False(rep.FindAndReplace("<assente>", "x"));

            Assert.Contains("Studio Geologico Rossi", tx.Text);
            Assert.DoesNotContain("<DESCRIPTION>", tx.Text);
            Assert.DoesNotContain("<Logo>", tx.Text);
            Assert.Contains("<WORK DESCRIPTION>", tx.Text);
        }
    }
}
