using Microsoft.Win32;

namespace App.Startup
{
    public class SecondaryStartup : RegistryToggle, IStartupEntry
    {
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
