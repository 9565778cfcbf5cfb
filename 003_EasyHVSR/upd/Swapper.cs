using System.IO;

namespace Dormeto.Updater
{
    /// <summary>
    /// Swaps a staged update into the install folder (upd.exe does it) and removes the backups it
    /// leaves (the program does it at its next start): each replaced file is kept beside the new one
    /// as &lt;name&gt;.updbak.
    /// </summary>
    public static class Swapper
    {
        public const string BackupSuffix = ".updbak";

        /// <summary>Moves every file of stagingDir to the same relative path under installDir.</summary>
        public static void Swap(string stagingDir, string installDir)
        {
            string root = Path.GetFullPath(stagingDir).TrimEnd(Path.DirectorySeparatorChar) + Path.DirectorySeparatorChar;
            foreach (string staged in Directory.GetFiles(root, "*", SearchOption.AllDirectories))
            {
                string dest = Path.Combine(installDir, staged.Substring(root.Length));
                Directory.CreateDirectory(Path.GetDirectoryName(dest));
                if (File.Exists(dest))
                {
                    if (File.Exists(dest + BackupSuffix)) File.Delete(dest + BackupSuffix);
                    File.Move(dest, dest + BackupSuffix);
                }
                File.Move(staged, dest);
            }
        }

        public static void CleanupBackups(string installDir)
        {
            if (string.IsNullOrEmpty(installDir) || !Directory.Exists(installDir)) return;
            foreach (string f in Directory.GetFiles(installDir, "*" + BackupSuffix, SearchOption.AllDirectories))
            {
                try { File.Delete(f); } catch { }
            }
        }
    }
}
