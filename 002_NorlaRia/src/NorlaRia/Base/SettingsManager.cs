/*
 * Keeps per-user settings in a registry key under HKEY_CURRENT_USER\Software, named from the
 * company and program. The static constructor opens that key once, and every accessor shares it.
 * Each accessor catches its exceptions and logs them through MessageForm. When a value is missing
 * or of the wrong kind, the readers return a fallback such as null, false, 0 or the given default.
 */
using System;
using Microsoft.Win32;
namespace NorlaRia.Base
{
    public class SettingsManager
    {
        private static RegistryKey programPath;

        static SettingsManager()
        {
            try
            {
                // CreateSubKey opens the key if it exists, creates it otherwise and returns it
                // writable. If that fails, programPath stays null.
                programPath = Registry.CurrentUser.CreateSubKey(@"Software\" + CONSTS.COMPANY_NAME + @"\" + CONSTS.PROGRAM_NAME);
            }
            catch (Exception ex)
            {
                MessageForm.LogException(ex);
            }
        }

        public static object GetValue(string setting)
        {
            try
            {
                return programPath.GetValue(setting);
            }
            catch (Exception ex)
            {
                MessageForm.LogException(ex);
                return null;
            }
        }

        /// <summary>
        /// Convert.ToBoolean accepts True and False in any case, so a value written as "True" reads
        /// back as true. A string like "1" throws FormatException, is logged and gives false.
        /// </summary>
        public static bool GetBoolean(string setting)
        {
            try
            {
                object val = programPath.GetValue(setting);
                if (val == null)
                    return false;
                return Convert.ToBoolean(val);
            }
            catch (Exception ex)
            {
                MessageForm.LogException(ex);
            }
            return false;
        }

        public static double GetDouble(string setting)
        {
            try
            {
                // A missing value makes ToString throw, which is logged and yields 0. The
                // invariant culture makes "1.5" parse as 1.5 under any locale.
                return double.Parse(programPath.GetValue(setting).ToString(), System.Globalization.CultureInfo.InvariantCulture);
            }
            catch (Exception ex)
            {
                MessageForm.LogException(ex);
            }
            return 0;
        }

        public static int GetInt(string setting, int defaultVal)
        {
            try
            {
                // The unboxing cast succeeds only for a DWORD value. A missing value, or a string
                // stored by Write, throws here; the default is then written back as a DWORD,
                // replacing whatever was there.
                return (int)programPath.GetValue(setting);
            }
            catch (Exception ex)
            {
                MessageForm.LogException(ex);
                programPath.SetValue(setting, defaultVal);
                return defaultVal;
            }
        }

        public static string GetString(string setting)
        {
            try
            {
                object val = programPath.GetValue(setting);
                // A non-string value such as a DWORD makes the cast throw, giving null.
                return (string)val;
            }
            catch (Exception ex)
            {
                MessageForm.LogException(ex);
            }
            return null;
        }

        public static void Write(string setting, string val)
        {
            try
            {
                // Passing a string stores a REG_SZ value, which GetInt cannot read back.
                programPath.SetValue(setting, val);
            }
            catch (Exception ex)
            {
                MessageForm.LogException(ex);
            }
        }
    }
}
