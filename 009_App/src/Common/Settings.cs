using System;
using System.Windows.Forms;
using Microsoft.Win32;

namespace App
{
    /// <summary>
    /// Typed reads and writes on the shared settings store (values are kept as text); a value
    /// that is absent or does not parse gives the default.
    /// </summary>
    public static class CSettingsHelper
    {
        public static bool GetBoolSetting(string key, bool defaultValue)
        {
            bool value;
            return bool.TryParse(Convert.ToString(SettingsStore.Read(key)), out value) ? value : defaultValue;
        }

        public static int GetIntSetting(string key, int defaultValue)
        {
            int value;
            return int.TryParse(Convert.ToString(SettingsStore.Read(key)), out value) ? value : defaultValue;
        }

        public static DateTime GetDateTimeSetting(string key, DateTime defaultValue)
        {
            DateTime value;
            return DateTime.TryParse(Convert.ToString(SettingsStore.Read(key)), out value) ? value : defaultValue;
        }

        public static void SetSetting(string key, string value)
        {
            SettingsStore.Write(key, value);
        }
    }

    /// <summary>
    /// The warning limits: a limit counts only while its ".Enabled" setting is true.
    /// </summary>
    public static class ConfigReader
    {
        public static bool IsEnabled(string key)
        {
            return CSettingsHelper.GetBoolSetting(key + ".Enabled", false);
        }

        public static int GetValue(string key)
        {
            return CSettingsHelper.GetIntSetting(key, 0);
        }
    }

    public static class RegistryManager
    {
        const string RunKey = @"Software\Microsoft\Windows\CurrentVersion\Run";

        static string ValueName
        {
            get { return System.IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath); }
        }

        /// <summary>Whether this program has its value in the user's Run key.</summary>
        public static bool IsAutoRun()
        {
            using (RegistryKey key = Registry.CurrentUser.OpenSubKey(RunKey))
            {
                return key != null && key.GetValue(ValueName) != null;
            }
        }

        /// <summary>Adds or removes this program in the user's Run key.</summary>
        public static void SetAutoRun(bool enabled)
        {
            using (RegistryKey key = Registry.CurrentUser.CreateSubKey(RunKey))
            {
                string name = ValueName;
                if (enabled)
                {
                    key.SetValue(name, "\"" + Application.ExecutablePath + "\"");
                }
                else
                {
                    key.DeleteValue(name, false);
                }
            }
        }
    }
}
