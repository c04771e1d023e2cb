using Microsoft.Win32;
using NorlaRia.Interfaces;

namespace App.Startup
{
    public class SecondaryStartup : RegistryToggle, IStartupEntry
    {
        string IBooleanTweaker.Name => AltValueName();
        string IBooleanTweaker.Description => AltDefaultValue();
        bool IBooleanTweaker.Value { get => GetAltEnabled(); set => SetAltEnabled(value); }
        public string AltValueName()
        {
            return RegistryNames.rr();
        }

        public string AltDefaultValue()
        {
            return null;
        }

        public bool GetAltEnabled()
        {
            RegistryToggle.BaseKey = Registry.CurrentUser;
            return RegistryToggle.FlagValue.Get(RegistryNames.rp(), RegistryNames.rq());
        }

        public void SetAltEnabled(bool b)
        {
            RegistryToggle.BaseKey = Registry.CurrentUser;
            RegistryToggle.FlagValue.Set(RegistryNames.rp(), RegistryNames.rq(), b);
        }
    }
}
