using Microsoft.Win32;
using NorlaRia.Interfaces;

namespace App.Startup
{
    public class CurrentUserStartup : RegistryToggle, IStartupEntry
    {
        string IBooleanTweaker.Name => ValueName();
        string IBooleanTweaker.Description => DefaultValue();
        bool IBooleanTweaker.Value { get => GetEnabled(); set => SetEnabled(value); }
        public string ValueName()
        {
            return RegistryNames.rt();
        }

        public string DefaultValue()
        {
            return null;
        }

        public bool GetEnabled()
        {
            RegistryToggle.BaseKey = Registry.CurrentUser;
            return RegistryToggle.FlagValue.Get(RegistryNames.rp(), RegistryNames.rs());
        }

        public void SetEnabled(bool b)
        {
            RegistryToggle.BaseKey = Registry.CurrentUser;
            RegistryToggle.FlagValue.Set(RegistryNames.rp(), RegistryNames.rs(), b);
        }
    }
}
