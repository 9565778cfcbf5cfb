/*
 * Handles a ribbon command box. Setup stores the main form and the help target. The KeyPress
 * handler turns the typed text into an action when Enter is pressed, and the TextChanged handler
 * swaps partial input for a full command. An action can open a shell target through
 * Program.ApriShell, send keystrokes, ask the open FMain form to open or save a project, or launch
 * a sibling program. Sibling programs come from ClassBarraNavigazioneSetup, a lazily built
 * singleton that reads install paths from the VB settings area of the registry once per process.
 * Until Setup has run, both handlers only show an error.
 */
using C1.Win.Ribbon;
using Dormeto.Translation;
using RenbeRel;
using Microsoft.Win32;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net.Http;
using System.Net.Mail;
using System.Windows.Forms;
using System.Windows.Forms.VisualStyles;
using static Microsoft.VisualBasic.Strings;
using static Microsoft.VisualBasic.VBMath;

public static class ClassBarraNavigazione
{
    /// <summary>
    /// Only checked for null in the handlers below, where it marks that Setup has run.
    /// </summary>
    private static Form MdiForm;
    /// <summary>
    /// Target opened for HELP, AIUTO and any command ending in '?'. It is kept apart from
    /// Program.HelpFile and holds whatever value Setup was given.
    /// </summary>
    private static string HelpFile;

    public static void Setup(Form Mdi, string HelpFile_)
    {
        MdiForm = Mdi;
        HelpFile = HelpFile_;
    }

