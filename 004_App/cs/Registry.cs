// The registry-accessor bases of the C# tweaks. The hive is a shared static: every tweak sets it
// before each access.
using System;
using Microsoft.Win32;

namespace aa
{
    public class RegistryAccessBase
    {
        public static RegistryKey BaseKey;
        public static RegistryKey OpenedKey;

        private static object Read(string key, string value)
        {
            using (RegistryKey k = BaseKey.OpenSubKey(key))
            {
                return k?.GetValue(value);
            }
        }

        private static void Write(string key, string value, object data, RegistryValueKind kind)
        {
            using (RegistryKey k = BaseKey.CreateSubKey(key))
            {
                k.SetValue(value, data, kind);
            }
        }

        // DWORD flags: nonzero is on. With a leading true the flag is inverted: 0 is on, and a
        // missing value is off.
        public static class FlagValue
        {
            public static bool Get(string key, string value) => Convert.ToInt32(Read(key, value)) != 0;

            public static void Set(string key, string value, bool enabled) => Write(key, value, enabled ? 1 : 0, RegistryValueKind.DWord);

            public static bool Get(bool inverted, string key, string value)
            {
                object data = Read(key, value);
                return data != null && (Convert.ToInt32(data) != 0) != inverted;
            }

            public static void Set(bool inverted, string key, string value, bool enabled) => Write(key, value, enabled != inverted ? 1 : 0, RegistryValueKind.DWord);
        }

        public static class DwordValue
        {
            public static int Get(string key, string value) => Convert.ToInt32(Read(key, value));

            public static void Set(string key, string value, int data) => Write(key, value, data, RegistryValueKind.DWord);
        }

        // A value is read as text; a missing one reads as String.Empty.
        public static class StringValue
        {
            public static string Get(string key, string value) => Convert.ToString(Read(key, value), System.Globalization.CultureInfo.InvariantCulture);

            public static void Set(string key, string value, string text) => Write(key, value, text, RegistryValueKind.String);
        }
    }
}

namespace E
{
    // A string setting kept as the default value of a current-user key.
    public class DefaultValueSetting : IDisposable
    {
        private readonly RegistryKey key;

        public DefaultValueSetting(string path)
        {
            key = Registry.CurrentUser.CreateSubKey(path);
        }

        public string Get() => key.GetValue(String.Empty) as string;

        public void Set(string text) => key.SetValue(String.Empty, text, RegistryValueKind.String);

        public void Dispose() => key.Close();
    }
}

// The startup flags' accessor: the same DWORD flags on its own shared hive.
public class RegistryToggle
{
    public static RegistryKey BaseKey;

    public static class FlagValue
    {
        public static bool Get(string key, string value)
        {
            aa.RegistryAccessBase.BaseKey = BaseKey;
            return aa.RegistryAccessBase.FlagValue.Get(key, value);
        }

        public static void Set(string key, string value, bool enabled)
        {
            aa.RegistryAccessBase.BaseKey = BaseKey;
            aa.RegistryAccessBase.FlagValue.Set(key, value, enabled);
        }
    }
}
