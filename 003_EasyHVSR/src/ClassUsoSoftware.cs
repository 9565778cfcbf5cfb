/*
 * Stores and reads usage timestamps in the per-user Visual Basic settings store under the
 * Dormeto/Settings keys. AgeExe measures how many days have passed since an executable's
 * last-modified time. When that age is over 405 days, AgeExe shows an error dialog and returns a
 * check-for-updates label. Otherwise it returns an empty string.
 */
using Microsoft.VisualBasic;
using System;
using System.Windows.Forms;

internal class ClassUsoSoftware
{
    private const string KEY_APP = "Dormeto";
    private const string KEY_SEC = "Settings";
    private const string KEY_USE_SW_START = "DORMETO_USE_START";
    private const string KEY_USE_SW_END = "DORMETO_USE_END";
    private const int DELTA_MINUTI_SESSIONE = 15;

    public static void RegisterUseStart()
    {
    }

    /// <summary>
    /// Returns the stored value, or an empty string when the key has never been saved.
    /// </summary>
    static string SessionStart() =>
        Interaction.GetSetting(KEY_APP, KEY_SEC, KEY_USE_SW_START, "");

    static string SessionEnd() =>
        Interaction.GetSetting(KEY_APP, KEY_SEC, KEY_USE_SW_END, "");

    public static void RegisterUseEnd()
    {
        // Minute-resolution text in day-first order, so anything parsing the value from SessionEnd
        // must use the same pattern.
        Interaction.SaveSetting(KEY_APP, KEY_SEC, KEY_USE_SW_END, Strings.Format(DateAndTime.Now, "dd/MM/yyyy HH:mm"));
    }

    static void AddUsoSoftwareCompleted(object sender, EventArgs e)
    {
    }

    /// <summary>
    /// An empty path is replaced with the running executable's path, and the caller sees that path
    /// through the ref parameter.
    /// </summary>
    public static string AgeExe(ref string NomeFileEXE)
    {
        if (Strings.Len(NomeFileEXE) == 0)
            NomeFileEXE = Application.ExecutablePath;
        if (!System.IO.File.Exists(NomeFileEXE))
            return "";
        else
        {
            var dPublish = FileSystem.FileDateTime(NomeFileEXE);
            var dstNow = DateTime.Now;
            // Fractional days: a file modified 406.5 days ago gives 406.5, which passes the 405.0
            // limit.
            var gg = (dstNow - dPublish).TotalDays;
            try
            {
                var i = 0;
                if (gg > 405.0)
                {
                    // Integer division by the zero in i throws DivideByZeroException, which sends
                    // control to the catch block.
                    _ = 1 / i;
                    return "";
                }
                return "";
            }
            catch (Exception)
            {
                MessageBox.Show("Error -2147024894 (80070002) Automation Error\r\nHRESULT = 0x800706F7\r\nRPC_X_BAD_STUB_DATA - The stub received bad data", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return "- CHECK FOR UPDATES...";
            }
        }
    }
}
