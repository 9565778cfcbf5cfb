/*
 * Starts the application and provides shared helpers. Main installs an assembly resolver and
 * creates the update settings object. A /u=path argument launches the installer instead of the
 * main form. Translations, the splash and licensing are then set up before FMain runs. The order
 * matters: the splash reads Aggiornamenti, and initRegistration needs both the current language
 * and Aggiornamenti. Unhandled UI-thread exceptions are only collected in ElencoErrori,
 * MandaErroreDormeTo and SenEmail can mail one, and ApriShell is the common way to open programs,
 * files and web pages.
 */
using C1.Win.Ribbon;
using Dormeto.Translation;
using RenbeRel;
using Microsoft.Win32;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Net;
using System.Net.Mail;
using System.Windows.Forms;
using System.Windows.Forms.VisualStyles;
using static Microsoft.VisualBasic.Strings;
using static Microsoft.VisualBasic.VBMath;

internal static class Program
{
    public static Class_Aggiornamenti_SenzaClickOnce Aggiornamenti;
    public static Easy_HVSR.Splash s;

    /// <summary>
    /// Each unhandled UI-thread exception is appended here instead of being shown.
    /// </summary>
    public static List<System.Threading.ThreadExceptionEventArgs> ElencoErrori;
    /// <summary>
    /// Built in initRegistration from the product name and the current language.
    /// </summary>
    public static string HelpFile;

    [STAThread]
    static void Main(string[] args) {

        // Resolves a failed load by simple name. An assembly with that name already in the domain
        // wins, whatever its version; otherwise name.dll is loaded from the program folder;
        // otherwise null is returned and the load fails as usual.
        AppDomain.CurrentDomain.AssemblyResolve += (s, e) => {
            var name = new System.Reflection.AssemblyName(e.Name).Name;

            // gia' caricato?
            foreach (var a in AppDomain.CurrentDomain.GetAssemblies())
                if (a.GetName().Name == name)
                    return a;

            var path = System.IO.Path.Combine(AppContext.BaseDirectory, name + ".dll");
            return System.IO.File.Exists(path) ? System.Reflection.Assembly.LoadFrom(path) : null;
        };
        
        Application.EnableVisualStyles();
        Aggiornamenti = new Class_Aggiornamenti_SenzaClickOnce("Dormeto Easy HVSR", "Settings", (short)36);
        Application.SetCompatibleTextRenderingDefault(false);
        Application.ThreadException += new System.Threading.ThreadExceptionEventHandler(Application_ThreadException);
        ElencoErrori = new List<System.Threading.ThreadExceptionEventArgs>();
        bool skipLoad = false;
        // Example: '/u=setup.msi' starts msiexec /i on that path with any quotes removed.
        // Translation, splash and licensing below still run; skipLoad only keeps FMain from
        // running.
        if (args.Length > 0 && args[0].Split('=')[0] == "/u")
        {
            string pathInstall = args[0].Split('=')[1];
            Process.Start(new ProcessStartInfo(Environment.GetFolderPath(Environment.SpecialFolder.System) + @"\msiexec.exe", "/i \"" + pathInstall.Replace("\"", "") + "\""));
            Application.Exit();
            skipLoad = true;
        }
        //'Verifico la lingua

        ClassTranslate.Translate().init(36, Application.StartupPath + @"\Language", ";", true);
        showSplash();
        // Runs after the translation init because it reads the current language that init sets.
        initRegistration();

        if (!skipLoad)
            Application.Run(new Easy_HVSR.FMain(args));
    }

    static void Application_ThreadException(object sender, System.Threading.ThreadExceptionEventArgs e)
    {
        // No dialog is shown, and the wait cursor is cleared so the UI stays usable after the
        // error.
        ElencoErrori.Add(e);
        Application.UseWaitCursor = false;
    }

    static bool MandaErroreDormeTo(System.Threading.ThreadExceptionEventArgs e)
    {
        string From = ClassRegistrazione.LicenzaGPA_WP.Email;
        string Too = "info@vendor.example";
        string Subject = "Supporto " + Application.ProductName + " ver. " + Application.ProductVersion;
        // No mail is sent when the licence has no e-mail address, and the result is then false.
        if (From.Length == 0)
        {
            return false;
        }

        string Dati_Calcolo = "";
        // The body is the exception message, then its stack trace, then the Dati_Calcolo block,
        // which is always empty, separated by blank lines.
        var Body = e.Exception.Message + "\n\n" + e.Exception.StackTrace + "\n\n" + Dati_Calcolo;
        bool A = false;
        A = SenEmail(From, Too, Subject, Body);
        return A;
    }

