using System;
using System.Diagnostics;
using System.IO;
using System.Net.Http;
using System.Threading;
using System.Threading.Tasks;

using Dormeto.Updater;

namespace Easy_HVSR.Update
{
    /// <summary>
    /// Facade operativa lato legacy: controllo versioni, download in staging
    /// e consegna a upd.exe.
    /// - CurrentVersion: versione installata, 4 segmenti
    /// - InstallDir: cartella di installazione
    /// </summary>
    public class EasyHvsrUpdater
    {
        public const string ProductName = "easyhvsr";

        public string BaseUrl { get; }
        public string CurrentVersion { get; }
        public string InstallDir { get; }

        /// <summary>
        /// Trailing slashes and separators are trimmed so later joins add exactly one. baseUrl and
        /// installDir must not be null.
        /// </summary>
        public EasyHvsrUpdater(string baseUrl, string currentVersionFourSeg, string installDir)
        {
            BaseUrl = baseUrl.TrimEnd('/');
            CurrentVersion = currentVersionFourSeg;
            InstallDir = installDir.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar);
        }

        /// <summary>versione remota strettamente maggiore della corrente?</summary>
        public bool IsNewer(string remoteVersion)
        {
            if (string.IsNullOrWhiteSpace(remoteVersion)) return false;
            try
            {
                // Missing segments count as 0, so "9.5" parses as 9.5.0.0. A non-numeric segment
                // in either version makes the result false.
                var remote = ParseFour(remoteVersion);
                var local = ParseFour(CurrentVersion);
                for (int i = 0; i < 4; i++)
                {
                    if (remote[i] > local[i]) return true;
                    if (remote[i] < local[i]) return false;
                }
                return false;
            }
            catch { return false; }
        }

        /// <summary>
        /// True se la versione remota appartiene a un ciclo diverso
        /// (primi 3 segmenti cambiati, es. 8.3.26.512 -> 9.5.12.74). In questo
        /// caso il chiamante deve prima disattivare la licenza corrente.
        /// Same 3-segmenti = same ciclo compatibile, upgrade liscio.
        /// </summary>
        public bool IsMajorUpdate(string remoteVersion)
        {
            if (string.IsNullOrWhiteSpace(remoteVersion)) return false;
            try
            {
                // The prefixes are compared as strings, not as numbers.
                return ThreeSegmentOf(remoteVersion) != ThreeSegmentOf(CurrentVersion);
            }
            catch { return false; }
        }

        public static string ThreeSegmentOf(string fourSegment)
        {
            // Null, blank, or input with fewer than three segments is returned unchanged.
            if (string.IsNullOrWhiteSpace(fourSegment)) return fourSegment;
            var parts = fourSegment.Split('.');
            if (parts.Length < 3) return fourSegment;
            return $"{parts[0]}.{parts[1]}.{parts[2]}";
        }

        /// <summary>
        /// Scarica il manifest e i file della versione indicata nella cartella
        /// di staging e ne restituisce il percorso. Il controllo sul token e'
        /// del chiamante (la progress form gestisce il pulsante Annulla).
        /// </summary>
        public async Task<string> DownloadAndStageAsync(string targetVersionThreeSeg, IProgress<DownloadProgress> progress, CancellationToken ct)
        {
            // A new client is created per download and disposed on return. The timeout applies to
            // each request made through it.
            using var http = new HttpClient();
            http.Timeout = TimeSpan.FromMinutes(10);
            var client = new UpdaterClient(http, BaseUrl, ProductName);
            // The manifest is read before any file is written. A release that needs the full setup
            // throws before the staging folder is touched.
            var manifest = await client.FetchManifestAsync(targetVersionThreeSeg, ct).ConfigureAwait(false);

            // Release che richiede ancora l'installer completo:
            // il chiamante mostra il link al setup (manifest.SetupUrl).
            if (manifest.RequiresSetupReinstall)
                throw new SetupReinstallRequiredException(manifest.SetupUrl);

            // There is one staging folder per three-segment version under local application data.
            // Only its parent folder is created here.
            string stagingDir = StagingPathFor(targetVersionThreeSeg);
            await client.DownloadStagingAsync(manifest, stagingDir, progress, ct).ConfigureAwait(false);
            return stagingDir;
        }

        /// <summary>
        /// Lancia upd.exe (elevato) in modalita' --swap-only con pid, cartella
        /// di installazione, staging, versione precedente ed exe da riavviare.
        /// </summary>
        public void HandoffToUpdater(string targetVersionThreeSeg, string stagingDir, string hostExePath)
        {
            string updExe = Path.Combine(InstallDir, "upd.exe");
            if (!File.Exists(updExe))
                throw new FileNotFoundException("upd.exe not found in install directory", updExe);

            // runas with shell execute triggers the elevation prompt. If the user declines,
            // Process.Start throws and the caller reports the error.
            var psi = new ProcessStartInfo(updExe)
            {
                UseShellExecute = true,
                Verb = "runas",
                WorkingDirectory = InstallDir
            };

            // Each entry is quoted, so paths containing spaces each reach upd.exe as a single
            // argument.
            psi.Arguments += " \"" + "--swap-only" + "\"";
            psi.Arguments += " \"" + "--pid=" + Process.GetCurrentProcess().Id + "\"";
            psi.Arguments += " \"" + "--install=" + InstallDir + "\"";
            psi.Arguments += " \"" + "--staging=" + stagingDir + "\"";
            // The previous version is passed in three-segment form, matching the staging key.
            psi.Arguments += " \"" + "--previous-version=" + ThreeSegmentOf(CurrentVersion) + "\"";
            psi.Arguments += " \"" + "--restart=" + hostExePath + "\"";

            Process.Start(psi);
        }

        public string StagingPathFor(string targetVersionThreeSeg)
        {
            string root = Path.Combine(
                Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData),
                "Dormeto", "EasyHVSR");
            Directory.CreateDirectory(root);
            return Path.Combine(root, "staging-" + targetVersionThreeSeg);
        }

        public static void CleanupPreviousBackups()
        {
            try
            {
                Swapper.CleanupBackups(DetectInstallDir());
            }
            catch
            {
                // ignore - best effort
            }
        }

        /// <summary>4 segmenti dalla version info dell'eseguibile corrente.</summary>
        public static string DetectCurrentVersion()
        {
            try
            {
                var info = FileVersionInfo.GetVersionInfo(System.Windows.Forms.Application.ExecutablePath);
                return $"{info.FileMajorPart}.{info.FileMinorPart}.{info.FileBuildPart}.{info.FilePrivatePart}";
            }
            catch { return "0.0.0.0"; }
        }

        public static string DetectInstallDir()
        {
            // BaseDirectory ends with a separator. It is trimmed to match the InstallDir form used
            // by the constructor.
            return AppContext.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar);
        }

        private static int[] ParseFour(string s)
        {
            var parts = s.Split('.');
            var result = new int[4];
            for (int i = 0; i < 4; i++)
            {
                if (i < parts.Length)
                    result[i] = int.Parse(parts[i]);
            }
            return result;
        }
    }

    /// <summary>
    /// Sollevata quando il manifest richiede un reinstall completo tramite
    /// setup. Il caller mostra il messaggio SetupRequired con la SetupUrl.
    /// </summary>
    public class SetupReinstallRequiredException : Exception
    {
        public string SetupUrl { get; }
        public SetupReinstallRequiredException(string setupUrl)
            : base("Release requires Advanced Installer setup reinstall")
        {
            SetupUrl = setupUrl;
        }
    }
}
