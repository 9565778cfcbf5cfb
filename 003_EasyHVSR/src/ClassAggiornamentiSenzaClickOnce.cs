/*
 * Checks whether a newer program version exists and, if so, shows it in ribbon buttons, a pop-up
 * notice and a warning text, then on request closes the main form and hands the download to an
 * external updater. Start must run first: it fills the localized message table and, only when a
 * web connection is reported, creates the version checker whose Complete event leads to
 * NotificaUpdate. EseguiAggiornamentoGPA_WP is the user-driven step that asks for confirmation,
 * may deactivate the licence and calls AggiornamentoClassico, which picks a download URL and
 * launches Upd.exe. A static helper shows a slide-in notice that closes itself.
 */
using Microsoft.VisualBasic;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Net;
using System.Windows.Forms;
using C1.Win.Ribbon;
using Microsoft.Win32;

public class Class_Aggiornamenti_SenzaClickOnce
{
    /// <summary>
    /// Message table keyed 1 to 20, filled by Start in one language; every later lookup by number
    /// assumes Start has already run.
    /// </summary>
    Dictionary<int, string> testi;
    /// <summary>
    /// Language code given to Start; besides choosing the texts it sets the updater's numeric
    /// language argument ("IT" gives 1, anything else 2).
    /// </summary>
    string language;

    #region Variabili Class
    private Form MdiForm1;
    /// <summary>
    /// Created only by StartAutoAggiornamento; EseguiAggiornamentoGPA_WP does nothing while it is
    /// null or not initialised.
    /// </summary>
    private ClassCheckVersion checkUpd;
    private RibbonButton paneInfoVersione;
    private RibbonButton paneInfoWarning;
    private RibbonButton updateButton;

    private bool ClickOnceTry;
    /// <summary>
    /// When true the confirmation dialog shows "Revision" in place of the old and new version
    /// lines.
    /// </summary>
    private bool Revisione;

    private int _productID;
    private string _keyReg;
    private string _KeySectionSettings;
    /// <summary>
    /// Starts empty and is replaced by NotificaUpdate with the full update message, read through
    /// WarningText.
    /// </summary>
    private string _warningText = "";
    #endregion

    #region Costruttori

    /// <summary>
    /// Only stores the identifiers; a null or empty registry key or settings section throws
    /// ArgumentException, while ProductID accepts any int, zero included. No UI work happens until
    /// Start.
    /// </summary>
    public Class_Aggiornamenti_SenzaClickOnce(string KeyReg, string KeySectionSettings, int ProductID)
    {
        if (string.IsNullOrEmpty(KeyReg))
        {
            throw new ArgumentException("'KeyReg' cannot be null or empty.", nameof(KeyReg));
        }

        if (string.IsNullOrEmpty(KeySectionSettings))
        {
            throw new ArgumentException("'KeySectionSettings' cannot be null or empty.", nameof(KeySectionSettings));
        }
        _keyReg = KeyReg;
        _KeySectionSettings = KeySectionSettings;
        _productID = ProductID;

    }

    #endregion
    #region "Proprieta"
    public int ProductID
    {
        get { return _productID; }
    }

    public string KeyReg
    {
        get { return _keyReg; }
    }

    public string KeySectionSettings
    {
        get { return _KeySectionSettings; }
    }
    public string WarningText
    {
        get { return _warningText; }
    }
    #endregion

    #region Metodi

