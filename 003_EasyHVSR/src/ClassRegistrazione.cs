/*
 * Holds the application's licence state and decides what the licence allows. Every check goes
 * through the shared LicenzaGPA_WP object, which Program.initRegistration must create first.
 * CheckUpdateUserCor reports a module value whose magnitude 1 means a full licence. VersionWP maps
 * that value and the trial countdown to FULL, TRIAL or DEMO, and FunzioneAbilitata turns the
 * result into allow or deny with a notice. The About and activation windows are skipped when
 * NascondiInfoLicenza returns true. The class also has paired RC2 string helpers and a random
 * string generator.
 */
using Dormeto.Translation;
using RenbeRel;
using System;
using System.Diagnostics;
using System.Security.Cryptography;
using System.Text;
using System.Windows.Forms;
using static Microsoft.VisualBasic.Strings;
using static Microsoft.VisualBasic.VBMath;
using System.IO;

public static class ClassRegistrazione
    {

    public const string KEY_SECTION_SETTINGS = "Settings";
    /// <summary>
    /// Created in Program.initRegistration. Before then, calls on it throw a null reference
    /// exception, which VersionWP turns into DEMO.
    /// </summary>
    public static RenbeRel.Class_WPActivation LicenzaGPA_WP;
    /// <summary>
    /// Set to false for any non-full licence in MostraFinestraAttivazione, and set to true there
    /// once the trial countdown has run out.
    /// </summary>
    public static bool demo;

    public enum EVersion
    {

        DEMO = 0x40,
        BASIC = 0x80,
        FULL = 0x100,
        TRIAL = 0x200,
        LITE = 0x400,
        MODULO_ATTIVO = 0x100

    }

    // The environment variable EASYHVSR_LICENSE_URL points the licence server elsewhere (the
    // local stand-in for runs and tests).
    public static string URLPATH = Environment.GetEnvironmentVariable("EASYHVSR_LICENSE_URL") ?? "http://www.vendor.example";

    public static void MostraAbout()
    {

        // Nothing is shown when NascondiInfoLicenza returns true.
        if (NascondiInfoLicenza())
        {
        }
        else
        {
            object temp_ref_receiver = 0;
            LicenzaGPA_WP.ShowAbout(ref LicenzaGPA_WP, ref temp_ref_receiver);
        }

    }

    public static bool NascondiInfoLicenza()
    {
        short licMod = 0;
        bool licDemo = false;
        bool licTrial = false;
        LicenzaGPA_WP.CheckUpdateUserCor("", ref licMod, ref licDemo, ref licTrial);
        // The sign is discarded, so -1 and 1 both count as a full licence.
        licMod = Math.Abs(licMod);
        bool licFull = false;
        if (licMod == 1)
            licFull = true;
        if (licFull)
        {
            // A full licence hides the licence info only when hil.dll is in the program folder.
            // Without that file, or with any other licence, the info is shown.
            if (File.Exists(Application.StartupPath + "\\hil.dll") == false)
            {
                return false;
            }
            else
            {
                return true;
            }
        }
        else
        {
            return false;
        }
    }

    public static void MostraFinestraAttivazione()
    {
        if (NascondiInfoLicenza())
        {
            return;
        }

        string Messaggio1 = "GIORNI DI PROVA RIMASTI:";
        string Messaggio2 = "LA VERSIONE TRIAL E' TERMINATA IL SOFTWARE SARA' CHIUSO IN 20 SEC.";
        if (ClassTranslate.Translate().CurrentLanguage != "IT")
        {
            Messaggio1 = "Trial days left:";
            Messaggio2 = "The trial period is expired. The software will be closed in 20 sec.";
        }

        try
        {
            string ApplicationName = Application.ProductName;
            // The activation window comes first, so CountDown and the licence type are read after
            // the user may have activated.
            LicenzaGPA_WP.ShowWindowActivation(ref ApplicationName, ref LicenzaGPA_WP);
            var Giorni = LicenzaGPA_WP.CountDown;

            short licMod = 0;
            bool licDemo = false;
            bool licTrial = false;
            LicenzaGPA_WP.CheckUpdateUserCor("", ref licMod, ref licDemo, ref licTrial);
            licMod = Math.Abs(licMod);
            bool licFull = false;
            if (licMod == 1)
                licFull = true;
            // Any non-full licence is forced into trial mode here, so one of the two messages
            // below follows for it. A full licence gets neither unless the licence object's trial
            // flag was already set.
            if (licFull == false)
            {
                LicenzaGPA_WP.trial = true;
                demo = false;
            }

            if (LicenzaGPA_WP.trial)
            {
                // Example: with 5 days left the count is shown; with 0 or fewer, demo is set and
                // the expired message is shown.
                if ((Giorni > 0))
                    MessageBox.Show(Messaggio1.ToUpper() + " " + Giorni, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information);
                else
                {
                    demo = true;
                    MessageBox.Show(Messaggio2.ToUpper(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information);
                }

            }

            try
            {
                // Resets the User setting to empty. Only if that write throws is 'New user' tried,
                // and a failure there reaches the outer catch.
                VbNetSettings.SaveSettings(Program.Aggiornamenti.KeyReg, KEY_SECTION_SETTINGS, "User", "");
            }
            catch (Exception ex)
            {
                VbNetSettings.SaveSettings(Program.Aggiornamenti.KeyReg, KEY_SECTION_SETTINGS, "User", "New user");
            }

        }
        catch (Exception ex)
        {
            MessageBox.Show(ex.Message);
        }

    }

    /// <summary>
    /// IDModulo is not used; the result depends only on the licence object.
    /// </summary>
    public static EVersion VersionWP(short IDModulo = -1)
    {
        bool VEDERE = Debugger.IsAttached;
        try
        {
            var TEST = "LITE".GetHashCode();
            short licMod = 0;
            bool licDemo = false;
            bool licTrial = false;
            LicenzaGPA_WP.CheckUpdateUserCor("", ref licMod, ref licDemo, ref licTrial);
            licMod = Math.Abs(licMod);
            bool licFull = false;
            if (licMod == 1)
                licFull = true;

            if (licFull == true)
            {
                return EVersion.FULL;
            }
            else if ((LicenzaGPA_WP.trial = (LicenzaGPA_WP.CountDown > 0)))
            {
                return EVersion.TRIAL;
            }

            return EVersion.DEMO;
        }
        catch (Exception ex)
        {
            // Any failure, including a licence object that was never created, reads as DEMO.
            return EVersion.DEMO;
        }

    }

    /// <summary>
    /// Reverses CriptDes. Callers pass the Base64-decoded bytes, and the last byte, the extra byte
    /// CriptDes appends, is left out of decryption.
    /// </summary>
    private static string DecriptDes(byte[] arData, string PASSWORD)
    {
        string DESCRIPTION = "Microsoft Base Cryptographic Provider v1.0";
        var object2 = new CspParameters((int)1, DESCRIPTION);
        // Key derivation is the same in both helpers, so one password yields the same RC2 key; the
        // IV is eight zero bytes in both.
        var pdb = new PasswordDeriveBytes(PASSWORD, null, "SHA-1", 1, object2);
        byte[] rgbIV = new byte[8];
        var key = pdb.CryptDeriveKey("RC2", "SHA1", 0, rgbIV);
        var rc2 = new RC2CryptoServiceProvider();
        rc2.Key = key;
        rc2.IV = rgbIV;
        var decryptor = rc2.CreateDecryptor();
        byte[] b = decryptor.TransformFinalBlock(arData, 0, arData.Length - 1);
        return Encoding.ASCII.GetString(b);
    }

    private static string CriptDes(string sSource, string PASSWORD)
    {
        string DESCRIPTION = "Microsoft Base Cryptographic Provider v1.0";
        var object2 = new CspParameters((int)1, DESCRIPTION);
        var pdb = new PasswordDeriveBytes(PASSWORD, null, "SHA-1", 1, object2);
        byte[] rgbIV = new byte[8];
        var key = pdb.CryptDeriveKey("RC2", "SHA1", 0, rgbIV);
        var rc2 = new RC2CryptoServiceProvider();
        rc2.Key = key;
        rc2.IV = rgbIV;
        var encryptor = rc2.CreateEncryptor();
        byte[] pgbData = Encoding.ASCII.GetBytes(sSource);
        Array.Resize(ref pgbData, pgbData.Length + 1);
        // Worked example: 'abc' gives 3 bytes, grown to 4 with a zero byte, but only the first 3
        // are encrypted. RC2's 8-byte block with the default PKCS7 padding gives 8 bytes, grown to
        // 9, and DecriptDes drops that ninth byte again.
        byte[] b = encryptor.TransformFinalBlock(pgbData, 0, pgbData.Length - 1);
        Array.Resize(ref b, b.Length + 1);
        return Convert.ToBase64String(b);
    }

    private static string PTNK()
    {
        byte[] pgbData = Encoding.ASCII.GetBytes("<PTNK_KEY_PLACEHOLDER>");
        // Round-trips the literal through ASCII bytes; the result equals the literal when it holds
        // only ASCII characters.
        return Encoding.ASCII.GetString(pgbData);
    }

    /// <summary>
    /// A length of zero or less skips the loop and returns an empty string.
    /// </summary>
    private static string CreateRandom(int lenght)
    {
        string AllChars = null;
        AllChars = "abcdefghijklmnopqrstuvwxyz";
        AllChars = AllChars + UCase(AllChars) + "0123456789";
        string RandomPassword = "";
        long I = 0;
        {
            var f = lenght;
            // Mid is 1-based, so the 0-based random index is shifted by one. The output has
            // exactly `lenght` characters from the 62 allowed.
            byte[] b = new byte[4];
            using (var rng = RandomNumberGenerator.Create())
                for (I = 1L; I <= f; I++)
                {
                    rng.GetBytes(b);
                    RandomPassword += Mid(AllChars, (int)(BitConverter.ToUInt32(b, 0) % (uint)AllChars.Length) + 1, 1);
                }
        }

        return RandomPassword;
    }

    /// <summary>
    /// IDModulo is ignored. FULL allows the function, BASIC denies it silently, and DEMO and TRIAL
    /// deny it with the same notice in Italian or English, depending on the current language.
    /// </summary>
    public static bool FunzioneAbilitata(short IDModulo = -1)
    {
        string Mesagge = "";
        switch (VersionWP(-1))
        {
            case EVersion.BASIC:
                {
                    return false;
                }

            case EVersion.DEMO: // (Demo)
                {
                    if (ClassTranslate.Translate().CurrentLanguage == "IT")
                    {
                        Mesagge = "Questa funzione non è disponibile nella versione TRIAL.";
                    }
                    else
                    {
                        Mesagge = "Function is not available in TRIAL version.";
                    }

                    break;
                }

            case EVersion.TRIAL: // :TRIAL
                {
                    if (ClassTranslate.Translate().CurrentLanguage == "IT")
                    {
                        Mesagge = "Questa funzione non è disponibile nella versione TRIAL.";
                    }
                    else
                    {
                        Mesagge = "Function is not available in TRIAL version.";
                    }

                    break;
                }

            case EVersion.FULL: // full:
                {
                    return true;
                }
        }

        // Reached for DEMO and TRIAL. It is also reached for any value without a case, and then
        // the notice is empty.
        DormetoNotification.Notifica(Mesagge);
        return false;
    }


}
