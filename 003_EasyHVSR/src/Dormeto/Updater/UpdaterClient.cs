/*
 * Fetches a release manifest over HTTP and downloads every listed file into a staging folder,
 * checking each one before it is written; it also holds the bilingual window texts. The caller
 * first gets an UpdateManifest from FetchManifestAsync for a version, then passes it to
 * DownloadStagingAsync. That method uses the manifest's Version to build each file URL and reports
 * a DownloadProgress as it goes. One injected HttpClient serves both calls.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Http;
using System.Security.Cryptography;
using System.Text.Json;
using System.Threading;
using System.Threading.Tasks;

namespace Dormeto.Updater
{
    /// <summary>
    /// Manifest of a release, read from &lt;baseUrl&gt;/&lt;product&gt;/&lt;version&gt;/manifest.json:
    /// { "Version": "x.y.z", "RequiresSetupReinstall": false, "SetupUrl": "",
    ///   "Files": [ { "Path": "relative/path", "Size": 123, "Sha256": "hex" } ] }
    /// Each file is served at &lt;baseUrl&gt;/&lt;product&gt;/&lt;version&gt;/files/&lt;Path&gt;.
    /// </summary>
    public class UpdateManifest
    {
        public string Version { get; set; } = "";
        public bool RequiresSetupReinstall { get; set; }
        public string SetupUrl { get; set; } = "";
        public List<UpdateFile> Files { get; set; } = new List<UpdateFile>();
    }

    public class UpdateFile
    {
        public string Path { get; set; } = "";
        public long Size { get; set; }
        public string Sha256 { get; set; } = "";
    }

    /// <summary>Progress of a staging download.</summary>
    public class DownloadProgress
    {
        public string CurrentFile { get; set; } = "";
        public int FilesDone { get; set; }
        public int FilesTotal { get; set; }
        public long BytesDone { get; set; }
        public long BytesTotal { get; set; }
    }

    /// <summary>
    /// Reads a release manifest and downloads its files into a staging folder, checking each
    /// file's size and SHA-256. Nothing is written to the install folder: upd.exe swaps them in.
    /// </summary>
    public class UpdaterClient
    {
        private readonly HttpClient _http;
        private readonly string _baseUrl;
        private readonly string _product;

        public UpdaterClient(HttpClient http, string baseUrl, string product)
        {
            _http = http;
            // Trailing slashes are trimmed so ReleaseUrl never doubles the separator; for example,
            // "base/" with product "P" and version "1.2" gives "base/P/1.2".
            _baseUrl = baseUrl.TrimEnd('/');
            _product = product;
        }

        private string ReleaseUrl(string version)
        {
            return _baseUrl + "/" + _product + "/" + version;
        }

        public async Task<UpdateManifest> FetchManifestAsync(string version, CancellationToken ct)
        {
            using (HttpResponseMessage r = await _http.GetAsync(ReleaseUrl(version) + "/manifest.json", ct).ConfigureAwait(false))
            {
                // Any non-success status throws here, so no manifest is returned from an error
                // page.
                r.EnsureSuccessStatusCode();
                string json = await r.Content.ReadAsStringAsync().ConfigureAwait(false);
                // System.Text.Json matches property names case-sensitively by default, so the JSON
                // keys must be spelled exactly as the property names.
                UpdateManifest m = JsonSerializer.Deserialize<UpdateManifest>(json);
                // A manifest with no Version takes the requested one, so the file URLs in
                // DownloadStagingAsync still point to this release's folder.
                if (string.IsNullOrEmpty(m.Version)) m.Version = version;
                return m;
            }
        }

        public async Task DownloadStagingAsync(UpdateManifest manifest, string stagingDir, IProgress<DownloadProgress> progress, CancellationToken ct)
        {
            // The staging folder is emptied first, so files from an earlier or interrupted
            // download never mix with this release.
            if (Directory.Exists(stagingDir)) Directory.Delete(stagingDir, true);
            Directory.CreateDirectory(stagingDir);
            DownloadProgress p = new DownloadProgress { FilesTotal = manifest.Files.Count };
            // BytesTotal is the sum of the declared sizes; entries declaring Size 0 add nothing to
            // it.
            foreach (UpdateFile f in manifest.Files) p.BytesTotal += f.Size;
            // The trailing separator keeps a sibling folder such as "staging2" from passing the
            // prefix check below.
            string root = Path.GetFullPath(stagingDir) + Path.DirectorySeparatorChar;
            foreach (UpdateFile f in manifest.Files)
            {
                ct.ThrowIfCancellationRequested();
                // GetFullPath resolves ".." segments, so a Path like "../x" lands outside root and
                // is rejected before anything is written.
                string dest = Path.GetFullPath(Path.Combine(stagingDir, f.Path.Replace('\\', '/')));
                if (!dest.StartsWith(root, StringComparison.Ordinal))
                    throw new InvalidDataException("File outside the staging folder: " + f.Path);
                Directory.CreateDirectory(Path.GetDirectoryName(dest));
                p.CurrentFile = f.Path;
                // The same DownloadProgress instance is reported each time and keeps changing
                // after Report returns.
                progress?.Report(p);
                byte[] data;
                // Backslashes are turned into '/' for the URL as well as the local path, so a
                // Windows-style Path maps to the same files/ address.
                using (HttpResponseMessage r = await _http.GetAsync(ReleaseUrl(manifest.Version) + "/files/" + f.Path.Replace('\\', '/'), ct).ConfigureAwait(false))
                    data = await r.EnsureSuccessStatusCode().Content.ReadAsByteArrayAsync().ConfigureAwait(false);
                // Cancellation is checked again after the download, so a cancelled run does not
                // write that file; files already written stay in the staging folder.
                ct.ThrowIfCancellationRequested();
                // A declared Size of 0 skips the length check.
                if (f.Size > 0 && data.Length != f.Size)
                    throw new InvalidDataException("Size mismatch: " + f.Path);
                if (!string.IsNullOrEmpty(f.Sha256))
                {
                    using (SHA256 sha = SHA256.Create())
                        if (!string.Equals(BitConverter.ToString(sha.ComputeHash(data)).Replace("-", ""), f.Sha256, StringComparison.OrdinalIgnoreCase))
                            throw new InvalidDataException("Checksum mismatch: " + f.Path);
                }
                // A file is written only after both checks pass, so a mismatch throws without
                // leaving that file in the staging folder.
                File.WriteAllBytes(dest, data);
                p.FilesDone++;
                p.BytesDone += data.Length;
                progress?.Report(p);
            }
        }
    }

    /// <summary>Texts of the update windows, in Italian and English.</summary>
    public static class UpdaterStrings
    {
        /// <summary>
        /// Each entry holds two texts: index 0 is Italian and index 1 is English.
        /// </summary>
        private static readonly Dictionary<string, string[]> Testi = new Dictionary<string, string[]>
        {
            { "title", new[] { "Aggiornamento Easy HVSR", "Easy HVSR update" } },
            { "progress_start", new[] { "Preparazione del download...", "Preparing the download..." } },
            { "btn_cancel", new[] { "Annulla", "Cancel" } },
            { "progress_cancel", new[] { "Annullamento in corso...", "Cancelling..." } },
            { "progress_download", new[] { "Download di {0}", "Downloading {0}" } },
            { "progress_stats", new[] { "File {0} di {1} - {2} di {3}", "File {0} of {1} - {2} of {3}" } },
            { "progress_complete", new[] { "Download completato.", "Download complete." } },
            { "prompt_main", new[] { "E' disponibile la versione {0} (installata: {1}).", "Version {0} is available (installed: {1})." } },
            { "prompt_major_warning", new[] { "Si tratta di un aggiornamento maggiore: la licenza sara' disattivata e andra' riattivata.", "This is a major update: the licence will be deactivated and must be activated again." } },
            { "prompt_question", new[] { "Scaricare e installare l'aggiornamento?", "Download and install the update?" } },
            { "deactivate_fail", new[] { "Impossibile disattivare la licenza: aggiornamento annullato.", "The licence could not be deactivated: update cancelled." } },
            { "deactivate_error", new[] { "Errore nella disattivazione della licenza: {0}", "Error deactivating the licence: {0}" } },
            { "update_failed", new[] { "Aggiornamento non riuscito.", "The update failed." } },
            { "setup_required", new[] { "Questa versione richiede la reinstallazione completa con il setup.", "This version requires a full reinstall with the setup." } },
            { "setup_url", new[] { "Scaricare il setup da: {0}", "Download the setup from: {0}" } },
            { "setup_url_empty", new[] { "Richiedere il setup all'assistenza.", "Ask support for the setup." } },
        };

        public static string Tr(string key, string lang)
        {
            string[] t;
            // An unknown key returns the key itself, so a missing text shows its name rather than
            // failing.
            if (!Testi.TryGetValue(key, out t)) return key;
            // Only "IT", in any case, picks Italian; any other value, including null, gives
            // English.
            return string.Equals(lang, "IT", StringComparison.OrdinalIgnoreCase) ? t[0] : t[1];
        }
    }
}