    /// <summary>
    /// All three buttons and the form are required, but language may be null and then selects
    /// English. Fields and texts are set before the connection test because the update check can
    /// call back into NotificaUpdate, which uses them. The version pane is filled whether or not a
    /// connection was found.
    /// </summary>
    internal void Start(RibbonButton paneInfoVersione, RibbonButton paneInfoWarning, RibbonButton updateButton, string language, Form MdiForm1)
    {
        if (paneInfoVersione == null)
        {
            throw new System.ArgumentNullException("paneInfoVersione");
        }

        if (paneInfoWarning == null)
        {
            throw new System.ArgumentNullException("paneInfoWarning");
        }
        if (updateButton == null)
        {
            throw new System.ArgumentNullException("updateButton");
        }

        if (MdiForm1 == null)
        {
            throw new System.ArgumentNullException("MdiForm1");
        }
        this.paneInfoVersione = paneInfoVersione;
        this.paneInfoWarning = paneInfoWarning;
        this.updateButton = updateButton;

        this.language = language;

        this.MdiForm1 = MdiForm1;

        testi = new Dictionary<int, string>();

        // Matching is exact and case-sensitive, so "it" or null fall to the English default. Each
        // branch adds the same keys 1 to 20, so lookups elsewhere find a text in every language.
        switch (language)
        {
            case "IT":
                testi.Add(1, "E' disponibile una nuova versione del software.");
                testi.Add(2, "Per eseguire l'aggiornamento è necessario rinnovare la licenza.");
                testi.Add(3, "Aggiorna adesso");
                testi.Add(4, "Connessione ad internet assente.");
                testi.Add(5, "Vuoi effettuare l'aggiornamento ora?");
                testi.Add(6, "Per eseguire l'aggiornamento non è necessario rinnovare la licenza.");
                testi.Add(7, "Impossibile installare l'applicazione:");
                testi.Add(8, "L'URL del manifesto di distribuzione non è valido.");
                testi.Add(9, "Questo programma richiede Windows XP o versioni successive.");
                testi.Add(10, "Impossibile scaricare il manifest.");
                testi.Add(11, "Si è verificato un errore durante la verifica dell'applicazione.");
                testi.Add(12, "Impossibile avviare il download dell'applicazione.");
                testi.Add(13, "Impossibile scaricare e installare l'applicazione.");
                testi.Add(14, "Applicazione installata!");
                testi.Add(15, "Clicca qui per eseguire l'aggiornamento.");
                testi.Add(16, "Download iniziato.");
                testi.Add(17, "Il programma sarà terminato: SALVARE le modifiche prima di procedere. Al termine del download sarà visualizzato un messaggio e sarà possibile avviare la nuova versione del software.");
                testi.Add(18, "Non è stato possibile disattivare automaticamente la licenza del software.");
                testi.Add(19, "Si tratta di un aggiornamento importante che richiede l'attivazione di una licenza. Procedendo, la licenza della versione corrente verrà disattivata in modo da per poterla utilizzare nella nuova versione.");
                testi.Add(20, "Si è verificato un errore imprevisto. Contattare il servizio di assistenza.");
                break;
            case "ES":
                testi.Add(1, "Hay una nueva versión disponible del software.");
                testi.Add(2, "Para poder actualizar es necesario renovar la licencia.");
                testi.Add(3, "Actualizar");
                testi.Add(4, "Sin conexión a internet.");
                testi.Add(5, "¿Quieres actualizar ahora?");
                testi.Add(6, "No es necesario renovar la licencia para actualizar.");
                testi.Add(7, "No se puede instalar la aplicación:");
                testi.Add(8, "La URL del manifiesto de implementación no es válida.");
                testi.Add(9, "Este programa requiere Windows XP o superior.");
                testi.Add(10, "No se pudo descargar el manifiesto.");
                testi.Add(11, "Ocurrió un error al verificar la aplicación.");
                testi.Add(12, "No se puede iniciar la descarga de la aplicación.");
                testi.Add(13, "No se pudo descargar e instalar la aplicación.");
                testi.Add(14, "¡Aplicación instalada!");
                testi.Add(15, "Haga clic aquí para actualizar.");
                testi.Add(16, "Descarga iniciada.");
                testi.Add(17, "El programa habrá finalizado: GUARDE los cambios antes de continuar. Cuando se complete la descarga, se mostrará un mensaje y se podrá iniciar la nueva versión del software.");
                testi.Add(18, "La licencia de software no se pudo desactivar automáticamente.");
                testi.Add(19, "Se trata de una actualización importante que requiere la activación de una licencia. Al continuar, la licencia de la versión actual se desactivará para poder utilizarla en la nueva versión.");
                testi.Add(20, "Se ha producido un error inesperado. Póngase en contacto con el servicio de asistencia.");
                break;
            case "RO":
                testi.Add(1, "Este diponibila o noua versiune a programului.");
                testi.Add(2, "Pentru a face upgrade trebuie sa reînnoiti licenta.");
                testi.Add(3, "Actualizeaza acum");
                testi.Add(4, "Lipsa conexiune internet.");
                testi.Add(5, "Doriti sa faceti upgrade acum?");
                testi.Add(6, "Nu este necesar sa reinnoiti licenta pentru a face upgrade.");
                testi.Add(7, "Nu se poate instala aplicatia:");
                testi.Add(8, "Adresa URL a manifestului de implementare nu este valida.");
                testi.Add(9, "Acest program necesita Windows XP sau o versiune ulterioara.");
                testi.Add(10, "Nu s-a putut descărca manifestul.");
                testi.Add(11, "A aparut o eroare la verificarea aplicatiei.");
                testi.Add(12, "Nu se poate initia descărcarea aplicatiei.");
                testi.Add(13, "Nu s-a putut descarca si instala aplicatia.");
                testi.Add(14, "Aplicatie instalata!");
                testi.Add(15, "Faceti clic aici pentru a face upgrade.");
                testi.Add(16, "Descarcarea a început.");
                testi.Add(17, "Software se va termina: SALVATI modificarile inainte de a continua. Cand descarcarea este finalizata, va fi afisat un mesaj si noua versiune de software poate fi lansata.");
                testi.Add(18, "Licenta software nu a putut fi dezactivata automat.");
                testi.Add(19, "Este este o actualizare importantă care necesită activarea unui licență. Prin procedare, licența versiunii curente va fi dezactivată astfel încât să poată fi utilizată în noua versiune.");
                testi.Add(20, "A apărut o eroare neprevăzută. Vă rugăm să contactați serviciul de asistență.");
                break;
            default:
                testi.Add(1, "A new version of the software is available.");
                testi.Add(2, "To upgrade the software you need to renew your license.");
                testi.Add(3, "Update now");
                testi.Add(4, "Internet connection not present.");
                testi.Add(5, "Do you want to upgrade now?");
                testi.Add(6, "It is not necessary to renew the license to upgrade.");
                testi.Add(7, "Cannot install the application:");
                testi.Add(8, "The deployment manifest URL is not valid.");
                testi.Add(9, "This program requires Windows XP or higher.");
                testi.Add(10, "Could not download manifest.");
                testi.Add(11, "An error occurred while verifying the application.");
                testi.Add(12, "Cannot initiate download of application.");
                testi.Add(13, "Could not download and install application.");
                testi.Add(14, "Application installed!");
                testi.Add(15, "Click here to update.");
                testi.Add(16, "Download started.");
                testi.Add(17, "The software will be terminated: SAVE all changes before proceeding. When the download is complete, a message will be displayed and the new software version can be launched.");
                testi.Add(18, "The software license could not be deactivated automatically.");
                testi.Add(19, "This is an important update that requires activation of a license. By proceeding, the license of the current version will be deactivated in order to use it in the new version.");
                testi.Add(20, "An unexpected error occurred. Please contact customer support.");
                break;
        }

        // The connection test fills this by reference; without a connection no version check
        // starts and the warning pane and update button keep their previous state.
        string IPconnect = "";
        if (ClassRegistrazione.LicenzaGPA_WP.IsWebConnected(ref IPconnect))
        {
            StartAutoAggiornamento();
        }

        // Name, version and licence email joined by spaces and upper-cased, e.g. a product "App"
        // at version 2.1.0 gives "APP 2.1.0 " followed by the email in capitals.
        paneInfoVersione.Text = (Application.ProductName + " " + Application.ProductVersion + " " + ClassRegistrazione.LicenzaGPA_WP.Email).ToUpper();
    }