    public static void textBox_KeyPress(System.Object sender, KeyPressEventArgs e)
    {

        if (MdiForm == null)
        {
            MessageBox.Show(ClassTranslate.Translate().Lr(5329, "Servizio non inizializzato correttamente"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Stop);
            return;
        }

        // Only Enter acts. Every other key returns at once, so ordinary typing passes through
        // untouched.
        if (e.KeyChar != '\r')
        {
            return;
        }
        try
        {
            string comando;
            comando = ((RibbonTextBox)sender).Text.Replace(Constants.vbCr, "").Replace(Constants.vbLf, "").Trim().Replace(">", "");
            comando = comando.Replace("<", "");
            comando = comando.Trim();
            comando = comando.Replace("http://", "");
            comando = comando.ToUpper();
            // A non-empty comando left after the switch falls through to the generic WWW/?/single-letter
            // handling below. Recognised commands clear comando to stop that.
            switch (comando ?? "")
            {
                case "EXCEL":
                case "NOTEPAD":
                case "WORDPAD":
                case "WINWORD":
                case "MSPAINT":
                case "WORD":
                    {
                        // The upper-cased name is passed to the shell as it is.
                        Program.ApriShell(comando);
                        comando = "";
                        break;
                    }

                case "AIUTO":
                case "HELP":
                    {
                        Program.ApriShell(HelpFile);
                        comando = "";
                        break;
                    }

                case "F1":
                    {
                        // Sends an F1 keystroke to whichever window has focus.
                        SendKeys.Send("{F1}");
                        comando = "";
                        break;
                    }

                case "ONLINE":
                case "FAQ":
                    {
                        // comando is not cleared here, so "ONLINE" and "FAQ" also reach the checks after
                        // the switch. Neither contains WWW or ends in "?", so nothing more
                        // happens.
                        Program.ApriShell("http://www.vendor.example/");

                        break;
                    }

                case "SRTM":
                case "VENDOR PS":
                case "VENDOR ONLINE":
                    {
                        Program.ApriShell("http://www.vendor.example/geoapp");
                        break;
                    }

                case "SLOPE":
                case "LOADCAP":
                case "PARATIE":
                case "RLGM":
                case "GFAS":
                case "CVSOIL":
                case "MDC":
                case "TRISPACE":
                case "STRATIGRAPHER":
                    {
                        // comando is cleared only when a sibling program was found and launched.
                        // Otherwise the name goes through the generic checks below.
                        if (BarraStato_ExcuteProgramm(comando) == 1)
                        {
                            comando = "";
                        }

                        break;
                    }

                case "APRI":
                case "OPEN":
                case "LOAD":
                    {
                        // Finds the first open form named FMain by index. If none is open, the
                        // index equals Count and the indexer throws, which the catch at the end of
                        // the handler absorbs.
                        int I = 0;
                        while ((I < Application.OpenForms.Count))
                        {
                            if (Application.OpenForms[I].Name == "FMain")
                                break;
                            I += 1;
                        }

                        Easy_HVSR.FMain principale = (Easy_HVSR.FMain)Application.OpenForms[I];
                        // Both arguments are empty. comando is not cleared, but OPEN, APRI and
                        // LOAD pass none of the generic checks after the switch.
                        principale.ApriProgetto("", "");

                        break;
                    }

                case "SALVA":
                case "SAVE":
                    {
                        int I = 0;
                        while ((I < Application.OpenForms.Count))
                        {
                            if (Application.OpenForms[I].Name == "FMain")
                                break;
                            I += 1;
                        }

                        Easy_HVSR.FMain principale = (Easy_HVSR.FMain)Application.OpenForms[I];
                        // Uses the same lookup as OPEN. SAVE and SALVA also fall through the
                        // generic checks without effect.
                        principale.SalvaProgetto("");

                        break;
                    }

            }

            if (comando == "")
            {
                return;
            }

            // The checks run in this order, so text with both WWW and a trailing '?' is opened as
            // a web address, not as help.
            if (comando.Contains("WWW"))
            {
                Program.ApriShell("http://" + comando);
            }
            else if (comando.EndsWith("?"))
            {
                // Example: the '@' completion from textBox_TextChanged ends in '?' and has no WWW,
                // so pressing Enter on it opens the help target.
                Program.ApriShell(HelpFile);
            }
            else if (comando.Length == 1)
            {
                // '^' is the SendKeys Control modifier. Typing 's' and Enter gives 'S', then '^s',
                // a Ctrl+S sent to the focused window.
                SendKeys.Send("^" + comando.ToLower());
            }

        }
        catch (Exception ex)
        {
        }

    }

    public static void textBox_TextChanged(System.Object sender, System.EventArgs e)
    {
        if (MdiForm == null)
        {
            MessageBox.Show(ClassTranslate.Translate().Lr(5329, "Servizio non inizializzato correttamente"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Stop);
            return;
        }

        string completamento = "";
        // The trimmed text is tested against fixed lowercase fragments in the listed order, and
        // the first fragment found replaces the whole text.
        var digitato = ((RibbonTextBox)sender).Text.Trim();
        // Contains is case-sensitive, so upper-case completions such as 'SLOPE' or 'TRISPACE'
        // match no fragment afterwards. Every completion except 'Splash' and 'SPW' lines up with a
        // case or a generic check in textBox_KeyPress.
        if (digitato.Contains("www.vend"))
        {
            completamento = "www.vendor.example?";
        }
        else if (digitato.Contains("www.goog"))
        {
            completamento = "www.google.com";
        }
        else if (digitato.Contains("spl"))
        {
            completamento = "Splash";
        }
        else if (digitato.Contains("@"))
        {
            completamento = "info@vendor.example?";
        }
        else if (digitato.Contains("vendor p"))
        {
            completamento = "vendor ps";
        }
        else if (digitato.Contains("tri"))
        {
            completamento = "TRISPACE";
        }
        else if (digitato.Contains("load"))
        {
            completamento = "LOADCAP";
        }
        else if (digitato.Contains("md"))
        {
            completamento = "MDC";
        }
        else if (digitato.Contains("sl"))
        {
            completamento = "SLOPE";
        }
        else if (digitato.Contains("spw"))
        {
            completamento = "SPW";
        }
        else if (digitato.Contains("srt"))
        {
            completamento = "SRTM";
        }
        else if (digitato.Contains("online"))
        {
            completamento = "VENDOR ONLINE";
        }
        else if (digitato.Contains("gfa"))
        {
            completamento = "GFAS";
        }
        else if (digitato.Contains("cv"))
        {
            completamento = "CVSOIL";
        }

        // The text is replaced only when a fragment matched; otherwise the typed text stays as it
        // is.
        if (Strings.Len(completamento) > 0)
        {
            ((RibbonTextBox)sender).Text = completamento;
        }

    }

    /// <summary>
    /// Returns 1 when a registered program whose file name (without extension) equals programma, ignoring
    /// case, was found and launched. Otherwise it returns 0, including when nothing matched and the
    /// path is empty.
    /// </summary>
    public static int BarraStato_ExcuteProgramm(string programma)
    {
        try
        {
            string prog_Path = "";
            // The first call anywhere builds the program list by reading the registry, and later
            // calls reuse that list.
            ClassBarraNavigazioneSetup S = ClassBarraNavigazioneSetup.getInstance();
            // Linear search that compares names case-insensitively by upper-casing both sides; the
            // first matching program wins.
            for (int I = 0; I < S.getProgrammi().Count; I++)
            {
                if (S.getProgrammi()[I].Nome.ToUpper() == programma.ToUpper())
                {
                    prog_Path = S.getProgrammi()[I].path;
                    break;
                }
            }

            // Checked again here because the list is built once, and a file can be removed after
            // that.
            if (!System.IO.File.Exists(prog_Path))
            {
                return 0;
            }

            Program.ApriShell(prog_Path);
            return 1;
        }
        catch (Exception ex)
        {
            // Any exception, including one raised while the singleton is first built, counts as
            // not launched.
            return 0;
        }

    }

    /// <summary>
    /// Singleton holding the sibling programs found on disk, built on the first getInstance call.
    /// </summary>
    public sealed class ClassBarraNavigazioneSetup
    {
        /// <summary>
        /// Settings application names under which each sibling program stores its install path.
        /// </summary>
        private String[] KEY_REG = new String[29];
        private List<Prog> Programmi;
        private static ClassBarraNavigazioneSetup CB;

        private ClassBarraNavigazioneSetup()
        {
            KEY_REG[0] = "DormeTo CVSOILS";
            KEY_REG[1] = "Dormeto DownHole";
            KEY_REG[2] = "Dinamic Probing";
            KEY_REG[3] = "Dormeto EdificiCA";
            KEY_REG[4] = "Dormeto Fondazioni in CA";
            KEY_REG[5] = "Dormeto GDW";
            KEY_REG[6] = "Dormeto Georock";
            KEY_REG[7] = "Dormeto Georock 3D";
            KEY_REG[8] = "Dormeto Geoutility";
            KEY_REG[9] = "DORMETO GFAS";
            KEY_REG[10] = "Hydrologic-Risk";
            KEY_REG[11] = "Dormeto Liquiter";
            KEY_REG[12] = "Dormeto Fondazioni";
            KEY_REG[13] = "Dormeto Muri";
            KEY_REG[14] = "Dormeto MP";
            KEY_REG[15] = "Dormeto MRE";
            KEY_REG[16] = "Dormeto Paratie";
            KEY_REG[17] = "Dormeto SPW";
            KEY_REG[18] = "DormeTo PDM";
            KEY_REG[19] = "Dormeto RC-SEC";
            KEY_REG[20] = "Dormeto Rock Mechanics";
            KEY_REG[21] = "Dormeto RockPlane";
            KEY_REG[22] = "Dormeto Scatolari";
            KEY_REG[23] = "Dormeto CSA";
            KEY_REG[24] = "Dormeto Slope";
            KEY_REG[25] = "Static";
            KEY_REG[26] = "DormeTo Stratigrapher v6";
            KEY_REG[27] = "DormeTo Trispace";
            KEY_REG[28] = "Dormeto Wells TA";
            string KEY_SECTION_SETTINGS = "Settings";
            string KEY_NAME_Path = "Path";
            int I;
            string prog_Path;
            string prog_Name;
            Programmi = new List<Prog>();
            // Each entry reads Settings\Path under its name. A missing value gives null, which
            // File.Exists rejects, so only programs present on disk are kept.
            for (I = 0; I < 28; I++)
            {
                prog_Path = VbNetSettings.GetSetting(KEY_REG[I], KEY_SECTION_SETTINGS, KEY_NAME_Path);
                if (!System.IO.File.Exists(prog_Path))
                {
                    continue;
                }

                // Nome is the file name without extension: a path ending in Slope.exe yields
                // 'Slope', which BarraStato_ExcuteProgramm matches against 'SLOPE'.
                prog_Name = System.IO.Path.GetFileNameWithoutExtension(prog_Path);
                Prog P = new Prog();
                P.Nome = prog_Name;
                P.path = prog_Path;
                Programmi.Add(P);
            }

        }

        /// <summary>
        /// Creates the instance on the first call; every later call returns that same object and
        /// list.
        /// </summary>
        public static ClassBarraNavigazioneSetup getInstance()
        {
            if (CB == null)
            {
                CB = new ClassBarraNavigazioneSetup();
            }

            return CB;
        }

        public List<Prog> getProgrammi()
        {
            // Returns the list itself, so any change a caller makes is seen by every other caller.
            return Programmi;
        }
    }
}
