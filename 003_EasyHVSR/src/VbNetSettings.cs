/*
 * Reads and writes string values the way VB's GetSetting and SaveSetting do, under
 * HKEY_CURRENT_USER\Software\VB and VBA Program Settings\application\section.
 */
using Microsoft.Win32;
using System.Linq;
using System.Text;
using System.Windows.Forms;

public static class VbNetSettings
{
    public static string GetSetting(string applicationName, string sectionName, string key)
    {
        return GetSetting(applicationName, sectionName, key, null);
    }

    public static string GetSetting(string applicationName, string sectionName, string key, string valeurParDéfaut)
    {
        var section = new StringBuilder(@"Software\VB and VBA Program Settings");
        // The section is appended only after a non-empty application name; without one, the root
        // settings key itself is used.
        if (!string.IsNullOrEmpty(applicationName))
        {
            section.Append('\\');
            section.Append(applicationName);

            if (!string.IsNullOrEmpty(sectionName))
            {
                section.Append('\\');
                section.Append(sectionName);
            }
        }

        var registryKey = Registry.CurrentUser.OpenSubKey(section.ToString());
        // A missing key or value yields the default, which is null for the three-argument
        // overload.
        if (registryKey == null)
        {
            return valeurParDéfaut;
        }

        // The cast throws for non-string values such as a DWORD.
        return (string)registryKey.GetValue(key, valeurParDéfaut);
    }

    public static void SaveSettings(string applicationName, string sectionName, string key, string Value)
    {
        var section = new StringBuilder(@"Software\VB and VBA Program Settings");
        if (!string.IsNullOrEmpty(applicationName))
        {
            section.Append('\\');
            section.Append(applicationName);

            if (!string.IsNullOrEmpty(sectionName))
            {
                section.Append('\\');
                section.Append(sectionName);
            }
        }

        // CreateSubKey creates any missing part of the path, so a first save works on a profile
        // with no settings yet.
        var registryKey = Registry.CurrentUser.CreateSubKey(section.ToString());
        if (registryKey == null)
        {
            return;
        }

        registryKey.SetValue(key, Value);
    }

}