    /// <summary>
    /// The licence object is passed by reference together with the running version; the handler is
    /// attached before the asynchronous check starts so the Complete event cannot be missed.
    /// </summary>
    private void StartAutoAggiornamento()
    {
        checkUpd = new ClassCheckVersion(ref ClassRegistrazione.LicenzaGPA_WP, Application.ProductVersion);
        checkUpd.Complete += new ClassCheckVersion.CompleteEventHandler(check_complete);
        checkUpd.CheckAsyncUpdates();
    }

    /// <summary>
    /// Only a result with Aggiornabile true leads to the notification; otherwise nothing changes.
    /// </summary>
    void check_complete(object sender, CheckVersionEventArgs e)
    {
        if (e.Aggiornabile == true)
        {
            NotificaUpdate();
        }
    }

    /// <summary>
    /// Returns a manager for the first embedded resource whose name ends with
    /// ".Properties.Resources.resources", ignoring case. ResourceManager expects the base name, so
    /// ".resources" is cut off: "Foo.Properties.Resources.resources" becomes
    /// "Foo.Properties.Resources". Returns null when no such resource exists, and the caller then
    /// keeps the current images.
    /// </summary>
    private static System.Resources.ResourceManager GetProjectResourceManager(System.Reflection.Assembly assembly)
    {
        foreach (string name in assembly.GetManifestResourceNames())
        {
            if (name.EndsWith(".Properties.Resources.resources", StringComparison.OrdinalIgnoreCase))
            {
                return new System.Resources.ResourceManager(name.Substring(0, name.Length - ".resources".Length), assembly);
            }
        }
        return null;
    }

