/*
 * Checks that the help address picked at start-up follows the interface language, and that both a
 * help request on the H/V chart and F1 in the main window open that address. The constructor
 * patches Process.Start through Harmony so calls are only recorded, then writes two one-entry
 * translation files in a temporary folder. The test sets an English interface, initialises the
 * translation and runs initRegistration by reflection. It then compares the recorded calls with
 * the HelpFile value. Dispose removes the patch and restores the interface culture, the
 * translation and the static fields the test touched.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using Dormeto.Translation;
using Easy_HVSR;
using HarmonyLib;
using Xunit;

namespace EasyHVSR.Tests
{
    [Collection("FMain")]
    public class HelpTests : IDisposable
    {
        // A product id of its own for the language choice (the program's is 36).
        private const int ID_TEST = 9037;
        /// <summary>
        /// Static because the Harmony prefix is static: it collects every Process.Start call made
        /// while the patch is active, so each check clears it first.
        /// </summary>
        private static readonly List<string> aperti = new List<string>();
        /// <summary>
        /// An id of its own, so that UnpatchAll(harmony.Id) in Dispose removes only the patches of
        /// this class.
        /// </summary>
        private readonly Harmony harmony = new Harmony("EasyHVSR.Tests.HelpTests");
        private readonly string cartella = Path.Combine(Path.GetTempPath(), "help_" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// Resolved by name from the assembly that holds FMain; its static fields and methods are
        /// then reached with GetField and GetMethod.
        /// </summary>
        private static readonly Type program = typeof(FMain).Assembly.GetType("Program");
        /// <summary>
        /// Read at construction, before the test changes the interface culture, so Dispose can put
        /// it back.
        /// </summary>
        private readonly CultureInfo linguaUI = Thread.CurrentThread.CurrentUICulture;

        public HelpTests()
        {
            // Process.Start records what it is asked to open and starts nothing.
            harmony.Patch(typeof(Process).GetMethod("Start", Type.EmptyTypes), new HarmonyMethod(typeof(HelpTests).GetMethod(nameof(Registra), BindingFlags.Static | BindingFlags.NonPublic)));
            // Each file holds one "id;text" entry using the ";" separator passed to init. EN.txt
            // is the one that matches the en-US interface culture set by the test.
            Directory.CreateDirectory(cartella);
            File.WriteAllText(Path.Combine(cartella, "IT.txt"), "100;Ciao\n", Encoding.UTF8);
            File.WriteAllText(Path.Combine(cartella, "EN.txt"), "100;Hello\n", Encoding.UTF8);
        }

        public void Dispose()
        {
            harmony.UnpatchAll(harmony.Id);
            Thread.CurrentThread.CurrentUICulture = linguaUI;
            Directory.Delete(cartella, true);
            ClassTranslate.Translate().init(ID_TEST, cartella, ";", false);
            // Clears the statics that initRegistration and the test set, so later windows built in
            // the same process start without them.
            program.GetField("HelpFile").SetValue(null, null);
            program.GetField("Aggiornamenti").SetValue(null, null);
            ClassRegistrazione.LicenzaGPA_WP = null;
        }

        /// <summary>
        /// Harmony prefix: returning false skips the real Start, and __result = false is what the
        /// caller gets back as Start's result.
        /// </summary>
        private static bool Registra(Process __instance, ref bool __result)
        {
            aperti.Add(__instance.StartInfo.FileName);
            __result = false;
            return false;
        }

        [Fact]
        public void F1AndTheHelpRequestOfAChartOpenTheHelpAddressOfTheLanguageInUse()
        {
            Thread.CurrentThread.CurrentCulture = new CultureInfo("it-IT");
            // The program starts in the system's language when one of its files has it.
            Thread.CurrentThread.CurrentUICulture = new CultureInfo("en-US");
            ClassTranslate.Translate().init(ID_TEST, cartella.Replace('/', '\\'), ";", true);
            // EN is chosen because the en-US interface culture matches the EN.txt file in the
            // folder.
            Assert.Equal("EN", ClassTranslate.Translate().CurrentLanguage);
            // The start as Program.Main makes it, with no licence server on this port.
            ClassRegistrazione.URLPATH = "http://127.0.0.1:9";
            program.GetField("Aggiornamenti").SetValue(null, new Class_Aggiornamenti_SenzaClickOnce("Dormeto Easy HVSR", "Settings", 36));
            program.GetMethod("initRegistration", BindingFlags.Static | BindingFlags.Public).Invoke(null, null);
            string help = (string)program.GetField("HelpFile").GetValue(null);
            // The address must be fully lower case and end with the folder of the language in use,
            // here "/en/".
            Assert.StartsWith("https://help.vendor.example/", help);
            Assert.EndsWith("/en/", help);
            Assert.Equal(help.ToLowerInvariant(), help);

            using (FMain f = new FMain(new string[0]))
            {
                // Drops anything recorded while the window was built, so only the help request is
                // counted.
                aperti.Clear();
                Control chart = (Control)typeof(FMain).GetField("ChartHV", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(f);
                // Raises the chart's help request directly, as pressing help over it would.
                typeof(Control).GetMethod("OnHelpRequested", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(chart, new object[] { new HelpEventArgs(new System.Drawing.Point()) });
                Assert.Equal(new[] { help }, aperti);

                aperti.Clear();
                Message m = new Message();
                object[] a = { m, Keys.F1 };
                // ProcessCmdKey returns true when it handles the key; an empty Message is passed
                // and F1 goes in as keyData.
                Assert.True((bool)typeof(FMain).GetMethod("ProcessCmdKey", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(f, a));
                Assert.Equal(new[] { help }, aperti);
            }
        }
    }
}
