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
            RegistryToggle.dn = Registry.CurrentUser;
            return RegistryToggle.n.dp(RegistryNames.rp(), RegistryNames.rq());
        }

        public void SetAltEnabled(bool b)
        {
            RegistryToggle.dn = Registry.CurrentUser;
            RegistryToggle.n.dp(RegistryNames.rp(), RegistryNames.rq(), b);
        }
    }
}