    /// <summary>
    /// Updates the warning pane, the update button, the pop-up notice and WarningText in that
    /// order. The outer catch means an exception in any step silently skips the steps after it,
    /// while the inner catches let image, tooltip and title failures pass without stopping the
    /// rest.
    /// </summary>
    private void NotificaUpdate()
    {
        try
        {
            paneInfoWarning.Text = ("Update available " + ClassRegistrazione.LicenzaGPA_WP.UpdateVersion).ToUpper();
            paneInfoWarning.Visible = true;

            #region immagini assegna
            try
            {
                var rm = GetProjectResourceManager(GetType().Assembly);
                if (rm != null)
                {
                    Image image1 = (Image)rm.GetObject("aggiornamentoDisponibile");
                    Image image2 = (Image)rm.GetObject("aggiornamentoNegato");
                    // The "available" image is used when the licence allows updating, the "denied"
                    // image otherwise.
                    paneInfoWarning.SmallImage = ClassRegistrazione.LicenzaGPA_WP.UserCanUpdate ? image1 : image2;
                }
            }
            catch (Exception ex)
            {
            }
            #endregion

            // Three fixed English lines with the new version in the middle; the same upper-cased
            // text is used both as tooltip and as button label.
            string toolTip = "Update available." + Environment.NewLine
                + ClassRegistrazione.LicenzaGPA_WP.UpdateVersion + Environment.NewLine
                + "Click here for upgrade.";
            try { updateButton.ToolTip = toolTip.ToUpper(); }
            catch (Exception ex)
            {
            }
            updateButton.Enabled = true;
            updateButton.Text = toolTip.ToUpper();

            // Reads the assembly title; an assembly without that attribute makes attributes[0]
            // throw, which the catch absorbs so the notice below still appears.
            try
            {
                // Access the AssemblyTitle attribute at run time
                System.Reflection.Assembly assembly = System.Reflection.Assembly.GetExecutingAssembly();
                object[] attributes = assembly.GetCustomAttributes(typeof(System.Reflection.AssemblyTitleAttribute), false);
                System.Reflection.AssemblyTitleAttribute titleAttribute = (System.Reflection.AssemblyTitleAttribute)attributes[0];
                string title = titleAttribute.Title;
            }
            catch (Exception ex)
            {
            }
            // Shown before the message is built, so the notice appears even if building
            // WarningText fails.
            DormetoNotification.Notifica(testi[1]);
            string messageForm = testi[1] + Environment.NewLine
                + "Old version: " + ClassRegistrazione.LicenzaGPA_WP.version + Environment.NewLine
                + "New version: " + ClassRegistrazione.LicenzaGPA_WP.UpdateVersion + Environment.NewLine;
            // A licence that allows updating adds text 6; otherwise text 2 and the expiry date for
            // the user are appended.
            if (ClassRegistrazione.LicenzaGPA_WP.UserCanUpdate == true)
            {
                messageForm += testi[6];
            }
            else
            {
                messageForm += testi[2] + Environment.NewLine
                + "Update expire: " + ClassRegistrazione.LicenzaGPA_WP.ExpirationForuser;
            }
            _warningText = messageForm;
        }
        catch (Exception ex)
        {
        }
    }

