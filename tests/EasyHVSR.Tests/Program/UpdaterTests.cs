/*
 * Drives the updater end to end against an HTTP listener on the loopback address that serves
 * in-memory bytes by URL path and answers 404 for anything not published. A release is a
 * manifest.json listing each file's path, byte size and SHA-256, with the files under files/.
 * DownloadAndStageAsync fetches them into a staging folder, or throws before staging when the
 * manifest asks for a setup reinstall. upd.exe waits for a given process to end, replaces
 * installed files with staged ones, keeps the old ones as backups and removes the staging folder;
 * Swapper.CleanupBackups deletes those backups later.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Security.Cryptography;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using Dormeto.Updater;
using Easy_HVSR.Update;
using Xunit;

namespace EasyHVSR.Tests
{
    public class UpdaterTests : IDisposable
    {
        // A release of its own, so the staging folder is not one a real update uses.
        private const string VERSIONE = "2099.9.9";
        private readonly string cartella = Path.Combine(Path.GetTempPath(), "upd_" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// Keyed by absolute URL path. Pubblica fills it before a download, and the listener's
        /// thread reads it.
        /// </summary>
        private readonly Dictionary<string, byte[]> pubblicati = new Dictionary<string, byte[]>();
        private readonly HttpListener server = new HttpListener();
        private readonly string baseUrl;

        public UpdaterTests()
        {
            Directory.CreateDirectory(cartella);
            // A folder served on this machine, as the update server serves <base>/<product>/<version>/.
            var libero = new System.Net.Sockets.TcpListener(IPAddress.Loopback, 0);
            // Port 0 lets the system pick a free port. The listener is stopped at once so that
            // HttpListener can bind the same port.
            libero.Start();
            int porta = ((IPEndPoint)libero.LocalEndpoint).Port;
            libero.Stop();
            baseUrl = "http://127.0.0.1:" + porta + "/2026/upd";
            // The prefix is the root, so every path reaches the loop. baseUrl adds /2026/upd,
            // which is also the start of each key Pubblica writes.
            server.Prefixes.Add("http://127.0.0.1:" + porta + "/");
            server.Start();
            Task.Run(() =>
            {
                while (server.IsListening)
                {
                    HttpListenerContext c;
                    // GetContext blocks until a request comes. It throws once Dispose closes the
                    // listener, and that ends the loop.
                    try { c = server.GetContext(); } catch { return; }
                    byte[] dati;
                    // On a miss TryGetValue leaves dati null, so a 404 is sent with an empty body.
                    c.Response.StatusCode = pubblicati.TryGetValue(c.Request.Url.AbsolutePath, out dati) ? 200 : 404;
                    if (dati != null) c.Response.OutputStream.Write(dati, 0, dati.Length);
                    c.Response.Close();
                }
            });
        }

        public void Dispose()
        {
            server.Close();
            Directory.Delete(cartella, true);
            // The staging path comes from the updater, not from cartella, so it is removed on its
            // own. This updater is built only to compute that path.
            string staging = new EasyHvsrUpdater(baseUrl, "2026.1.0.0", cartella).StagingPathFor(VERSIONE);
            if (Directory.Exists(staging)) Directory.Delete(staging, true);
        }

        /// <summary>
        /// fileETesti alternates a path under files/ with its text, e.g. "EasyHVSR.exe", "nuovo
        /// programma".
        /// </summary>
        private void Pubblica(string manifest, params string[] fileETesti)
        {
            string rel = "/2026/upd/" + EasyHvsrUpdater.ProductName + "/" + VERSIONE;
            pubblicati[rel + "/manifest.json"] = Encoding.UTF8.GetBytes(manifest);
            for (int i = 0; i < fileETesti.Length; i += 2)
                pubblicati[rel + "/files/" + fileETesti[i]] = Encoding.UTF8.GetBytes(fileETesti[i + 1]);
        }

        private static string Voce(string path, string testo)
        {
            // Size is the UTF-8 byte count and Sha256 the hash as uppercase hex without hyphens;
            // "100;Ciao" gives Size 8.
            byte[] b = Encoding.UTF8.GetBytes(testo);
            string sha;
            using (SHA256 h = SHA256.Create()) sha = BitConverter.ToString(h.ComputeHash(b)).Replace("-", "");
            return "{ \"Path\": \"" + path + "\", \"Size\": " + b.Length + ", \"Sha256\": \"" + sha + "\" }";
        }

        [Fact]
        public async Task ANewerVersionIsStagedFileByFileFromItsManifest()
        {
            Pubblica("{ \"Version\": \"" + VERSIONE + "\", \"Files\": [ " + Voce("EasyHVSR.exe", "nuovo programma") + ", " + Voce("Language/IT.txt", "100;Ciao") + " ] }",
                "EasyHVSR.exe", "nuovo programma", "Language/IT.txt", "100;Ciao");
            var updater = new EasyHvsrUpdater(baseUrl, "2026.1.0.0", cartella);
            // 2099.9.9 is newer than the 2026.1.0.0 the updater is given as installed.
            Assert.True(updater.IsNewer(VERSIONE));
            var visti = new List<DownloadProgress>();

            string staging = await updater.DownloadAndStageAsync(VERSIONE, new SyncProgress(visti), CancellationToken.None);

            // The manifest path Language/IT.txt lands in a Language subfolder of the staging
            // folder.
            Assert.Equal("nuovo programma", File.ReadAllText(Path.Combine(staging, "EasyHVSR.exe")));
            Assert.Equal("100;Ciao", File.ReadAllText(Path.Combine(staging, "Language", "IT.txt")));
            // The last report counts both files and every byte listed in the manifest.
            DownloadProgress ultimo = visti[visti.Count - 1];
            Assert.Equal(2, ultimo.FilesDone);
            Assert.Equal(ultimo.BytesTotal, ultimo.BytesDone);
        }

        [Fact]
        public async Task AReleaseThatNeedsTheSetupStopsBeforeStagingWithTheSetupLink()
        {
            Pubblica("{ \"Version\": \"" + VERSIONE + "\", \"RequiresSetupReinstall\": true, \"SetupUrl\": \"http://127.0.0.1/easyhvsr_setup.exe\", \"Files\": [] }");
            var updater = new EasyHvsrUpdater(baseUrl, "2026.1.0.0", cartella);

            // No progress reporter is passed. The exception carries the manifest's SetupUrl, and
            // no staging folder is left behind.
            var ex = await Assert.ThrowsAsync<SetupReinstallRequiredException>(
                () => updater.DownloadAndStageAsync(VERSIONE, null, CancellationToken.None));

            Assert.Equal("http://127.0.0.1/easyhvsr_setup.exe", ex.SetupUrl);
            Assert.False(Directory.Exists(updater.StagingPathFor(VERSIONE)));
        }

        [Fact]
        public void UpdSwapsTheStagedFilesKeepingBackupsThatTheNextStartRemoves()
        {
            string install = Path.Combine(cartella, "Easy HVSR");
            string staging = Path.Combine(cartella, "staging-" + VERSIONE);
            Directory.CreateDirectory(Path.Combine(install, "Language"));
            Directory.CreateDirectory(Path.Combine(staging, "Language"));
            File.WriteAllText(Path.Combine(install, "EasyHVSR.exe"), "vecchio");
            File.WriteAllText(Path.Combine(install, "Language", "IT.txt"), "vecchio");
            File.WriteAllText(Path.Combine(install, "config.xml"), "utente");
            File.WriteAllText(Path.Combine(staging, "EasyHVSR.exe"), "nuovo");
            File.WriteAllText(Path.Combine(staging, "Language", "IT.txt"), "nuovo");
            string upd = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "upd.exe");
            // The program that hands over: a process that runs until the test closes its input.
            Process programma = Process.Start(new ProcessStartInfo("cat") { UseShellExecute = false, RedirectStandardInput = true });

            var psi = new ProcessStartInfo(upd) { UseShellExecute = false };
            psi.Arguments = "\"--swap-only\" \"--pid=" + programma.Id + "\" \"--install=" + install + "\" \"--staging=" + staging
                + "\" \"--previous-version=2026.1.0\" \"--restart=/bin/true\"";
            Process p = Process.Start(psi);
            // With --swap-only and --pid, upd.exe waits for that process. After 2 s it is still
            // running and the old exe is untouched.
            Assert.False(p.WaitForExit(2000));
            Assert.Equal("vecchio", File.ReadAllText(Path.Combine(install, "EasyHVSR.exe")));
            // Closing cat's input ends cat, which lets upd.exe swap and exit.
            programma.StandardInput.Close();
            Assert.True(p.WaitForExit(30000));

            Assert.Equal(0, p.ExitCode);
            Assert.Equal("nuovo", File.ReadAllText(Path.Combine(install, "EasyHVSR.exe")));
            Assert.Equal("nuovo", File.ReadAllText(Path.Combine(install, "Language", "IT.txt")));
            // Each replaced file keeps its old content under BackupSuffix. config.xml, absent from
            // staging, is left alone.
            Assert.Equal("vecchio", File.ReadAllText(Path.Combine(install, "EasyHVSR.exe" + Swapper.BackupSuffix)));
            Assert.Equal("vecchio", File.ReadAllText(Path.Combine(install, "Language", "IT.txt" + Swapper.BackupSuffix)));
            Assert.False(Directory.Exists(staging));

            // CleanupBackups removes every backup under the install folder, subfolders included,
            // and leaves the current files as they are.
            Swapper.CleanupBackups(install);

            Assert.Empty(Directory.GetFiles(install, "*" + Swapper.BackupSuffix, SearchOption.AllDirectories));
            Assert.Equal("nuovo", File.ReadAllText(Path.Combine(install, "EasyHVSR.exe")));
            Assert.Equal("utente", File.ReadAllText(Path.Combine(install, "config.xml")));
        }

        // Progress<T> posts to the thread pool; this one records each report as it is made.
        private sealed class SyncProgress : IProgress<DownloadProgress>
        {
            private readonly List<DownloadProgress> visti;
            public SyncProgress(List<DownloadProgress> visti) { this.visti = visti; }
            public void Report(DownloadProgress p)
            {
                // A copy is stored so that, if the reporter reuses one instance, earlier entries
                // keep their values.
                visti.Add(new DownloadProgress { CurrentFile = p.CurrentFile, FilesDone = p.FilesDone, FilesTotal = p.FilesTotal, BytesDone = p.BytesDone, BytesTotal = p.BytesTotal });
            }
        }
    }
}
