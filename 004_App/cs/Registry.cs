// The registry-accessor bases of the C# tweaks. The hive is a shared static: every tweak sets it
// before each access.
using System;
using Microsoft.Win32;

namespace aa
{
    public class RegistryAccessBase
    {
        public static RegistryKey fz;
        public static RegistryKey fy;

        private static object Read(string key, string value)
        {
            using (RegistryKey k = fz.OpenSubKey(key))
            {
                return k?.GetValue(value);
            }
        }

        private static void Write(string key, string value, object data, RegistryValueKind kind)
        {
            using (RegistryKey k = fz.CreateSubKey(key))
            {
                k.SetValue(value, data, kind);
            }
        }

        // DWORD flags: nonzero is on. With a leading true the flag is inverted: 0 is on, and a
        // missing value is off.
        public static class ao
        {
            public static bool ga(string key, string value) => Convert.ToInt32(Read(key, value)) != 0;

            public static void ga(string key, string value, bool enabled) => Write(key, value, enabled ? 1 : 0, RegistryValueKind.DWord);

            public static bool ga(bool inverted, string key, string value)
            {
                object data = Read(key, value);
                return data != null && (Convert.ToInt32(data) != 0) != inverted;
            }

            public static void ga(bool inverted, string key, string value, bool enabled) => Write(key, value, enabled != inverted ? 1 : 0, RegistryValueKind.DWord);
        }

        public static class aq
        {
            public static int gc(string key, string value) => Convert.ToInt32(Read(key, value));

            public static void gc(string key, string value, int data) => Write(key, value, data, RegistryValueKind.DWord);
        }

        // A value is read as text; a missing one reads as String.Empty.
        public static class ar
        {
            public static string gd(string key, string value) => Convert.ToString(Read(key, value), System.Globalization.CultureInfo.InvariantCulture);

            public static void gd(string key, string value, string text) => Write(key, value, text, RegistryValueKind.String);
        }
    }
}

namespace E
{
    // A string setting kept as the default value of a current-user key.
    public class et : IDisposable
    {
        private readonly RegistryKey key;

        public et(string path)
        {
            key = Registry.CurrentUser.CreateSubKey(path);
        }

        public string tg() => key.GetValue(String.Empty) as string;

        public void th(string text) => key.SetValue(String.Empty, text, RegistryValueKind.String);

        public void Dispose() => key.Close();
    }
}

// The startup flags' accessor: the same DWORD flags on its own shared hive.
public class RegistryToggle
{
    public static RegistryKey dn;

    public static class n
    {
        public static bool dp(string key, string value)
        {
            aa.RegistryAccessBase.fz = dn;
            return aa.RegistryAccessBase.ao.ga(key, value);
        }

        public static void dp(string key, string value, bool enabled)
        {
            aa.RegistryAccessBase.fz = dn;
            aa.RegistryAccessBase.ao.ga(key, value, enabled);
        }
    }
}
