using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Threading;

using Dormeto.Updater;

namespace Upd
{
    /// <summary>
    /// upd.exe, started by EasyHvsrUpdater.HandoffToUpdater:
    /// upd --swap-only --pid=N --install=DIR --staging=DIR --previous-version=x.y.z --restart=EXE
    /// waits for process N to end, moves the staged files over the install folder keeping the
    /// replaced ones as backups, removes the staging folder and starts EXE again.
    /// </summary>
    internal static class Program
    {
        private static int Main(string[] args)
        {
            var a = new Dictionary<string, string>();
            foreach (string arg in args)
            {
                int eq = arg.IndexOf('=');
                if (arg.StartsWith("--")) a[eq < 0 ? arg.Substring(2) : arg.Substring(2, eq - 2)] = eq < 0 ? "" : arg.Substring(eq + 1);
            }
            if (!a.ContainsKey("swap-only") || !a.ContainsKey("install") || !a.ContainsKey("staging"))
            {
                Console.Error.WriteLine("upd --swap-only --pid=N --install=DIR --staging=DIR --previous-version=x.y.z --restart=EXE");
                return 2;
            }

            int pid;
            if (a.ContainsKey("pid") && int.TryParse(a["pid"], out pid))
            {
                // Mono keeps answering GetProcessById for a process that has ended, so the one
                // process object is polled.
                try
                {
                    Process programma = Process.GetProcessById(pid);
                    while (!programma.HasExited) Thread.Sleep(250);
                }
                catch (ArgumentException) { }
            }

            Swapper.Swap(a["staging"], a["install"]);
            Directory.Delete(a["staging"], true);

            if (a.ContainsKey("restart") && a["restart"].Length > 0)
                Process.Start(new ProcessStartInfo(a["restart"]) { WorkingDirectory = a["install"] });
            return 0;
        }
    }
}