    /// <summary>
    /// Checks run in a fixed order: checker ready, update available, licence allows it; each
    /// failing check ends the method, the last two after a message. The form closes only after a
    /// Yes answer and, for a major update, after a successful licence deactivation, so a No or a
    /// failed deactivation leaves the program running unchanged.
    /// </summary>
    public void EseguiAggiornamentoGPA_WP()
    {
        if (checkUpd == null || !checkUpd.IsInizialized)
        {
            return;
        }
        if (!ClassRegistrazione.LicenzaGPA_WP.UpdateAvailable)
        {
            MessageBox.Show("No updates available", null, MessageBoxButtons.OK, MessageBoxIcon.Information);
            return;
        }
        if (!ClassRegistrazione.LicenzaGPA_WP.UserCanUpdate)
        {
            MessageBox.Show(testi[2], null, MessageBoxButtons.OK, MessageBoxIcon.Information);
            return;
        }
        string messageForm = testi[1] + Environment.NewLine + Environment.NewLine;
        if (Revisione == true)
        {
            messageForm += "Revision" + Environment.NewLine;
        }
        else
        {
            messageForm += "Old version: " + ClassRegistrazione.LicenzaGPA_WP.version + Environment.NewLine
                        + "New version: " + ClassRegistrazione.LicenzaGPA_WP.UpdateVersion + Environment.NewLine;
        }
        messageForm += Environment.NewLine;

        bool majorUpdate;

        // CheckMajorUpdate throws when a version has fewer than two parts or a part is not
        // numeric; that shows text 20 and stops before any question is asked.
        try
        {
            majorUpdate = CheckMajorUpdate(ClassRegistrazione.LicenzaGPA_WP.UpdateVersion, ClassRegistrazione.LicenzaGPA_WP.version);
            if (majorUpdate)
            {
                messageForm += testi[19] + Environment.NewLine;
            }
        }
        catch (Exception exc)
        {
            MessageBox.Show(testi[20], System.Reflection.Assembly.GetExecutingAssembly().FullName, MessageBoxButtons.OK, MessageBoxIcon.Error);
            return;
        }
        // Texts 5 and 17 ask for confirmation and warn that the program will end, so the user can
        // save first.
        messageForm += testi[5] + " " + testi[17];
        DialogResult dialogResult = MessageBox.Show(messageForm,  null, MessageBoxButtons.YesNo, MessageBoxIcon.Question);
        if (dialogResult == DialogResult.Yes)
        {
            // DeActivate is called only for a major update because of short-circuit evaluation; a
            // minor update never touches the licence.
            if (majorUpdate && !ClassRegistrazione.LicenzaGPA_WP.DeActivate())
            {
                MessageBox.Show(testi[18], System.Reflection.Assembly.GetExecutingAssembly().FullName, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            AggiornamentoClassico();
        }
    }

    private bool CheckMajorUpdate(string newVersion, string oldVersion)
    {
        string[] newNumbers = newVersion.Split('.');
        string[] oldNumbers = oldVersion.Split('.');
        if (ValR(newNumbers[0]) > ValR(oldNumbers[0])
            || ValR(newNumbers[1]) > ValR(oldNumbers[1])
            || ((newNumbers.Length > 2 && oldNumbers.Length > 2) && ValR(newNumbers[2]) > ValR(oldNumbers[2])))
            return true;
        return false;
    }

    /// <summary>
    /// Turns a comma into a dot and parses with the invariant culture, so "3" gives 3.0 on any
    /// machine locale; an empty or non-numeric part throws FormatException.
    /// </summary>
    private static Double ValR(string number)
    {
        return Convert.ToDouble(number.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture);
    }
    /// <summary>
    /// Returns true only when a request can be created and a response obtained; an invalid URL, an
    /// HTTP error status or a timeout all surface as exceptions and give false. The response is
    /// closed at once to release the connection.
    /// </summary>
    private bool CheckAddress(string URL)
    {
        try
        {
            WebRequest request = WebRequest.Create(URL);
            request.GetResponse().Close();
        }
        catch (Exception exc)
        {
            return false;
        }
        return true;
    }

    /// <summary>
    /// Launches Upd.exe from the program folder with one argument made of the running executable
    /// path, the download URL and the language number joined by '|', e.g. "&lt;exe
    /// path&gt;|&lt;url&gt;|2" for Spanish. Without Upd.exe only an error box is shown, and by then
    /// the main form has already been closed.
    /// </summary>
    private void StartUpdate(string UrlDownload)
    {
        int lang;
        if (language == "IT")
            lang = 1;
        else
            lang = 2;

        var Uppath = Application.StartupPath + "\\Upd.exe";

        if (File.Exists(Uppath))
        {
            string arg = Application.ExecutablePath + "|" + UrlDownload + "|" + lang;
            Process.Start(Uppath, arg);
        }
        else
        {
            MessageBox.Show(testi[7] + "Error: Upd.exe not found.", null, MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
    }

    /// <summary>
    /// Starts from the licence's executable URL. For a minor update it tries a zip in an "upd"
    /// subfolder next to the executable and keeps the original URL if that address does not answer.
    /// The main form is closed before the updater starts.
    /// </summary>
    private void AggiornamentoClassico()
    {
        string urlFilePath = ClassRegistrazione.LicenzaGPA_WP.UpdateLinkExe;
        if (ClassRegistrazione.LicenzaGPA_WP.UpdateMinor)
        {
            #region Aggiornamento precaricato
            // InStrRev gives the 1-based position of the last '/': for ".../dl/App.exe" the file
            // name after it is "App.exe", which becomes "App.zip", and the part before the slash
            // plus "/upd/" gives ".../dl/upd/App.zip". Replace is case-sensitive and changes every
            // "exe" in the file name, not only the extension.
            int i = Strings.InStrRev(urlFilePath, "/", -1, CompareMethod.Binary);
            string fileZip = Strings.Replace(Strings.Mid(urlFilePath, i + 1, Strings.Len(urlFilePath)), "exe", "zip", 1, -1, CompareMethod.Binary);
            string zipPath = Strings.Mid(urlFilePath, 1, i - 1) + "/upd/" + fileZip;
            if (CheckAddress(zipPath))
            {
                urlFilePath = zipPath;
            }
            #endregion
        }
        MdiForm1.Close();
        StartUpdate(urlFilePath);
    }


    #endregion
}



/// <summary>
/// Shows a small pop-up notice that slides in at the bottom right and closes itself.
/// </summary>
public static class DormetoNotification
{
    /// <summary>
    /// Must be called on a UI thread, since Show creates the window handle that the timing thread
    /// later uses through Invoke. The window starts with zero width and grows 40 pixels every 5 ms:
    /// for a width of 500 the steps are 0, 40 up to 480, so it ends 480 wide. After 5 seconds the
    /// thread closes it.
    /// </summary>
    public static void Notifica(string testo)
    {
        System.Media.SystemSounds.Exclamation.Play();
        CustomNotification cn = new(testo);
        // The window is shown and changed on the caller's (UI) thread; the thread below only
        // times the slide-in and the 5 s display (Windows Forms and its drawing are not safe
        // from a second thread: under Mono that corrupts the native heap).
        int swidth = cn.Width;
        // sx is the right edge of the final position; keeping left = sx - width at every step
        // holds that edge fixed while the window grows to the left.
        int sx = cn.Location.X + swidth;
        cn.Location = new Point(sx, cn.Location.Y);
        cn.Width = 0;
        cn.Show();
        cn.TopMost = true;
        var thread1 = new System.Threading.Thread(() =>
        {
            try
            {
                int step = 40;
                for (int i = 0; i < swidth; i += step)
                {
                    System.Threading.Thread.Sleep(5);
                    int w = Math.Min(i, swidth);
                    cn.Invoke(new MethodInvoker(() =>
                    {
                        cn.Width = w;
                        cn.Location = new Point(sx - cn.Width, cn.Location.Y);
                    }));
                }
                System.Threading.Thread.Sleep(5000);
                cn.Invoke(new MethodInvoker(cn.Close));
            }
            catch (Exception)
            {
                // The window was closed meanwhile (e.g. the program is ending).
            }
        });
        // Marked as background so a pending notice cannot keep the process alive when the program
        // exits.
        thread1.IsBackground = true;
        thread1.Start();
    }

    /// <summary>
    /// Borderless 500 by 100 window in a two-row table: a 30-pixel coloured header and the message
    /// filling the rest. Clicking either label closes it early, after which the timing thread's
    /// Invoke fails and its catch ends the thread.
    /// </summary>
    public class CustomNotification : Form
    {
        public CustomNotification(string testo)
        {
            Font = new Font("Segoe UI", 9);
            this.Size = new Size(500, 100);
            this.StartPosition = FormStartPosition.Manual;
            this.FormBorderStyle = FormBorderStyle.None;
            DoubleBuffered = true;
            int x = Screen.PrimaryScreen.WorkingArea.Width;
            int y = Screen.PrimaryScreen.WorkingArea.Height;
            // Bottom-right of the primary working area, 50 pixels above its bottom: a 1920 by 1040
            // working area gives (1420, 890).
            this.Location = new Point(x - this.Width, y - this.Height - 50);
            TableLayoutPanel mainPanel = new();
            // The panel keeps at least the full form size while the form is narrowed during
            // slide-in, so the content is clipped instead of reflowed.
            mainPanel.MinimumSize = Size;
            mainPanel.ColumnCount = 1;
            mainPanel.RowCount = 2;
            mainPanel.RowStyles.Clear();
            mainPanel.RowStyles.Add(new RowStyle(SizeType.Absolute, 30));
            mainPanel.RowStyles.Add(new RowStyle(SizeType.Percent, 100));
            mainPanel.Margin = new Padding(0);
            mainPanel.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single;

            Label label2 = new();
            label2.Text = "DormeTo";
            label2.BackColor = Color.CornflowerBlue;
            label2.ForeColor = Color.White;
            label2.TextAlign = ContentAlignment.MiddleLeft;
            label2.Padding = new Padding(5);
            label2.Margin = new Padding(0);
            mainPanel.Controls.Add(label2, 0, 0);
            label2.Dock = DockStyle.Fill;

            Label label1 = new();
            label1.Text = testo;
            label1.Padding = new Padding(10);
            label1.TextAlign = ContentAlignment.MiddleLeft;
            mainPanel.Controls.Add(label1, 0, 1);
            label1.Dock = DockStyle.Fill;

            Controls.Add(mainPanel);
            mainPanel.Dock = DockStyle.Fill;

            label2.Click += ClickAction;
            label1.Click += ClickAction;
        }

        private void ClickAction(object sender, EventArgs e)
        {
            Close();
        }
    }
}
