/*
 * Runs the update check from the UI. It has the license object check for updates on a background
 * thread, then turns the result into a localized message: check failed, a downloadable newer
 * version, a newer release this license cannot download, or up to date. For a downloadable version
 * it asks the user and deactivates the license first when the first three version segments change.
 * It then either opens a non-installer link in the browser or, through RunUpdateAsync, stages the
 * files under a progress form, hands off to upd.exe and exits. Failures end in message boxes
 * instead of propagating to the caller.
 */
using System;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;

using RenbeRel;

using Dormeto.Updater;

namespace Easy_HVSR.Update
{
    /// <summary>
    /// Entry point updater lato legacy. Riusa il servizio licenziamento
    /// (CheckUpdates -> LastCheckResult) per determinare il
    /// versionForUser, poi scarica i file della 3-segmenti e li consegna a
    /// upd.exe per lo swap finale.
    /// </summary>
    public static class UpdaterFlow
    {
        /// <summary>
        /// Awaits without ConfigureAwait(false), so when called on the UI thread every
        /// continuation, message box and form runs back on that thread.
        /// </summary>
        public static async Task CheckAndOfferAsync()
        {
            try
            {
                // Without a license object there is nothing to query, so the method returns
                // without any message.
                var lic = ClassRegistrazione.LicenzaGPA_WP;
                if (lic == null)
                    return;

                string lang = CurrentLanguage();
                string title = UpdaterStrings.Tr("title", lang);

                // Spinner durante la richiesta di check (chiamata sincrona
                // nel Class_WPActivation, non asincrona).
                var oldCursor = Cursor.Current;
                // The wait cursor covers only the background check; the finally restores the
                // previous cursor even if CheckUpdates throws.
                Cursor.Current = Cursors.WaitCursor;
                try
                {
                    // CheckUpdates is synchronous, so it runs on a pool thread to keep the window
                    // responsive; its exceptions are swallowed and the outcome is judged only from
                    // LastCheckResult.
                    await Task.Run(() => lic.CheckUpdates());
                }
                catch { /* lascia LastCheckResult come lo trova */ }
                finally
                {
                    Cursor.Current = oldCursor;
                }

                // LastCheckResult: "error" = errore,
                // "" (vuoto) = la richiesta non e' riuscita / nessun risultato.
                // Finche' il check non e' valido non si puo' concludere nulla ->
                // messaggio esplicito, niente download.
                string checkResult = "success";
                // If reading LastCheckResult throws, the value counts as success and the flow goes
                // on to the version comparison.
                try { checkResult = lic.LastCheckResult; } catch { checkResult = "success"; }

                // Null or empty means no usable reply: the user sees the server-unreachable text
                // and nothing is downloaded.
                if (string.IsNullOrEmpty(checkResult))
                {
                    MessageBox.Show(MsgCheckUnavailable(lang), title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }
                // The literal error, in any letter case, stops with the license/support text.
                if (string.Equals(checkResult, "error", StringComparison.OrdinalIgnoreCase))
                {
                    MessageBox.Show(MsgCheckError(lang), title, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }

                // UpdateVersion         : versione globale pubblicata.
                // UpdateVersionForUser  : versione che l'utente puo' scaricare.
                string latestVersion = lic.UpdateVersion;
                string availVersion = lic.UpdateVersionForUser;
                string clientVersion = lic.version;

                // The installed version is the license's version string, or the executable's file
                // version when that is blank; the manifest base URL comes from the download link.
                var updater = new EasyHvsrUpdater(
                    DeriveBaseUrl(lic),
                    string.IsNullOrWhiteSpace(clientVersion) ? EasyHvsrUpdater.DetectCurrentVersion() : clientVersion,
                    EasyHvsrUpdater.DetectInstallDir());

                bool hasPushNewer = lic.UpdateAvailable
                                    && !string.IsNullOrWhiteSpace(latestVersion) && updater.IsNewer(latestVersion);
                // hasUserNewer confrontato con l'installata: UpdateVersionForUser
                // puo' essere una versione che l'utente ha gia' sul PC.
                bool hasUserNewer = !string.IsNullOrWhiteSpace(availVersion) && updater.IsNewer(availVersion);

                // PRIORITA' allo scaricabile, NON al push: se l'utente puo'
                // scaricare una versione, glielo si dice SEMPRE, anche se la
                // release globale e' piu' avanti. Il push fa da fallback
                // informativo SOLO quando non c'e' niente da scaricare.
                if (hasUserNewer)
                {
                    bool majorUpdate = updater.IsMajorUpdate(availVersion);

                    // prompt_main receives the offered version as {0} and the installed one as
                    // {1}; the major warning goes before the closing question only when needed.
                    string prompt = string.Format(UpdaterStrings.Tr("prompt_main", lang), availVersion, updater.CurrentVersion)
                                    + Environment.NewLine + Environment.NewLine;
                    if (majorUpdate)
                        prompt += UpdaterStrings.Tr("prompt_major_warning", lang) + Environment.NewLine + Environment.NewLine;
                    prompt += UpdaterStrings.Tr("prompt_question", lang);

                    var answer = MessageBox.Show(prompt, title,
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1);
                    if (answer != DialogResult.Yes)
                        return;

                    // Deactivation runs after the user says Yes but before any download; a false
                    // result or an exception aborts the update with an error message.
                    if (majorUpdate)
                    {
                        try
                        {
                            if (!lic.DeActivate())
                            {
                                MessageBox.Show(
                                    UpdaterStrings.Tr("deactivate_fail", lang),
                                    title, MessageBoxButtons.OK, MessageBoxIcon.Error);
                                return;
                            }
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show(
                                string.Format(UpdaterStrings.Tr("deactivate_error", lang), ex.Message),
                                title, MessageBoxButtons.OK, MessageBoxIcon.Error);
                            return;
                        }
                    }

                    // Se il link restituito non punta a un installer
                    // (.exe/.msi/.zip) lo si apre nel browser; altrimenti si
                    // scaricano i file in staging e si passa a upd.exe.
                    string setupUrl = lic.UpdateLinkExe;
                    // Only a link ending in .exe, .msi or .zip leads to the staged download; any
                    // other link opens in the browser, and an empty link ends here with nothing
                    // opened.
                    if (!IsManifestInstaller(setupUrl))
                    {
                        OpenInBrowser(setupUrl);
                        return;
                    }

                    string targetVersionThreeSeg = EasyHvsrUpdater.ThreeSegmentOf(availVersion);
                    // RunUpdateAsync shows its own failures, so they do not reach the outer catch.
                    await RunUpdateAsync(updater, targetVersionThreeSeg);
                    return;
                }

                // Upgrade globale senza versione scaricabile per l'utente:
                // la release push e' piu' nuova -> messaggio di rinnovo.
                if (hasPushNewer)
                {
                    // Reached only when nothing newer is downloadable but the published release is
                    // newer, so the user gets a renewal message and no download.
                    MessageBox.Show(MsgRenewal(lang, latestVersion, availVersion, lic), title,
                        MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }

                // Niente da fare: utente sull'ultima versione.
                MessageBox.Show(MsgUpToDate(lang, updater.CurrentVersion), title,
                    MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception ex)
            {
                // Showing the error box is wrapped too, so a failure while reporting cannot escape
                // this async method.
                try
                {
                    var lang = CurrentLanguage();
                    MessageBox.Show(
                        UpdaterStrings.Tr("update_failed", lang) + Environment.NewLine + Environment.NewLine + ex.Message,
                        UpdaterStrings.Tr("title", lang),
                        MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                catch { /* nonessenziale */ }
            }
        }

        /// <summary>
        /// Shows the progress form, stages the target version using the form's cancellation token,
        /// then hands off to upd.exe and exits. Cancellation, a required full reinstall or any
        /// other error leaves the program running.
        /// </summary>
        public static async Task RunUpdateAsync(EasyHvsrUpdater updater, string targetVersionThreeSeg)
        {
            var form = new Form_UpdateProgress();
            form.Show();
            // DoEvents lets the new form paint before the first await.
            Application.DoEvents();

            try
            {
                // A Progress created here captures the UI context, so ReportProgress callbacks are
                // posted back to the UI thread.
                var progress = new Progress<DownloadProgress>(form.ReportProgress);
                string stagingDir = await updater.DownloadAndStageAsync(targetVersionThreeSeg, progress, form.CancellationToken);

                form.MarkComplete();
                // The short pause keeps the completed state visible before the updater starts and
                // the app exits.
                await Task.Delay(800);

                // HandoffToUpdater throws if upd.exe is missing from the install folder; that
                // lands in the generic catch and the app keeps running.
                updater.HandoffToUpdater(targetVersionThreeSeg, stagingDir, Application.ExecutablePath);
                Application.Exit();
            }
            catch (OperationCanceledException)
            {
                // Annullato dall'utente: il programma resta attivo.
                return;
            }
            catch (SetupReinstallRequiredException semEx)
            {
                // The manifest asked for a full setup: the message adds the setup URL when there
                // is one, or the no-URL text otherwise.
                var lang = CurrentLanguage();
                string msg = UpdaterStrings.Tr("setup_required", lang) + Environment.NewLine + Environment.NewLine;
                if (string.IsNullOrWhiteSpace(semEx.SetupUrl))
                    msg += UpdaterStrings.Tr("setup_url_empty", lang);
                else
                    msg += string.Format(UpdaterStrings.Tr("setup_url", lang), semEx.SetupUrl);
                MessageBox.Show(msg, UpdaterStrings.Tr("title", lang), MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception ex)
            {
                var lang = CurrentLanguage();
                MessageBox.Show(
                    UpdaterStrings.Tr("update_failed", lang) + Environment.NewLine + Environment.NewLine + ex.Message,
                    UpdaterStrings.Tr("title", lang),
                    MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                // The form is closed on every path, including after Application.Exit has been
                // requested.
                if (!form.IsDisposed)
                    form.Close();
            }
        }

        /// <summary>
        /// Cancella i backup della versione precedente (best effort).
        /// </summary>
        public static void CleanupPreviousBackups()
        {
            EasyHvsrUpdater.CleanupPreviousBackups();
        }

        /// <summary>
        /// Any failure of the translation service falls back to English.
        /// </summary>
        private static string CurrentLanguage()
        {
            try
            {
                var t = Dormeto.Translation.ClassTranslate.Translate();
                return t.CurrentLanguage;
            }
            catch
            {
                return "EN";
            }
        }

        // ----------------------------------------------------------------
        // Messaggi orientati all'utente per i rami del check.
        // Nessuna informazione tecnica sul controllo: solo lo stato utile.
        // ----------------------------------------------------------------

        private static string MsgCheckUnavailable(string lang)
        {
            // Languages match by uppercase prefix, so it or it-IT select Italian, while null and
            // unknown codes get English; the other message builders use the same rule.
            string code = (lang ?? "EN").ToUpper();
            if (code.StartsWith("IT"))
                return "Impossibile verificare gli aggiornamenti: server non raggiungibile. Riprova piu' tardi.";
            if (code.StartsWith("ES"))
                return "No se han podido comprobar las actualizaciones: servidor no disponible. Inténtalo más tarde.";
            if (code.StartsWith("RO"))
                return "Nu se pot verifica actualizarile: server indisponibil. Incercati mai tarziu.";
            return "Unable to check for updates: server unreachable. Please try again later.";
        }

        private static string MsgCheckError(string lang)
        {
            string code = (lang ?? "EN").ToUpper();
            if (code.StartsWith("IT"))
                return "Errore nella verifica degli aggiornamenti. Controlla la licenza o contatta l'assistenza.";
            if (code.StartsWith("ES"))
                return "Error al comprobar las actualizaciones. Verifica la licencia o contacta con soporte.";
            if (code.StartsWith("RO"))
                return "Eroare la verificarea actualizarilor. Verificati licenta sau contactati asistenta.";
            return "Error checking for updates. Please verify your license or contact support.";
        }

        private static bool IsManifestInstaller(string url)
        {
            if (string.IsNullOrWhiteSpace(url)) return false;
            string trimmed = url.Trim().ToLowerInvariant();
            // The check trims and lowercases first, so " Setup.MSI " counts as an installer.
            return trimmed.EndsWith(".exe") || trimmed.EndsWith(".msi") || trimmed.EndsWith(".zip");
        }

        /// <summary>
        /// Opens the link with the shell's default handler; blank links and launch failures are
        /// ignored.
        /// </summary>
        private static void OpenInBrowser(string url)
        {
            if (string.IsNullOrWhiteSpace(url)) return;
            try
            {
                System.Diagnostics.Process.Start(new System.Diagnostics.ProcessStartInfo(url) { UseShellExecute = true });
            }
            catch { /* nonessenziale */ }
        }

        private static string MsgUpToDate(string lang, string ver)
        {
            string code = (lang ?? "EN").ToUpper();
            if (code.StartsWith("IT"))
                return "Nessun aggiornamento disponibile. Versione installata: " + ver + ".";
            if (code.StartsWith("ES"))
                return "No hay actualizaciones disponibles. Versión instalada: " + ver + ".";
            if (code.StartsWith("RO"))
                return "Nicio actualizare disponibilă. Versiune instalată: " + ver + ".";
            return "No update available. Installed version: " + ver + ".";
        }

        /// <summary>
        /// The text depends on whether the license offers any version: with one, it names that
        /// version and the newer release; without, it says downloads are not allowed.
        /// </summary>
        private static string MsgRenewal(string lang, string latestVersion, string availVersion, Class_WPActivation lic)
        {
            string code = (lang ?? "EN").ToUpper();

            // Data scadenza licenza (se disponibile)
            string expDate = "";
            try
            {
                var dt = lic.ExpirationForuser;
                // Expiration dates at or before a fixed early cutoff count as unset and are left
                // out; a date that is used is shown as day/month/year.
                if (dt > new DateTime(2000, 1, 1))
                    expDate = dt.ToString("dd/MM/yyyy");
            }
            catch { /* data non disponibile: testo senza data */ }

            bool hasAvail = !string.IsNullOrWhiteSpace(availVersion);
            if (code.StartsWith("IT"))
            {
                if (hasAvail)
                {
                    string msg = "Sei aggiornato alla versione " + availVersion + ". La versione " + latestVersion + " esiste ma richiede aggiornamenti attivi";
                    if (expDate != "") msg += " (scaduti il " + expDate + ")";
                    return msg + ". Rinnova gli aggiornamenti per accedervi.";
                }
                else
                {
                    string msg = "La tua licenza non consente il download di aggiornamenti";
                    if (expDate != "") msg += " (scaduti il " + expDate + ")";
                    return msg + ". Rinnova o contatta l'assistenza.";
                }
            }
            if (code.StartsWith("ES"))
            {
                if (hasAvail)
                {
                    string msg = "Estás actualizado a la versión " + availVersion + ". La versión " + latestVersion + " existe pero requiere actualizaciones activas";
                    if (expDate != "") msg += " (vencidas el " + expDate + ")";
                    return msg + ". Renueva tus actualizaciones para acceder.";
                }
                else
                {
                    string msg = "Tu licencia no permite descargar actualizaciones";
                    if (expDate != "") msg += " (vencidas el " + expDate + ")";
                    return msg + ". Renueva o contacta con soporte.";
                }
            }
            if (code.StartsWith("RO"))
            {
                if (hasAvail)
                {
                    string msg = "Sunteti la zi cu versiunea " + availVersion + ". Versiunea " + latestVersion + " exista dar necesita actualizari active";
                    if (expDate != "") msg += " (expirate la " + expDate + ")";
                    return msg + ". Reinnoiti actualizarile pentru acces.";
                }
                else
                {
                    string msg = "Licenta nu permite descarcarea actualizarilor";
                    if (expDate != "") msg += " (expirate la " + expDate + ")";
                    return msg + ". Reinnoiti sau contactati asistenta.";
                }
            }
            if (hasAvail)
            {
                string msg = "You are up to date with version " + availVersion + ". Version " + latestVersion + " exists but requires an active update subscription";
                if (expDate != "") msg += " (expired on " + expDate + ")";
                return msg + ". Renew your updates to access it.";
            }
            else
            {
                string msg = "Your license does not allow downloading updates";
                if (expDate != "") msg += " (expired on " + expDate + ")";
                return msg + ". Please renew or contact support.";
            }
        }

        /// <summary>
        /// Deriva la baseUrl del manifest dal link UpdateLinkExe: toglie
        /// l'ultimo segmento e appende "/upd".
        /// Se non riusciamo a derivarlo, usa un fallback hard-coded.
        /// </summary>
        private static string DeriveBaseUrl(Class_WPActivation lic)
        {
            try
            {
                string link = lic.UpdateLinkExe;
                if (!string.IsNullOrWhiteSpace(link))
                {
                    // For a/b/setup.exe the cut at the last slash gives a/b/upd; a link with no
                    // slash, or with a slash only at index 0, uses the fallback.
                    int idx = link.LastIndexOf('/');
                    if (idx > 0)
                        return link.Substring(0, idx) + "/upd";
                }
            }
            catch { /* manteniamo il fallback */ }
            return "https://download.updates.example/2026/upd";
        }
    }
}