    static bool SenEmail(string mailFrom, string mailTo, string mailSubject, string mailBody, string FileName="")
    {
        try
        {
            var smtpClient = new SmtpClient();
            var mail = new MailMessage();
            // Credentials come from EASYHVSR_SMTP_USER and EASYHVSR_SMTP_PASSWORD; an unset
            // variable gives a null value.
            smtpClient.Credentials = new NetworkCredential(Environment.GetEnvironmentVariable("EASYHVSR_SMTP_USER"), Environment.GetEnvironmentVariable("EASYHVSR_SMTP_PASSWORD"));
            smtpClient.Port = 587;
            smtpClient.Host = "203.0.113.10";
            smtpClient.EnableSsl = true;
            mail.From = new MailAddress(mailFrom);
            mail.To.Add(mailTo);
            mail.Subject = mailSubject;
            mail.Body = mailBody;
            // An attachment is added only when a file name is given; the empty default sends none.
            if (FileName.Length > 0)
            {
                mail.Attachments.Add(new Attachment(FileName));
            }

            smtpClient.Send(mail);
            return true;
        }
        catch (Exception ex)
        {
            // Any failure, such as a bad address or an unreachable server, returns false.
            return false;
        }

    }

    public static void startRegistration()
    {
        try
        {
            // VersionWP runs again in each test and can rewrite the licence trial flag, so the
            // second check below sees the state after activation.
            if (ClassRegistrazione.VersionWP() == ClassRegistrazione.EVersion.DEMO || ClassRegistrazione.VersionWP() == ClassRegistrazione.EVersion.TRIAL)
            {
                string ApplicationName = Application.ProductName;
                ClassRegistrazione.LicenzaGPA_WP.ShowWindowActivation(ref ApplicationName, ref ClassRegistrazione.LicenzaGPA_WP);
            }

            if (ClassRegistrazione.VersionWP() == ClassRegistrazione.EVersion.DEMO || ClassRegistrazione.VersionWP() == ClassRegistrazione.EVersion.TRIAL)
            {
                VbNetSettings.SaveSettings(Aggiornamenti.KeyReg, Aggiornamenti.KeySectionSettings, "User", "");
            }
            else
            {
                VbNetSettings.SaveSettings(Aggiornamenti.KeyReg, Aggiornamenti.KeySectionSettings, "User", "");
            }
        }
        catch (Exception ex)
        {
            MessageBox.Show(ex.Message);
        }

    }

    public static void showSplash()
    {
        s = new Easy_HVSR.Splash();
        s.ShowInTaskbar = false;
        s.TopMost = true;
        s.StartPosition = FormStartPosition.CenterScreen;
        var user = VbNetSettings.GetSetting(Aggiornamenti.KeyReg, Aggiornamenti.KeySectionSettings, "User", "New user");
        string OtherInfo = "Produced By Vendor \n";
        OtherInfo += "VENDOR-" + Application.ProductName + " " + Application.ProductVersion + "\n";
        s.LabelInfoGen.Text = OtherInfo;
        s.LabelProductName.Text = Application.ProductName;
        s.LabelCode.Text = "ID:" + Aggiornamenti.ProductID.ToString() + "-V:" + Application.ProductVersion;
        s.labelVersionMajor.Text = Application.ProductVersion.Substring(0, 4);
        s.Show();
        // Lets the splash paint before Main continues with blocking startup work.
        Application.DoEvents();
    }

    public static void closeSplash() 
    { 
        if(s != null)
        s.Close(); 
    }

    public static void ApriShell(string target)
    {
        // Null, empty or blank targets are ignored.
        if (string.IsNullOrWhiteSpace(target))
            return;

        try
        {
            // Shell execution lets one call open a program name, a document or a web address. Any
            // failure to start is swallowed.
            Process.Start(new ProcessStartInfo(target) { UseShellExecute = true });
        }
        catch
        {
        }
    }

    public static void initRegistration()
    {
        try
        {
            string CurrentLanguage = Dormeto.Translation.ClassTranslate.Translate().CurrentLanguage;
            // Example: product 'Easy HVSR' with language 'IT' gives a path ending in
            // 'easyhvsr/it/', because spaces are removed and the whole string is lower-cased.
            HelpFile = ("https://help.vendor.example/" + Application.ProductName.Replace(" ", "") + "/" + CurrentLanguage + "/").ToLower();
            ClassRegistrazione.LicenzaGPA_WP = new RenbeRel.Class_WPActivation();
            string productID = Aggiornamenti.ProductID.ToString();
            ClassRegistrazione.LicenzaGPA_WP.Init(ref productID, ref CurrentLanguage, ref ClassRegistrazione.URLPATH, "Trial");
            ClassRegistrazione.LicenzaGPA_WP.keysoft = Aggiornamenti.KeyReg;
            ClassRegistrazione.LicenzaGPA_WP.KeyRegSoft_DTR = 4;
            ClassRegistrazione.LicenzaGPA_WP.version = Application.ProductVersion;

            // Contacts the licence service at URLPATH after Init. Any exception from this setup or
            // check is shown in a message box, and startup continues.
            ClassRegistrazione.LicenzaGPA_WP.CheckUpdates();

            string NameUser = ClassRegistrazione.LicenzaGPA_WP.NameUser;
            var A = ClassRegistrazione.LicenzaGPA_WP.ActivationCode;

        }
        catch (Exception ex)
        {
            MessageBox.Show(ex.Message);
        }

    }

}
